''' <summary>
''' 使用許諾: the terms of use shown before the first use. Agreeing writes KyodakuDoneFile and goes on
''' to the tax basis; declining (or closing the window) closes Form1, as LicenceSend does.
''' </summary>
Public NotInheritable Class SplashScreen1

    Private Sub SplashScreen1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Form1.Enabled = False
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            My.Computer.FileSystem.CreateDirectory(IO.Path.GetDirectoryName(KyodakuDoneFile))
            Dim n As Integer = FreeFile()
            FileOpen(n, KyodakuDoneFile, OpenMode.Output)
            PrintLine(n, "Done")
            FileClose(n)
            TextBox2.Text = "done"
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub SplashScreen1_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        Form1.Enabled = True
        If TextBox2.Text <> "done" Then
            Form1.Close()
        ElseIf Config1 <> "税抜き" And Config1 <> "税込み" Then
            Zei_Settei_And_Olddata_In_Or_Not()
        End If
    End Sub

End Class
