Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A press arms resizing only within the tree's rightmost 10 pixels; e.X is in the tree's own
    ''' coordinates, so a tree 200 wide arms at x 190 or more.
    ''' </summary>
    Private Sub TreeView1_MouseDown(sender As Object, e As MouseEventArgs) Handles TreeView1.MouseDown
        If e.X >= TreeView1.Width - 10 Then ' ツリービューの右端部分をクリックした場合
            isResizing = True
            resizeStartPosition = e.X
            TreeView1.Cursor = System.Windows.Forms.Cursors.SizeWE ' カーソルを左右矢印に変更
        End If
    End Sub

    Private Sub TreeView1_MouseMove(sender As Object, e As MouseEventArgs) Handles TreeView1.MouseMove
        If isResizing Then
            ' The anchor moves with each step, so a drag from x 195 to 205 adds 10 pixels once
            ' instead of again on every later move.
            TreeView1.Width += e.X - resizeStartPosition
            resizeStartPosition = e.X
        Else
            ' The resize cursor shows over the left 4 pixels and the right 40, a wider band than
            ' the 10 pixels MouseDown accepts.
            If (e.X >= 0 And e.X <= 3) Or e.X >= TreeView1.Width - 40 Then
                TreeView1.Cursor = System.Windows.Forms.Cursors.SizeWE
            Else
                TreeView1.Cursor = System.Windows.Forms.Cursors.Default
            End If
        End If
    End Sub

    Private Sub TreeView1_MouseUp(sender As Object, e As MouseEventArgs) Handles TreeView1.MouseUp
        isResizing = False
        TreeView1.Cursor = System.Windows.Forms.Cursors.Default ' カーソルを元に戻す
    End Sub


    Private Sub Form3_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim screenWidth As Integer = SystemInformation.WorkingArea.Width 'スクリーンの幅を取得
        Dim screenHeight As Integer = SystemInformation.WorkingArea.Height 'スクリーンの高さを取得
        Dim formWidth As Integer = Me.Width 'このフォームの幅を取得
        Dim formHeight As Integer = Me.Height 'このフォームの高さを取得

        ' A 1400 by 700 form on a 1366 by 728 work area is maximized on width alone.
        If screenWidth < formWidth Or screenHeight < formHeight Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

End Class
