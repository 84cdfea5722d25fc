' Mirrors a pick in this form's list onto Form1's second list, and maximizes the form when it
' opens larger than the usable desktop.
Imports System.Windows.Forms
Public Class Form17
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Form1.ListBox2.SelectedItem = Nothing

        ' Removes every ▼ marker so the text matches the plain entry in Form1.ListBox2, for
        ' example "▼Item" becomes "Item".
        Dim strSelected As String = ListBox1.SelectedItem.Replace("▼", "")

        Form1.ListBox2.SelectedItem = strSelected   'いったんnothingに戻してからでないと次のイベントが起きない

    End Sub

    Private Sub Form17_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        'WorkingAreaはタスクバーを除いたデスクトップ領域を返します。
        Dim desktop_w As Integer = System.Windows.Forms.SystemInformation.WorkingArea.Width
        Dim desktop_h As Integer = System.Windows.Forms.SystemInformation.WorkingArea.Height
        'フォームのサイズを取得
        Dim form_w As Integer = Me.Width
        Dim form_h As Integer = Me.Height

        ' Height alone can trigger it, so a 1000x900 form on a 1920x860 work area is maximized.
        If desktop_w < form_w Or desktop_h < form_h Then
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        End If

    End Sub

End Class
