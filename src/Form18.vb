''' <summary>税抜き・税込み: the tax basis of the prices the user enters (Config1), saved to the settings file.</summary>
Public Class Form18

    Private Sub Form18_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RadioButton2.Checked = (Config1 = "税込み")
        RadioButton1.Checked = Not RadioButton2.Checked
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Config1 = If(RadioButton2.Checked, "税込み", "税抜き")
            ConfigData_Write()
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
