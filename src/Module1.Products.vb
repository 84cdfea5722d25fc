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
        Dim Nokori As New List(Of String)
        Dim Kesu As New List(Of String())
        If My.Computer.FileSystem.FileExists(File2) Then
            Try
                Nokori = SakujoLines(File2)
                Kesu = SakujoWake(Nokori, id)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End If

        If Kesu.Count = 0 Then
            MsgBox("処理しようとしているデータはすでに削除されています。", , "お知らせ")
            Exit Sub
        End If
        Dim Seihin() As String = Kesu.Last()

        If MsgBox("「" & Seihin(1) & "」を削除しますか？" & vbCrLf & vbCrLf & "削除したデータは元に戻すことはできません。", MsgBoxStyle.YesNo, "削除の確認") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        Try
            DataWrite(File2, Nokori)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Try
            If Seihin.Length > 9 Then
                GazouSakujo("\ItemsImage\", Seihin(0), Seihin(9))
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
