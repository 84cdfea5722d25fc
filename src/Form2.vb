''' <summary>
''' Registration screen for raw materials (原材料). Each record is appended to File as one line of 38
''' fields, and an optional picture is copied to Dir\IngImage.
''' </summary>
Public Class Form2
    Dim StrBuff As String
    Dim ID As String

    '登録ボタン
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Order matters. Input is sanitized and validated, then a free ID is picked, and only then is
        ' the record written.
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

            '■■■■■事前作業■■■■■
            'フォルダが無かったら作成
            If My.Computer.FileSystem.DirectoryExists(Dir) = False Then
                My.Computer.FileSystem.CreateDirectory(Dir)
            End If

            ' The next ID is one past the digits of the first field of the last line of File (a
            ' last line "12,..." gives 13); an empty or missing file starts at 1.
            ID = 1
            If My.Computer.FileSystem.FileExists(File) = True Then
                Dim n As Integer = FreeFile()
                Try
                    FileOpen(n, File, OpenMode.Input)
                    Do Until EOF(n)
                        StrBuff = LineInput(n)
                        Dim a As String = Split(StrBuff, ",")(0)
                        Dim b As String = New String(Array.FindAll(Of Char)(a.ToCharArray, Function(ch) ch Like "[0-9]"))
                        ID = CDbl(b) + 1
                    Loop
                Finally
                    FileClose(n)
                End Try
            End If

            ' A deleted raw material's ID stays in the recipes that used it (they show it as
            ' deleted), so the new ID skips every number used by a raw-material entry (one without
            ' "J") of the product recipes (File2 fields 5 and 10) and the home-made recipes (File6
            ' field 5). A match bumps ID and the scan starts again.
Loop1:
            Dim HaigoFiles() As String = {File2, File2, File6}
            Dim HaigoFields() As Integer = {5, 10, 5}
            For k = 0 To 2
                Dim DataFile As String = HaigoFiles(k)
                Dim Field As Integer = HaigoFields(k)
                If My.Computer.FileSystem.FileExists(DataFile) = False Then Continue For
                Dim Atta As Boolean = False
                Dim n As Integer = FreeFile()
                Try
                    FileOpen(n, DataFile, OpenMode.Input)
                    Do Until EOF(n) Or Atta
                        StrBuff = LineInput(n)
                        Dim dt() As String = Split(StrBuff, ",")
                        If dt(Field) <> "" Then
                            For Each bl In Split(dt(Field), "<>")
                                Dim UseID As String = Split(bl, "#")(0)
                                If UseID.Contains("J") = False And UseID = ID Then
                                    Atta = True
                                End If
                            Next
                        End If
                    Loop
                Finally
                    FileClose(n)
                End Try
                If Atta Then
                    ID = ID + 1
                    GoTo Loop1
                End If
            Next

            ' A length of five means ID reached 10000, so at most 9999 items can be registered.
            If Len(ID) >= 5 Then
                MsgBox("原材料登録の容量を超えました", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If

            Dim Zei() As String = GenZei(TextBox2.Text, ComboBox2.Text, TextBox29.Text)

            '書き込み
            ' 38 fields: 0 ID, 1 name, 2/3 price and its weight, 4/5 energy, 6 reading, 7-9 image
            ' width, height and extension, 10 description, 11-16 fat, fibre, salt, 17 category,
            ' 18-27 protein, carbohydrate, spare 1-3, 28 yield, 29 price in the other tax basis, 30 tax
            ' rate, 31/32 edible-part price in both bases, 33-36 empty, 37 the fixed end marker.
            Dim n2 As Integer = FreeFile()
            Try
                FileOpen(n2, File, OpenMode.Append)
                PrintLine(n2, ID & "," & TextBox1.Text & "," & TextBox2.Text & "," & TextBox3.Text & "," & TextBox4.Text & "," & TextBox5.Text & "," &
                          TextBox6.Text & "," & TextBox8.Text & "," & TextBox9.Text & "," & TextBox10.Text & "," & Setsumei & "," &
                          TextBox12.Text & "," & TextBox13.Text & "," & TextBox14.Text & "," & TextBox15.Text & "," & TextBox16.Text & "," & TextBox17.Text & "," &
                          ComboBox1.Text & "," & TextBox21.Text & "," & TextBox22.Text & "," & TextBox18.Text & "," & TextBox19.Text & "," &
                          TextBox27.Text & "," & TextBox28.Text & "," & TextBox25.Text & "," & TextBox26.Text & "," & TextBox23.Text & "," & TextBox24.Text & "," &
                          TextBox29.Text & "," & Zei(0) & "," & Zei(1) & "," & Zei(2) & "," & Zei(3) & "," & "," & "," & "," & ",削除厳禁")
            Finally
                FileClose(n2)
            End Try

            ' The hidden TextBox8 to TextBox11 are filled only when a picture was picked. CopyFile
            ' without overwrite fails if the target exists, so an old picture with the same name is
            ' sent to the recycle bin first. The record is already written, so a failed copy
            ' shows its message and the list is still refreshed below.
            If TextBox11.Text <> "" Then
                Try
                    If My.Computer.FileSystem.FileExists(Dir & "\IngImage\" & ID & TextBox10.Text) = True Then
                        My.Computer.FileSystem.DeleteFile(Dir & "\IngImage\" & ID & TextBox10.Text,
                                    FileIO.UIOption.OnlyErrorDialogs,
                                    FileIO.RecycleOption.SendToRecycleBin,
                                    FileIO.UICancelOption.DoNothing)
                    End If
                    My.Computer.FileSystem.CopyFile(TextBox11.Text, Dir & "\IngImage\" & ID & TextBox10.Text)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
            MsgBox("登録しました。", MsgBoxStyle.Information, "お知らせ")
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Try
            ' The list is reloaded before selecting, so the new entry exists; a raw material's list
            ' text is "ID,name".
            Genzairyo_Load()
            Form1.ListBox2.SelectedItem = ID & "," & TextBox1.Text
            Seihin_Shokika()
            JikaGen_Shokika()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '画像の選択ボタン
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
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
            ' Width, height, extension and source go to hidden text boxes and are written with the
            ' record.
            TextBox8.Text = PictureBox1.Image.Width
            TextBox9.Text = PictureBox1.Image.Height
            TextBox10.Text = System.IO.Path.GetExtension(OpenFileDialog1.FileName)
            TextBox11.Text = OpenFileDialog1.FileName
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '原材料の分類を取り込む
        For Each GenBunruiItem In GenBunrui
            ComboBox1.Items.Add(GenBunruiItem)
        Next
        Label50.Text = "(" & Config1 & ")"
        '消費税率
        ComboBox2.Text = "8%"
    End Sub

    '閉じる
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    '画像の削除: clearing these fields means no picture is copied on the next registration.
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        PictureBox1.Image = Nothing
        TextBox8.Text = ""
        TextBox9.Text = ""
        TextBox10.Text = ""
        TextBox11.Text = ""
    End Sub

    'リセットボタン
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        For Each t In {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox12, TextBox13, TextBox14, TextBox15,
                       TextBox16, TextBox17, TextBox18, TextBox19, TextBox21, TextBox22, TextBox23, TextBox24, TextBox25, TextBox26,
                       TextBox27, TextBox28, TextBox29}
            t.Text = ""
        Next
        ComboBox1.SelectedIndex = -1
        ComboBox2.Text = "8%"
        Button4.PerformClick()
    End Sub

    Private Sub Form2_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        '作業エリアの横幅がフォームの幅より小さい時は最大化する
        If SystemInformation.WorkingArea.Width < Me.Width Or SystemInformation.WorkingArea.Height < Me.Height Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

End Class
