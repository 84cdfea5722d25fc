Option Explicit On

''' <summary>
''' 製品の検索: lists the products of Form1's product list whose text holds the keyword, with
''' hiragana/katakana, case and width differences ignored as Form9 searches. Selecting a hit selects
''' that product in Form1, which shows its page.
''' </summary>
Public Class Form6

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Form1の製品のリストボックスの全アイテムを検索
        KensakuIchiran(TreeView1, Form1.ListBox1.Items, TextBox1.Text)
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        'Form1の製品のリストボックス
        KensakuSentaku(Form1.ListBox1, TreeView1)
    End Sub

    Private Sub Form6_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        'デスクトップのサイズの方が小さい場合
        If SystemInformation.WorkingArea.Width < Me.Width Or SystemInformation.WorkingArea.Height < Me.Height Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub
End Class
