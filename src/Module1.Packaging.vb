''' <summary>
''' Packaging (包材等): the procedures that Form1's menus and the packaging forms share.
''' </summary>
Partial Module Module1

    ''' <summary>
    ''' Deletes the packaging item whose field 0 is id from File12, after a Yes to the confirmation,
    ''' and sends its image (Dir\PkgImage\ID and field 10) to the recycle bin; then reloads Form1's
    ''' packaging list, refreshes the open product forms and closes Form27 if it shows this item.
    ''' Products that use it keep their entries, which then show as deleted.
    ''' </summary>
    Public Sub HouzaitouSakujo(ByVal id As String)
        Try
            If My.Computer.FileSystem.FileExists(File12) = False Then
                MsgBox("包材等がまだ登録されていません。(データファイルがありません)")
                Exit Sub
            End If

            Dim Nokori As List(Of String) = SakujoLines(File12)
            Dim Kesu As List(Of String()) = SakujoWake(Nokori, id)
            Dim GazouExt As String = ""
            For Each a() As String In Kesu
                If a(10) <> "" Then GazouExt = a(10)
            Next

            If Kesu.Count = 0 Then
                MsgBox("削除する包材等が見つかりません。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If

            If MsgBox("「" & Kesu.Last()(1) & "」を削除してもよろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "削除の確認") <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            DataWrite(File12, Nokori)
            GazouSakujo("\PkgImage\", id, GazouExt)

            MsgBox("削除しました。", MsgBoxStyle.Information, "お知らせ")

            Houzaitou_Load()
            Seihin_Shokika()
            ' The editor showing the deleted item has nothing left to save.
            If Form27.Visible = True AndAlso Form27.TextBox11.Text = id Then
                Form27.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
