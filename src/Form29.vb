Option Explicit On

''' <summary>
''' Search over Form1's packaging list (ListBox15): every item that holds the keyword is listed in
''' TreeView1, and picking one selects it in Form1, which shows its page. Hiragana and katakana,
''' half and full width are matched alike, as Form9 searches.
''' </summary>
Public Class Form29

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'ひらがな、カタカナ、半角全角の違いは吸収して検索する。
        KensakuIchiran(TreeView1, Form1.ListBox15.Items, TextBox1.Text)
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        KensakuSentaku(Form1.ListBox15, TreeView1)
    End Sub

    Private Sub Form29_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Dim Framewidth As Integer = System.Windows.Forms.SystemInformation.WorkingArea.Width
        Dim Frameheight As Integer = System.Windows.Forms.SystemInformation.WorkingArea.Height

        'デスクトップのサイズの方が小さい場合
        If Framewidth < Me.Width Or Frameheight < Me.Height Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub
End Class
