' Menu handlers for the main form. One deletes every stored data file and image folder after two
' confirmations. One copies the whole data directory to a backup directory. Others open the about
' box and two registration forms. The two data handlers share the form-level paths Dir, BackUpDir
' and File through File12, and both drive the same status label and progress bar. Every handler
' that shows the progress bar resets it and clears the status text in a Finally block, so the bar
' is hidden once the handler ends, whether it succeeded, was declined or threw.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "メニュー内専用のサブルーチン"

    ''' <summary>
    ''' Deletes the three image folders and the data files under Dir, resets two splitter positions,
    ''' then calls ShikiGamen. Nothing is touched unless both Yes/No dialogs are answered Yes and
    ''' Dir exists.
    ''' </summary>
    Private Sub すべての登録データを削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles すべての登録データを削除ToolStripMenuItem.Click
        Try
            ToolStripStatusLabel1.Text = ""
            ToolStripProgressBar1.Visible = True
            ' The bar runs from 1 to 5 in steps of 1, and PerformStep stops at Maximum. Tracing
            ' the steps gives 2 here, 3 after the first Yes, 4 after the first file group and 5
            ' after the second. The later PerformStep calls leave the bar full.
            ToolStripProgressBar1.Minimum = 1
            ToolStripProgressBar1.Maximum = 5
            ToolStripProgressBar1.Value = 1
            ToolStripProgressBar1.Step = 1
            ToolStripProgressBar1.PerformStep()
            ToolStripStatusLabel1.Text = "データ削除の準備をしています..."
            ' Declining either dialog only clears the status text and hides the bar; no file is
            ' examined.
            If MessageBox.Show("登録したデータをすべて削除してもよろしいですか？" & vbCrLf & vbCrLf & "このコマンドを実行すると、これまでに登録した原材料のデータ、自家製原材料のデータおよび製品のデータはすべて削除され、元に戻すことはできません", "削除の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Hand) = Windows.Forms.DialogResult.Yes Then
                ToolStripProgressBar1.PerformStep()
                ToolStripStatusLabel1.Text = "データ削除の準備が完了しました..."
                If MessageBox.Show("登録したデータをすべて削除しても本当によろしいですか！？" & vbCrLf & vbCrLf & "このコマンドを実行すると、これまでに登録した原材料のデータ、自家製原材料のデータおよび製品のデータはすべて削除され、元に戻すことはできません", "削除の最終確認", MessageBoxButtons.YesNo, MessageBoxIcon.Hand) = Windows.Forms.DialogResult.Yes Then
                    ' If the data directory is missing, the code reports that no data file exists
                    ' yet and deletes nothing.
                    If My.Computer.FileSystem.DirectoryExists(Dir) Then
                        If My.Computer.FileSystem.DirectoryExists(Dir & "\IngImage") = True Then
                            ' Folders and files go to the Recycle Bin. OnlyErrorDialogs limits the
                            ' UI to error dialogs, and UICancelOption.DoNothing means a cancel in
                            ' such a dialog raises no exception.
                            My.Computer.FileSystem.DeleteDirectory(Dir & "\IngImage", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        If My.Computer.FileSystem.DirectoryExists(Dir & "\ItemsImage") Then
                            My.Computer.FileSystem.DeleteDirectory(Dir & "\ItemsImage", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        If My.Computer.FileSystem.DirectoryExists(Dir & "\PkgImage") Then
                            My.Computer.FileSystem.DeleteDirectory(Dir & "\PkgImage", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        ' Each file is tested with FileExists first, so an absent file is skipped
                        ' instead of making DeleteFile throw and abort the remaining deletions.
                        If My.Computer.FileSystem.FileExists(File) Then
                            My.Computer.FileSystem.DeleteFile(File, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        If My.Computer.FileSystem.FileExists(File2) Then
                            My.Computer.FileSystem.DeleteFile(File2, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        ToolStripProgressBar1.PerformStep()
                        If My.Computer.FileSystem.FileExists(File6) Then
                            My.Computer.FileSystem.DeleteFile(File6, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        If My.Computer.FileSystem.FileExists(File7) Then
                            My.Computer.FileSystem.DeleteFile(File7, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        If My.Computer.FileSystem.FileExists(File3) Then
                            My.Computer.FileSystem.DeleteFile(File3, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        If My.Computer.FileSystem.FileExists(File5) Then
                            My.Computer.FileSystem.DeleteFile(File5, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        ToolStripProgressBar1.PerformStep()
                        If My.Computer.FileSystem.FileExists(File4) Then
                            My.Computer.FileSystem.DeleteFile(File4, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        If My.Computer.FileSystem.FileExists(File8) Then
                            My.Computer.FileSystem.DeleteFile(File8, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        ToolStripProgressBar1.PerformStep()
                        If My.Computer.FileSystem.FileExists(File9) Then
                            My.Computer.FileSystem.DeleteFile(File9, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        If My.Computer.FileSystem.FileExists(File10) Then
                            My.Computer.FileSystem.DeleteFile(File10, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        If My.Computer.FileSystem.FileExists(File12) Then
                            My.Computer.FileSystem.DeleteFile(File12, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        ToolStripProgressBar1.PerformStep()
                        ' Puts the split panels back at fixed distances (50 and 300) before
                        ' ShikiGamen runs.
                        SplitContainer1.SplitterDistance = 50
                        SplitContainer3.SplitterDistance = 300
                        ToolStripProgressBar1.PerformStep()
                        ToolStripProgressBar1.PerformStep()

                        ShikiGamen()
                        ToolStripProgressBar1.PerformStep()
                        MsgBox("登録したすべてのデータを削除しました", MsgBoxStyle.Information, Title:="お知らせ")
                    Else
                        ' Exit Sub inside this Try still runs this Finally and then the outer
                        ' Finally. Both reset the same label and bar, so the double reset has no
                        ' further effect.
                        Try
                            MsgBox("データファイルがまだ作成されていません", MsgBoxStyle.OkOnly, Title:="お知らせ")
                            Exit Sub
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        Finally
                            ToolStripStatusLabel1.Text = ""
                            ToolStripProgressBar1.Visible = False
                        End Try
                    End If

                Else
                    ToolStripStatusLabel1.Text = ""
                    ToolStripProgressBar1.Visible = False
                End If
            Else
                ToolStripStatusLabel1.Text = ""
                ToolStripProgressBar1.Visible = False
            End If

        Catch ex As Exception
            ' Any exception from the deletions or from ShikiGamen is shown as its message. Files
            ' removed before the failure stay removed.
            MsgBox(ex.Message)
        Finally
            ' This also runs after the success message, so the status text set during the work
            ' never remains on screen.
            ToolStripStatusLabel1.Text = ""
            ToolStripProgressBar1.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Copies the whole Dir tree into BackUpDir. If a backup already exists, the user must agree to
    ''' discard it before the copy happens. ProName appears only in the confirmation text.
    ''' </summary>
    Private Sub 登録データをバックアップToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 登録データをバックアップToolStripMenuItem.Click
        Try
            ToolStripStatusLabel1.Text = ""
            ToolStripProgressBar1.Visible = True
            ' Same 1 to 5 bar as the delete handler. It reaches 3 after confirmation, then 4 and 5
            ' in whichever branch runs, so both branches end with a full bar.
            ToolStripProgressBar1.Minimum = 1
            ToolStripProgressBar1.Maximum = 5
            ToolStripProgressBar1.Value = 1
            ToolStripProgressBar1.Step = 1
            ToolStripProgressBar1.PerformStep()
            ToolStripStatusLabel1.Text = "バックアップデータの作成準備が完了しました..."
            If MsgBox("登録したデータのバックアップフォルダおよびファイルを作成しますか？" & vbCrLf & vbCrLf & "このコマンドを実行すると、マイドキュメントフォルダの中にGenkaKeisanJouou(BackUp)フォルダが作成され、その中に" & ProName & "でこれまで作成した原材料や製品のデータのバックアップファイルが作成されます", MsgBoxStyle.YesNo, "バックアップデータの作成") = MsgBoxResult.Yes Then
                ToolStripStatusLabel1.Text = "バックアップデータを作成しています..."
                ToolStripProgressBar1.PerformStep()
                If My.Computer.FileSystem.DirectoryExists(Dir) Then
                    If My.Computer.FileSystem.DirectoryExists(BackUpDir) Then
                        ' vbYes has the same value as MsgBoxResult.Yes, so this test matches the
                        ' Yes button.
                        If MsgBox("すでに作成されたバックアップデータを破棄して、最新のデータのバックアップファイルを作成します。よろしいですか？", MsgBoxStyle.YesNo, "バックアップデータの更新") = vbYes Then
                            ' The old backup is removed before copying. CopyDirectory without the
                            ' overwrite flag throws an IOException when a target file already
                            ' exists, so copying onto the old backup would fail.
                            My.Computer.FileSystem.DeleteDirectory(BackUpDir, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                            ToolStripProgressBar1.PerformStep()
                            My.Computer.FileSystem.CopyDirectory(Dir, BackUpDir)
                            ToolStripProgressBar1.PerformStep()
                            ToolStripStatusLabel1.Text = "バックアップデータを作成しました"
                            ' The bar is hidden before the modal message box appears, so it is not
                            ' shown full behind the dialog.
                            ToolStripProgressBar1.Visible = False
                            MsgBox("バックアップフォルダ、およびバックアップファイルを作成しました", MsgBoxStyle.Information, Title:="お知らせ")
                        Else
                            ToolStripStatusLabel1.Text = ""
                            ToolStripProgressBar1.Visible = False
                            MsgBox("バックアップデータの更新は行われませんでした", MsgBoxStyle.Exclamation, Title:="お知らせ")
                            ' Refusing to replace the backup leaves the existing one untouched.
                            ' Exit Sub still passes through the outer Finally.
                            Exit Sub
                        End If
                    Else
                        ToolStripProgressBar1.PerformStep()
                        ToolStripProgressBar1.PerformStep()
                        ' Processes pending window messages so the status text and full bar are
                        ' painted before CopyDirectory blocks the UI thread.
                        Application.DoEvents()
                        ' With no existing backup folder the copy creates BackUpDir and cannot
                        ' collide with older files.
                        My.Computer.FileSystem.CopyDirectory(Dir, BackUpDir)
                        ToolStripStatusLabel1.Text = "バックアップデータを作成しました"
                        ToolStripProgressBar1.Visible = False
                        MsgBox("バックアップフォルダ、およびバックアップファイルを作成しました", MsgBoxStyle.Information, Title:="お知らせ")
                    End If
                Else
                    ' Reached when Dir does not exist; nothing is copied and only a notice is
                    ' shown.
                    Try
                        MsgBox("データファイルがまだ作成されていません", MsgBoxStyle.OkOnly, Title:="お知らせ")
                        Exit Sub
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    Finally
                        ToolStripStatusLabel1.Text = ""
                        ToolStripProgressBar1.Visible = False
                    End Try
                End If
            Else
                ToolStripStatusLabel1.Text = ""
                ToolStripProgressBar1.Visible = False
            End If
        Catch ex As Exception
            ' Errors from DeleteDirectory or CopyDirectory end up here as a message. A failed copy
            ' may leave a partly filled BackUpDir.
            MsgBox(ex.Message)
        Finally
            ToolStripStatusLabel1.Text = ""
            ToolStripProgressBar1.Visible = False
        End Try

    End Sub

    ''' <summary>
    ''' Shows the default AboutBox1 instance modelessly, so the main form stays usable.
    ''' </summary>
    Private Sub バージョン情報ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub

    ''' <summary>
    ''' Handles both the menu item and Button2. Activate after Show brings Form2 to the front when
    ''' it is already open.
    ''' </summary>
    Private Sub 原材料の登録ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 原材料の登録ToolStripMenuItem.Click, Button2.Click
        Form2.Show()
        Form2.Activate()
    End Sub

    ''' <summary>
    ''' The same pattern for Form3, bound to its menu item and Button1.
    ''' </summary>
    Private Sub 商品の登録ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 商品の登録ToolStripMenuItem1.Click, Button1.Click
        Form3.Show()
        Form3.Activate()
    End Sub

#End Region

End Class
