''' <summary>
''' Raw materials (原材料): the procedures that Form1's menus and the raw-material forms share.
''' </summary>
Partial Module Module1

    ''' <summary>
    ''' Deletes the raw material whose field 0 is id from File, after a Yes to the confirmation, and
    ''' sends its image (Dir\IngImage\ID and field 9) to the recycle bin; then reloads Form1's list.
    ''' Recipes that use it keep their entries, which then show as deleted.
    ''' </summary>
    Public Sub GenSakujo(ByVal id As String)
        Try
            If My.Computer.FileSystem.FileExists(File) = False Then
                MsgBox("原材料がまだ登録されていません。(データファイルがありません)")
                Exit Sub
            End If

            Dim Nokori As String = ""
            Dim Atta As Boolean = False
            Dim GenName1 As String = ""
            Dim Gazou As String = ""
            Dim n As Integer = FreeFile()
            Try
                FileOpen(n, File, OpenMode.Input)
                Do Until EOF(n)
                    Dim StrBuff As String = LineInput(n)
                    Dim a() As String = Split(StrBuff, ",")
                    If a(0) = id Then
                        Atta = True
                        GenName1 = a(1)
                        If a(9) <> "" Then Gazou = Dir & "\IngImage\" & a(0) & a(9)
                    Else
                        Nokori = Nokori & StrBuff & vbCrLf
                    End If
                Loop
            Finally
                FileClose(n)
            End Try

            If Atta = False Then
                MsgBox("削除する原材料が見つかりません。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If

            If MsgBox("「" & GenName1 & "」を削除してもよろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "削除の確認") <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            n = FreeFile()
            Try
                FileOpen(n, File, OpenMode.Output)
                Print(n, Nokori)
            Finally
                FileClose(n)
            End Try

            If Gazou <> "" AndAlso My.Computer.FileSystem.FileExists(Gazou) Then
                My.Computer.FileSystem.DeleteFile(Gazou, FileIO.UIOption.OnlyErrorDialogs,
                                                  FileIO.RecycleOption.SendToRecycleBin,
                                                  FileIO.UICancelOption.DoNothing)
            End If

            MsgBox("削除しました。", MsgBoxStyle.Information, "お知らせ")

            Genzairyo_Load()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
