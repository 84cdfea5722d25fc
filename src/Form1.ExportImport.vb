' Menu handlers on the main form move the registration data folder Dir into and out of ZIP
' archives, and forward a few other menu commands to routines defined elsewhere. Export makes sure
' a marker file exists, then compresses the whole Dir folder. Import inspects the archive's entry
' names to choose between a folder layout, extracted under MyDocumentDir, and a flat CSV layout,
' extracted into Dir after ItemsData.csv passes a column check. Both share the status-bar progress
' bar and label, disable the form around the blocking ZIP call, and reset that UI on every exit,
' including the Catch.
Imports System.IO.Compression
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The progress bar runs from 0 to 10 in fixed steps (2, 4, 5, 10), and the half-second sleeps
    ''' only pace those visible steps. Cancelling either dialog just hides the bar and clears the
    ''' label.
    ''' </summary>
    Private Sub 登録データのエクスポートToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 登録データのエクスポートToolStripMenuItem.Click
        Try
            ToolStripProgressBar1.Visible = True
            ToolStripProgressBar1.Minimum = 0
            ToolStripProgressBar1.Maximum = 10
            ToolStripProgressBar1.Value = 0
            Dim dialog As New SaveFileDialog With {
            .FileName = ExpFile,
            .InitialDirectory = "",
            .Filter = "ZIPファイル(*.zip)|*.zip|すべてのファイル(*.*)|*.*",
            .FilterIndex = 1,
            .Title = "エクスポート先の場所とファイル名を指定してください。ファイル名は、デフォルトで「GKJ" & NewProVersion & "」となっていますが、分かりやすい名前に変更しても構いません。",
            .RestoreDirectory = True,
            .OverwritePrompt = True,
            .CheckPathExists = True
            }
            If dialog.ShowDialog() = DialogResult.OK Then
                If MessageBox.Show("登録データを選択したZIPファイルにエクスポートしてもよろしいですか？" & vbCrLf & vbCrLf & "このコマンドを実行すると、現在の登録データが指定したZIPファイルに圧縮されてエクスポートされます。", "エクスポートの確認",
                                MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                    ToolStripStatusLabel1.Text = "処理中です..."
                    ToolStripProgressBar1.Value = 2
                    Threading.Thread.Sleep(500)
                    ' Makes sure the DataName file is in Dir before zipping, so the archive always
                    ' holds the entry DirName/DataName that the import uses to recognise the
                    ' folder-based format.
                    If My.Computer.FileSystem.FileExists(Dir & "\" & DataName) = False Then
                        ' Writes a single "Done" line using file number 200, so that number must
                        ' not be open elsewhere while this runs.
                        FileOpen(200, Dir & "\" & DataName, OpenMode.Output)
                        PrintLine(200, "Done")
                        FileClose(200)
                    End If
                    ToolStripProgressBar1.Value = 4
                    Threading.Thread.Sleep(500)
                    ' ZipFile.CreateFromDirectory throws if the destination file already exists.
                    ' The user has already confirmed the overwrite prompt, so the old file is sent
                    ' to the recycle bin first.
                    If My.Computer.FileSystem.FileExists(dialog.FileName) = True Then
                        My.Computer.FileSystem.DeleteFile(dialog.FileName, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                    End If
                    ToolStripProgressBar1.Value = 5
                    Threading.Thread.Sleep(500)
                    ToolStripStatusLabel1.Text = "処理中です...時間がかかる場合があります。お待ちください"
                    ' The ZIP call blocks the UI thread, so DoEvents lets the new status text and
                    ' Form24 paint before it starts.
                    Application.DoEvents()
                    Form24.Show()
                    Form24.Activate()
                    Application.DoEvents()
                    ' Disabling the form keeps the user from starting another command
                    ' mid-compression. Both the success path and the Catch turn it back on.
                    Me.Enabled = False
                    ' includeBaseDirectory True puts every entry under the folder name, for
                    ' example "DirName/DataName". Entry names are written in Shift_JIS, and the
                    ' import reads them with the same encoding, so the two must stay in step.
                    ZipFile.CreateFromDirectory(Dir, dialog.FileName, CompressionLevel.Optimal, True, Encoding.GetEncoding("shift_jis"))
                    Me.Enabled = True
                    Form24.Close()
                    ToolStripProgressBar1.Value = 10
                    ToolStripStatusLabel1.Text = "完了しました。"
                    MsgBox("登録データを" & dialog.FileName & "にエクスポートしました。", vbInformation, "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    ToolStripStatusLabel1.Text = ""
                Else
                    ToolStripProgressBar1.Visible = False
                    ToolStripStatusLabel1.Text = ""
                    Exit Sub
                End If
            Else
                ToolStripProgressBar1.Visible = False
                ToolStripStatusLabel1.Text = ""
            End If
        Catch ex As Exception
            ' The exception may come from the ZIP call while the form is disabled and Form24 is
            ' open, so both are undone here before the message is shown.
            Me.Enabled = True
            Form24.Close()
            MsgBox(ex.Message)
            ToolStripProgressBar1.Visible = False
            ToolStripStatusLabel1.Text = ""
            Exit Sub
        End Try
    End Sub

    Private Sub 登録データインポートToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 登録データインポートToolStripMenuItem.Click
        Try
            ToolStripProgressBar1.Visible = True
            ToolStripProgressBar1.Minimum = 0
            ToolStripProgressBar1.Maximum = 10
            ToolStripProgressBar1.Value = 0
            ' CheckFileExists stops the dialog from returning a path that does not exist, but the
            ' ZIP content is checked only below.
            Dim dialog As New OpenFileDialog With {
            .FileName = "",
            .InitialDirectory = "",
            .Filter = "ZIPファイル(*.zip)|*.zip|すべてのファイル(*.*)|*.*",
            .FilterIndex = 1,
            .Title = "インポートするファイルを選択して、「開く」をクリックしてください。インポートする前に必ず登録データのバックアップを取っておいてください。",
            .RestoreDirectory = True,
            .CheckFileExists = True,
            .CheckPathExists = True
            }
            If dialog.ShowDialog() = DialogResult.OK Then
                If MessageBox.Show("選択した登録データをインポートしてもよろしいですか？" & vbCrLf & vbCrLf & "このコマンドを実行すると、現在の登録データは、選択したインポート用の新しい登録データに置き換えられ、元に戻すことはできません" & vbCrLf & vbCrLf & "万が一のために、現在の登録データをバックアップしてからインポートしてください。", "削除の確認",
                                MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                    ToolStripStatusLabel1.Text = "処理中です..."
                    ToolStripProgressBar1.Value = 2
                    Threading.Thread.Sleep(500)
                    ' Exactly one of these flags is set when the format is recognised. If neither
                    ' is set, the code leaves through Exit Try and nothing is extracted.
                    Dim ver30yesno As Boolean = False
                    Dim ver41yesno As Boolean = False
                    ' The Using block closes the archive before Dir is deleted and before
                    ' ExtractToDirectory opens the same file again.
                    Using importZip As ZipArchive = ZipFile.OpenRead(dialog.FileName)
                        Dim entry1 As ZipArchiveEntry = importZip.GetEntry(DirName & "/" & DataName)
                        Dim entry2 As ZipArchiveEntry = importZip.GetEntry(DirName & "/GKJ3.05.dat")
                        Dim entry30 As ZipArchiveEntry = importZip.GetEntry(DirName & "/GKJ3.0.dat")
                        Dim entry41A As ZipArchiveEntry = importZip.GetEntry("IngData.csv")
                        Dim entry41B As ZipArchiveEntry = importZip.GetEntry("ItemsData.csv")
                        ' Any one of the three names under DirName/ marks the folder layout.
                        ' Because this test comes first, an archive holding both layouts is
                        ' treated as folder-based.
                        If entry1 IsNot Nothing Or entry2 IsNot Nothing Or entry30 IsNot Nothing Then
                            ver30yesno = True
                        ElseIf entry41A IsNot Nothing Then
                            ver41yesno = True
                            If entry41B IsNot Nothing Then
                                ' The entry is extracted under a separate check name with
                                ' overwrite True, so a copy left from an earlier run is simply
                                ' replaced.
                                entry41B.ExtractToFile(Dir & "\" & "ItemsData_ImportCheck.csv", True)

                                Dim tempstr As String = ""
                                FileOpen(101, Dir & "\" & "ItemsData_ImportCheck.csv", OpenMode.Input)
                                Do Until EOF(101)
                                    tempstr = LineInput(101)
                                    Dim LineFields() As String = Split(tempstr, ",")
                                    ' Every line must split into exactly 28 fields. For example, a
                                    ' line with 27 commas passes, while a quoted value containing
                                    ' a comma adds a field and rejects the whole file.
                                    If LineFields.Length <> 28 Then
                                        MsgBox("インポートできない形式のデータをインポートしようとしたので、インポートは行われませんでした。", vbOKOnly)
                                        ToolStripProgressBar1.Visible = False
                                        ToolStripStatusLabel1.Text = ""
                                        FileClose(101)
                                        Exit Sub
                                    End If
                                Loop
                                FileClose(101)
                                ' After the loop, tempstr holds the last line read, or "" if the
                                ' file was empty. Split of "" gives a one-element array, so an
                                ' empty ItemsData.csv is rejected here.
                                Dim LastLineFields() As String = Split(tempstr, ",")
                                If LastLineFields.Length <> 28 Then
                                    MsgBox("インポートできない形式のデータをインポートしようとしたので、インポートは行われませんでした。", vbOKOnly)
                                    ToolStripProgressBar1.Visible = False
                                    ToolStripStatusLabel1.Text = ""
                                    ' Exit Try leaves the Using, which closes the archive, and
                                    ' skips the extraction entirely.
                                    Exit Try
                                End If
                                If My.Computer.FileSystem.FileExists(Dir & "\" & "ItemsData_ImportCheck.csv") = True Then
                                    My.Computer.FileSystem.DeleteFile(Dir & "\" & "ItemsData_ImportCheck.csv", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                                End If
                            End If
                        Else
                            MsgBox("インポートできない形式のデータをインポートしようとしたので、インポートは行われませんでした。", vbOKOnly)
                            ToolStripProgressBar1.Visible = False
                            ToolStripStatusLabel1.Text = ""
                            Exit Try
                        End If
                    End Using
                    ToolStripProgressBar1.Value = 4
                    Threading.Thread.Sleep(500)
                    If ver30yesno = True Then
                        If My.Computer.FileSystem.DirectoryExists(Dir) Then
                            ' ExtractToDirectory throws when a file it would write already exists.
                            ' The current folder is therefore removed (to the recycle bin) before
                            ' anything is extracted.
                            My.Computer.FileSystem.DeleteDirectory(Dir, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        ToolStripProgressBar1.Value = 5
                        Threading.Thread.Sleep(500)
                        ToolStripStatusLabel1.Text = "処理中です...時間がかかる場合があります。お待ちください"
                        Application.DoEvents()
                        ' Entries carry the DirName/ prefix, so extracting into MyDocumentDir
                        ' rebuilds a DirName folder there. The same Shift_JIS encoding used by
                        ' export must be used to decode the entry names.
                        ZipFile.ExtractToDirectory(dialog.FileName, MyDocumentDir, Encoding.GetEncoding("shift_jis"))
                        ToolStripProgressBar1.Value = 6
                        Threading.Thread.Sleep(500)
                        Me.Enabled = True
                        Form24.Close()
                        ShikiGamen()
                        ToolStripStatusLabel1.Text = "完了しました。"
                        ToolStripProgressBar1.Value = 10
                        MsgBox("選択した新しい登録データをインポートしました。", vbInformation, "お知らせ")
                        ToolStripProgressBar1.Visible = False
                        ToolStripStatusLabel1.Text = ""
                    ElseIf ver41yesno = True Then
                        ' The flat layout replaces the data the same way, by deleting the existing
                        ' folder before the new files are written.
                        If My.Computer.FileSystem.DirectoryExists(Dir) Then
                            My.Computer.FileSystem.DeleteDirectory(Dir, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        ToolStripProgressBar1.Value = 5
                        Threading.Thread.Sleep(500)
                        ToolStripStatusLabel1.Text = "処理中です...時間がかかる場合があります。お待ちください"
                        Application.DoEvents()
                        Form24.Show()
                        Form24.Activate()
                        Application.DoEvents()
                        Me.Enabled = False
                        ' Root-level CSV entries land directly in Dir, and ExtractToDirectory
                        ' creates the folder again after the deletion above.
                        ZipFile.ExtractToDirectory(dialog.FileName, Dir, Encoding.GetEncoding("shift_jis"))
                        ToolStripProgressBar1.Value = 6
                        Threading.Thread.Sleep(500)
                        Me.Enabled = True
                        Form24.Close()
                        ' ShikiGamen runs only after the new files are in place and the form is
                        ' enabled again.
                        ShikiGamen()
                        ToolStripStatusLabel1.Text = "完了しました。"
                        ToolStripProgressBar1.Value = 10
                        MsgBox("選択した新しい登録データをインポートしました。", vbInformation, "お知らせ")
                        ToolStripProgressBar1.Visible = False
                        ToolStripStatusLabel1.Text = ""
                    End If
                Else
                    ToolStripProgressBar1.Visible = False
                    ToolStripStatusLabel1.Text = ""
                    Exit Sub
                End If
            Else
                ToolStripProgressBar1.Visible = False
                ToolStripStatusLabel1.Text = ""
            End If
        Catch ex As Exception
            Me.Enabled = True
            Form24.Close()
            MsgBox(ex.Message)
            ToolStripProgressBar1.Visible = False
            ToolStripStatusLabel1.Text = ""
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Only entries whose first comma field contains "J" are passed to JikaGenSakujo. Other entries
    ''' are turned away with a pointer to the other delete command.
    ''' </summary>
    Private Sub 自家製原材料の削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 自家製原材料の削除ToolStripMenuItem.Click
        Try
            ' An empty selection stops here, before Split runs on the selected text.
            If ListBox2.SelectedItem = "" Then
                MsgBox("自家製原材料が選択されていません。", vbInformation, "お知らせ")
                Exit Sub
            End If
            ' The list items are comma-separated text, and the code in the first field decides
            ' which delete path applies.
            Dim selecteditem() As String = Split(ListBox2.SelectedItem, ",")
            If selecteditem(0).Contains("J") = False Then
                MsgBox("原材料は「原材料の削除」から削除してください。", vbInformation, "お知らせ")
                Exit Sub
            End If
            Call JikaGenSakujo(selecteditem(0))
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Activate brings Form23 to the front even if it was already open.
    ''' </summary>
    Private Sub バージョン更新ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles バージョン更新ToolStripMenuItem.Click
        Try
            Form23.Show()
            Form23.Activate()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub 削除原材料使用製品ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 削除原材料使用製品ToolStripMenuItem.Click
        ' Forwards directly to Item_Load_Include_Deleted_Check, with no local error handling.
        Call Item_Load_Include_Deleted_Check()
    End Sub

    Private Sub 削除原材料使用自家原ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 削除原材料使用自家原ToolStripMenuItem.Click
        ' Forwards directly to Genzairyo_Load_Include_Deleted_Check, with no local error handling.
        Call Genzairyo_Load_Include_Deleted_Check()
    End Sub
End Class
