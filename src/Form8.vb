''' <summary>
''' Search over Form1's raw-material and home-made list (ListBox2): every item holding the keyword is
''' listed in TreeView1, as Form9 lists, and picking one selects it in Form1, which shows its page.
''' Hiragana and katakana, half and full width, case and old kanji forms do not matter.
''' </summary>
Public Class Form8

    '検索開始ボタン
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'ひらがな、カタカナ、半角全角の違いは吸収して検索する。
        KensakuIchiran(TreeView1, Form1.ListBox2.Items, TextBox1.Text)
    End Sub

    ''' <summary>Selects the picked item in Form1's list; a text not in it leaves nothing selected.</summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        KensakuSentaku(Form1.ListBox2, TreeView1)
    End Sub

    Private Sub Form8_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If SystemInformation.WorkingArea.Width < Me.Width Or SystemInformation.WorkingArea.Height < Me.Height Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

End Class
