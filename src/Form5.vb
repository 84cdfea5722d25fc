''' <summary>
''' Edit and delete screen for one raw material (原材料). Form1 (Form1.RawMaterialEdit.vb) fills the categories and
''' the fields from the record before and after Show, so Load and Shown leave them alone. TextBox20
''' holds the record's ID, TextBox30 to TextBox32 its stored image width, height and extension and
''' TextBox33 the stored image's path; TextBox8 to TextBox11 a newly picked image.
''' </summary>
Public Class Form5
    Dim StrBuff As String

    '修正ボタン: rewrites the record whose field 0 is TextBox20 in File.
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim OldName As String = ""
        Try
            TextBox1.Text = GenMojiretsu(TextBox1.Text)
            TextBox6.Text = GenMojiretsu(TextBox6.Text)
            Dim Setsumei As String = GenMojiretsu(TextBox7.Text)

            ' Each value is followed by the weight it is given for; the price comes first.
            Dim Pairs() As TextBox = {TextBox2, TextBox3, TextBox4, TextBox5, TextBox12, TextBox13, TextBox14, TextBox15,
                                      TextBox16, TextBox17, TextBox21, TextBox22, TextBox18, TextBox19,
                                      TextBox27, TextBox28, TextBox25, TextBox26, TextBox23, TextBox24}
            If GenNyuryoku_Check(TextBox1.Text, ComboBox1.Text, ComboBox2.Text, Pairs, TextBox29.Text) = False Then
                Exit Sub
            End If

            Dim Zei() As String = GenZei(TextBox2.Text, ComboBox2.Text, TextBox29.Text)

            ' The whole file is read first and written back only once every line is built; lines of
            ' other records are copied unchanged.
            Dim NewFileText As String = ""
            Dim n As Integer = FreeFile()
            Try
                FileOpen(n, File, OpenMode.Input)
                Do Until EOF(n)
                    StrBuff = LineInput(n)
                    Dim Gen() As String = Split(StrBuff, ",")
                    If Gen(0) <> TextBox20.Text Then
                        NewFileText &= StrBuff & vbCrLf
                        Continue Do
                    End If

                    ' A newly picked image (TextBox11 filled) gives fields 7 to 9; otherwise the
                    ' stored ones stay.
                    Dim ImgW As String = TextBox30.Text
                    Dim ImgH As String = TextBox31.Text
                    Dim ImgExt As String = TextBox32.Text
                    If TextBox11.Text <> "" Then
                        ImgW = TextBox8.Text
                        ImgH = TextBox9.Text
                        ImgExt = TextBox10.Text
                    End If

                    ' With the picture cleared, the stored file goes to the recycle bin and fields 7
                    ' to 9 are blanked.
                    If PictureBox1.Image Is Nothing Then
                        If Gen(9) <> "" AndAlso My.Computer.FileSystem.FileExists(Dir & "\IngImage\" & Gen(0) & Gen(9)) Then
                            My.Computer.FileSystem.DeleteFile(Dir & "\IngImage\" & Gen(0) & Gen(9), FileIO.UIOption.OnlyErrorDialogs,
                                                              FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        ImgW = ""
                        ImgH = ""
                        ImgExt = ""
                    ElseIf TextBox11.Text <> "" Then
                        ' CopyFile without overwrite fails if the target exists, so the old file of
                        ' the same name goes to the recycle bin first; one with another extension
                        ' is no longer the record's image either.
                        For Each Old In {Dir & "\IngImage\" & Gen(0) & TextBox10.Text, Dir & "\IngImage\" & Gen(0) & Gen(9)}
                            If My.Computer.FileSystem.FileExists(Old) Then
                                My.Computer.FileSystem.DeleteFile(Old, FileIO.UIOption.OnlyErrorDialogs,
                                                                  FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                            End If
                        Next
                        My.Computer.FileSystem.CopyFile(TextBox11.Text, Dir & "\IngImage\" & Gen(0) & TextBox10.Text)
                    End If

                    OldName = Gen(1)
                    ' The same 38 fields Form2 writes.
                    NewFileText &= Gen(0) & "," & TextBox1.Text & "," & TextBox2.Text & "," & TextBox3.Text & "," & TextBox4.Text & "," & TextBox5.Text & "," &
                           TextBox6.Text & "," & ImgW & "," & ImgH & "," & ImgExt & "," & Setsumei & "," &
                           TextBox12.Text & "," & TextBox13.Text & "," & TextBox14.Text & "," & TextBox15.Text & "," & TextBox16.Text & "," & TextBox17.Text & "," &
                           ComboBox1.Text & "," & TextBox21.Text & "," & TextBox22.Text & "," & TextBox18.Text & "," & TextBox19.Text & "," &
                           TextBox27.Text & "," & TextBox28.Text & "," & TextBox25.Text & "," & TextBox26.Text & "," & TextBox23.Text & "," & TextBox24.Text & "," &
                           TextBox29.Text & "," & Zei(0) & "," & Zei(1) & "," & Zei(2) & "," & Zei(3) & "," & "," & "," & "," & ",削除厳禁" & vbCrLf
                Loop
            Finally
                FileClose(n)
            End Try

            n = FreeFile()
            Try
                FileOpen(n, File, OpenMode.Output)
                Print(n, NewFileText)
            Finally
                FileClose(n)
            End Try

            ' Recipes name a raw material as "ID#name" and find it by both, so a new name is written
            ' into every recipe entry of File2 and File6 that uses this one. An entry starts a field
            ' (after ",") or follows "<>", which keeps ID 1 from matching inside J1 or 11.
            If OldName <> TextBox1.Text Then
                Dim Kaeta As Boolean = False
                For Each DataFile In {File2, File6}
                    If My.Computer.FileSystem.FileExists(DataFile) = False Then Continue For
                    Dim After_touroku As String = ""
                    n = FreeFile()
                    Try
                        FileOpen(n, DataFile, OpenMode.Input)
                        Do Until EOF(n)
                            StrBuff = LineInput(n)
                            StrBuff = Replace(StrBuff, "," & TextBox20.Text & "#" & OldName & "#", "," & TextBox20.Text & "#" & TextBox1.Text & "#")
                            StrBuff = Replace(StrBuff, "<>" & TextBox20.Text & "#" & OldName & "#", "<>" & TextBox20.Text & "#" & TextBox1.Text & "#")
                            After_touroku &= StrBuff & vbCrLf
                        Loop
                    Finally
                        FileClose(n)
                    End Try
                    n = FreeFile()
                    Try
                        FileOpen(n, DataFile, OpenMode.Output)
                        Print(n, After_touroku)
                    Finally
                        FileClose(n)
                    End Try
                    Kaeta = True
                Next
                If Kaeta Then
                    MsgBox("原材料名が変更されましたので、すでに登録されている製品、自家製原材料で、この原材料が使用されているものについては、当該原材料名をすべて書きかえました。", MsgBoxStyle.Information, "お知らせ")
                End If
            End If

            MsgBox("修正しました。", MsgBoxStyle.Information, "お知らせ")
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Try
            ' The list is reloaded before selecting, so the edited entry shows its new name.
            Genzairyo_Load()
            Form1.ListBox2.SelectedItem = TextBox20.Text & "," & TextBox1.Text
            Seihin_Shokika()
            JikaGen_Shokika()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '削除ボタン: GenSakujo asks first; the window closes once the raw material is gone from the list.
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        GenSakujo(TextBox20.Text)
        For Each Item As String In Form1.ListBox2.Items
            If Split(Item, ",")(0) = TextBox20.Text Then Exit Sub
        Next
        Me.Close()
    End Sub

    '画像の選択ボタン
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Try
            Dim fs As New System.IO.FileStream(OpenFileDialog1.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Try
                PictureBox1.Image = ImageCopy(fs)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            Finally
                fs.Close()
            End Try
            TextBox8.Text = PictureBox1.Image.Width
            TextBox9.Text = PictureBox1.Image.Height
            TextBox10.Text = System.IO.Path.GetExtension(OpenFileDialog1.FileName)
            TextBox11.Text = OpenFileDialog1.FileName
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '閉じる
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    '画像の削除: the stored image goes when the record is saved.
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        PictureBox1.Image = Nothing
        TextBox8.Text = ""
        TextBox9.Text = ""
        TextBox10.Text = ""
        TextBox11.Text = ""
    End Sub

    Private Sub Form5_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        '作業エリアの横幅がフォームの幅より小さい時は最大化する
        If SystemInformation.WorkingArea.Width < Me.Width Or SystemInformation.WorkingArea.Height < Me.Height Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

End Class
