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

            Dim Nokori As String = ""
            Dim Atta As Boolean = False
            Dim PkgName1 As String = ""
            Dim Gazou As String = ""
            Dim n As Integer = FreeFile()
            Try
                FileOpen(n, File12, OpenMode.Input)
                Do Until EOF(n)
                    Dim StrBuff As String = LineInput(n)
                    Dim a() As String = Split(StrBuff, ",")
                    If a(0) = id Then
                        Atta = True
                        PkgName1 = a(1)
                        If a(10) <> "" Then Gazou = Dir & "\PkgImage\" & a(0) & a(10)
                    Else
                        Nokori = Nokori & StrBuff & vbCrLf
                    End If
                Loop
            Finally
                FileClose(n)
            End Try

            If Atta = False Then
                MsgBox("削除する包材等が見つかりません。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If

            If MsgBox("「" & PkgName1 & "」を削除してもよろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "削除の確認") <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            n = FreeFile()
            Try
                FileOpen(n, File12, OpenMode.Output)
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

            Houzaitou_Load()
            If Form3.Visible = True Then
                Form3.Shokika()
            End If
            If Form7.Visible = True Then
                Form7.Shokika()
            End If
            ' The editor showing the deleted item has nothing left to save.
            If Form27.Visible = True AndAlso Form27.TextBox11.Text = id Then
                Form27.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
