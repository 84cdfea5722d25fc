Partial Module Module1

    ''' <summary>
    ''' 製品の削除: finds the product whose ID (field 0) is id in File2 and, after a Yes to the
    ''' confirmation, rewrites File2 without that line, sends its image (Dir\ItemsImage\ID & field 9)
    ''' to the Recycle Bin, reloads Form1's product list and closes an edit form (Form7) open on it.
    ''' Recipes are not touched. An empty id or an ID no longer in File2 only shows a message.
    ''' </summary>
    Public Sub ItemSakujo(ByVal id As String)
        If id = "" Then
            MsgBox("製品が選択されていません。", MsgBoxStyle.Information, "お知らせ")
            Exit Sub
        End If

        ' The lines to keep are gathered first, unchanged, and File2 is rewritten only after a Yes.
        Dim GGG As String = ""
        Dim Kesu() As String = Nothing
        If My.Computer.FileSystem.FileExists(File2) Then
            Dim n As Integer = FreeFile()
            Try
                FileOpen(n, File2, OpenMode.Input)
                Do Until EOF(n)
                    Dim StrBuff As String = LineInput(n)
                    Dim Seihin() As String = Split(StrBuff, ",")
                    If Seihin(0) = id Then
                        Kesu = Seihin
                    Else
                        GGG += StrBuff + vbCrLf
                    End If
                Loop
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            Finally
                FileClose(n)
            End Try
        End If

        If Kesu Is Nothing Then
            MsgBox("処理しようとしているデータはすでに削除されています。", , "お知らせ")
            Exit Sub
        End If

        If MsgBox("「" & Kesu(1) & "」を削除しますか？" & vbCrLf & vbCrLf & "削除したデータは元に戻すことはできません。", MsgBoxStyle.YesNo, "削除の確認") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        Dim m As Integer = FreeFile()
        Try
            FileOpen(m, File2, OpenMode.Output)
            Print(m, GGG)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            FileClose(m)
        End Try

        Try
            If Kesu.Length > 9 AndAlso Kesu(9) <> "" Then
                If My.Computer.FileSystem.FileExists(Dir + "\ItemsImage\" + Kesu(0) + Kesu(9)) Then
                    My.Computer.FileSystem.DeleteFile(Dir + "\ItemsImage\" + Kesu(0) + Kesu(9), Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        MsgBox("削除しました。", MsgBoxStyle.Information, "お知らせ")

        Form1.ListBox3.Items.Clear()
        Form1.ListBox5.Items.Clear()
        Item_Load()

        ' The edit form of the deleted product has nothing left to save, so it is closed.
        For Each f As Form7 In Application.OpenForms.OfType(Of Form7)().ToList()
            If f.TextBox21.Text = id Then f.Close()
        Next
    End Sub

End Module
