''' <summary>
''' Registers a packaging item by appending one comma-separated line to File12, and can copy a
''' chosen picture into Dir\PkgImage. The register button cleans the text fields and takes the next
''' number after the last line of File12. It then raises that number past any ID already used in
''' field 20 of File2. After checking the inputs it works out the price on the other tax basis and
''' writes the record. The picture dialog fills the size, extension and path boxes that the register
''' step reads later. After a write it reloads the list, selects the new entry on Form1, and resets
''' Form3 and Form7 if they are visible.
''' </summary>
Public Class Form26
    ''' <summary>
    ''' Holds the line just read from File12 or File2 while the ID is worked out.
    ''' </summary>
    Dim StrBuff As String
    ''' <summary>
    ''' The candidate number, held as text; adding to it relies on implicit conversion, and its
    ''' character count is the capacity check.
    ''' </summary>
    Dim ID As String
    '登録ボタン
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    ' Each inner stage shows its error and leaves the sub, so no later stage runs after a failure.
    Try
        Try
            ' Commas, "<>" and "#" become full-width because they split fields in the record files
            ' and sub-entries in field 20 of File2; left as they are, they would shift columns
            ' when a line is split.
            TextBox1.Text = Replace(TextBox1.Text, ",", "，")
            TextBox2.Text = Replace(TextBox2.Text, ",", "，")
            TextBox3.Text = Replace(TextBox3.Text, ",", "，")
            TextBox1.Text = Replace(TextBox1.Text, "<>", "＜＞")
            TextBox2.Text = Replace(TextBox2.Text, "<>", "＜＞")
            TextBox3.Text = Replace(TextBox3.Text, "<>", "＜＞")
            TextBox1.Text = Replace(TextBox1.Text, "#", "＃")
            TextBox2.Text = Replace(TextBox2.Text, "#", "＃")
            TextBox3.Text = Replace(TextBox3.Text, "#", "＃")

            '■■■■■事前作業■■■■■
            'フォルダが無かったら作成
            If My.Computer.FileSystem.DirectoryExists(Dir) = False Then
                ' Appending to File12 later does not create this folder, so it is made here first.
                My.Computer.FileSystem.CreateDirectory(Dir)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Try
            If My.Computer.FileSystem.FileExists(File12) = True Then
                '   //ファイルが存在する場合
                Try
                    'ファイルを開く
                    FileOpen(1, File12, OpenMode.Input)
                    'ファイルの終わりまで繰り返す
                    If EOF(1) = True Then
                        ' An existing but empty File12 starts numbering at 1.
                        ID = 1
                    Else
                        ' Each line overwrites ID, so only the last line counts: if its first
                        ' field holds the digits 0041, ID becomes 42; a first field with no digits
                        ' makes CDbl fail and stops registration.
                        Do Until EOF(1) = True
                            'ファイルを読み込む
                            StrBuff = LineInput(1)
                            Dim a As String = Split(StrBuff, ",")(0)
                            Dim b As String = New String(Array.FindAll(Of Char)(a.ToCharArray, Function(ch) ch Like "[0-9]"))
                            ID = CDbl(b) + 1
                        Loop
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    'ファイルを閉じる
                    FileClose(1)
                End Try

            Else
                '   //ファイルが存在しない場合
                ID = 1
            End If

          ' File2 is read from its first line again each time the candidate is found there, so ID
          ' keeps rising until no entry uses it; Exit Do ends the loop after a full pass with no
          ' match, and a missing File2 keeps the number from File12.
          Do While My.Computer.FileSystem.FileExists(File2) = True
                Try
                    FileOpen(2, File2, OpenMode.Input)
                    While Not EOF(2)
                    'ファイルを読み込む
                    StrBuff = LineInput(2)
                    Dim SplitList() As String
                    SplitList = Split(StrBuff, ",")
                        ' Field 20 holds "<>"-separated entries whose "#"-separated first part
                        ' carries an ID; a line with fewer than 21 fields throws here and
                        ' registration stops.
                        If SplitList(20) = "" Then
                        Else
                            Dim SplitPkg() As String
                            Dim SplitPkg2() As String
                            Dim UseID As String
                            SplitPkg = Split(SplitList(20), "<>")
                            For i = 0 To SplitPkg.Length - 1
                                SplitPkg2 = Split(SplitPkg(i), "#")
                                Dim a As String = SplitPkg2(0)
                                UseID = New String(Array.FindAll(Of Char)(a.ToCharArray, Function(ch) ch Like "[0-9]"))
                            ' The candidate matches when its text equals the digits taken from
                            ' that first part.
                            If ID = UseID Then
                                    ID = ID + 1
                                    ' Continue Do passes through the Finally, which closes file
                                    ' number 2, so the loop can reopen File2 and read it again
                                    ' with the raised ID.
                                    Continue Do
                                End If
                            Next
                        End If
                    End While
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    'ファイルを閉じる
                    FileClose(2)
                End Try
                Exit Do
            Loop
            ' The limit is set by digit count: 9999 is accepted, but 10000 has five characters and
            ' is refused.
            If Len(ID) >= 5 Then
                MsgBox("包材等登録の容量を超えました", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim Seq As String = ""
        Try
            If TextBox1.Text = "" Then
                MsgBox("包材等名は必ず入力してください。", , "お知らせ")
                Exit Sub
            ElseIf ComboBox1.Text = "" Then
                MsgBox("包材等の分類は必ず入力してください。", , "お知らせ")
                Exit Sub
            End If
            ' Price, quantity and weight are joined and their dots removed, so any minus sign,
            ' comma or other symbol in any of the three boxes is refused here, before the per-box
            ' checks.
            Dim EntryNumber As String = ""
            EntryNumber = EntryNumber & TextBox4.Text
            EntryNumber = EntryNumber & TextBox5.Text
            EntryNumber = EntryNumber & TextBox6.Text
            EntryNumber = Replace(EntryNumber, ".", "")
            EntryNumber = Replace(EntryNumber, "．", "")
            If EntryNumber <> "" Then
                Dim Words As Char() = EntryNumber.ToCharArray()
                For Each Word In Words
                    If (Char.IsDigit(Word) = False) Then
                        MessageBox.Show(
                            "価格などには、0以上の数字以外は入力できません。また、分母の数字には0より大きい数字以外は入力できません",
                             "お知らせ",
                             MessageBoxButtons.OK
                        )
                        Exit Sub
                    End If
                Next Word
            End If

            ' IsNumeric still catches text that passes the digit test, such as "1.2.3", whose dots
            ' were stripped above.
            If TextBox4.Text <> "" And IsNumeric(TextBox4.Text) = False Then
                MessageBox.Show(
                        TextBox4.Text & "は、数字ではありません。",
                        "お知らせ",
                        MessageBoxButtons.OK
                )
                Exit Sub
            ElseIf TextBox5.Text <> "" And IsNumeric(TextBox5.Text) = False Then
                MessageBox.Show(
                           TextBox5.Text & "は、数字ではありません。",
                           "お知らせ",
                           MessageBoxButtons.OK
                   )
                Exit Sub
            ElseIf TextBox6.Text <> "" And IsNumeric(TextBox6.Text) = False Then
                MessageBox.Show(
                     TextBox6.Text & "は、数字ではありません。",
                     "お知らせ",
                     MessageBoxButtons.OK
             )
                Exit Sub
            ElseIf ComboBox2.Text = "" Then
                MessageBox.Show(
                      "税率は、必ず入力してください。",
                      "お知らせ",
                      MessageBoxButtons.OK
              )
                Exit Sub
            ElseIf TextBox4.Text <> "" And TextBox5.Text = "" Or
                TextBox4.Text = "" And TextBox5.Text <> "" Then
                ' Reached when only one of price and quantity is filled; the two must be entered
                ' together.
                MessageBox.Show(
                      "価格と個(枚)数は必ずペアで入力してください",
                      "お知らせ",
                      MessageBoxButtons.OK
              )
                Exit Sub
            ElseIf TextBox4.Text = "" And TextBox5.Text = "" And TextBox6.Text <> "" Then
                MessageBox.Show(
                     "包材等の重量だけを単独で入力することはできません",
                      "お知らせ",
                      MessageBoxButtons.OK
              )
                Exit Sub
            ElseIf TextBox5.Text <> "" AndAlso CDbl(TextBox5.Text) = CDbl("0") Then
                MessageBox.Show(
                     "分母に0は入力できません",
                      "お知らせ",
                     MessageBoxButtons.OK
              )
                Exit Sub
            ElseIf TextBox6.Text <> "" AndAlso CDbl(TextBox6.Text) = CDbl("0") Then
                MessageBox.Show(
                   "分母に0は入力できません",
                    "お知らせ",
                   MessageBoxButtons.OK
            )
                Exit Sub
            End If


            '消費税率
            Dim TaxAdd As Decimal = 0
            ' Any other rate text leaves TaxAdd at 0; the empty case below cannot be reached,
            ' because an empty rate was refused above.
            If ComboBox2.Text = "10%" Then
                TaxAdd = 0.1
            ElseIf ComboBox2.Text = "8%" Or ComboBox2.Text = "" Then
                TaxAdd = 0.08
            End If

            Dim OtherBasisPrice As Decimal = 0
            Dim OtherBasisPriceText As String = ""
            If TextBox4.Text <> "" Then
                ' Gives the price on the other tax basis: a tax-excluded 100 at 10% gives 110, and
                ' a tax-included 110 gives 110 / 1.1 = 100; any other Config1 leaves 0.
                If Config1 = "税抜き" Or Config1 = "" Then
                    OtherBasisPrice = TextBox4.Text + (TextBox4.Text * CDbl(TaxAdd))
                ElseIf Config1 = "税込み" Then
                    OtherBasisPrice = TextBox4.Text / CDbl(TaxAdd + 1)
                End If
                OtherBasisPriceText = OtherBasisPrice
            Else
                OtherBasisPriceText = ""
            End If

            ' Line breaks in the note become "<br>" so the record stays on one line; the box is
            ' put back right after writing.
            TextBox3.Text = Replace(TextBox3.Text, vbCrLf, "<br>")
            ' The key is HouNameIni followed by the number; the ID scan later reads back only its
            ' digits.
            Seq = HouNameIni & ID
            '書き込み
            FileOpen(3, File12, OpenMode.Append)
            ' Writes 21 fields: key, the three text fields, price, quantity, weight, category,
            ' image width, height and extension, the other-basis price and the rate, seven empty
            ' fields, and fixed text in field 20.
            PrintLine(3, Seq & "," & TextBox1.Text & "," & TextBox2.Text & "," & TextBox4.Text & "," & TextBox5.Text &
                      "," & TextBox6.Text & "," & TextBox3.Text & "," & ComboBox1.Text & "," &
                      TextBox7.Text & "," & TextBox8.Text & "," & TextBox9.Text & "," & OtherBasisPriceText & "," & TaxAdd &
                      "," & "," & "," & "," & "," & "," & "," & ",削除厳禁")
            FileClose(3)
            TextBox3.Text = Replace(TextBox3.Text, "<br>", vbCrLf)
            ' The picture is copied only when the dialog filled all three image boxes; Button4
            ' clears them, so the copy is skipped.
            If TextBox7.Text <> "" And TextBox8.Text <> "" And TextBox9.Text <> "" Then
                ' CopyFile without overwrite fails if the target exists, so an old picture with
                ' the same name is sent to the recycle bin first. The record is already written,
                ' so a failed copy shows its message and the list is still refreshed below.
                Try
                    If My.Computer.FileSystem.FileExists(Dir & "\PkgImage\" & Seq & TextBox9.Text) = True Then
                        My.Computer.FileSystem.DeleteFile(Dir & "\PkgImage\" & Seq & TextBox9.Text,
                         FileIO.UIOption.OnlyErrorDialogs,
                                    FileIO.RecycleOption.SendToRecycleBin,
                                    FileIO.UICancelOption.DoNothing)
                    End If
                    My.Computer.FileSystem.CopyFile(TextBox10.Text, Dir & "\PkgImage\" & Seq & TextBox9.Text)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
            MsgBox("登録しました。", MsgBoxStyle.Information, "お知らせ")
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            ' Closes file number 3 if the write failed before its own FileClose.
            FileClose(3)
        End Try
        Try
            Dim ItemSeq As String
            ' Selection succeeds only when this text equals an item that Houzaitou_Load placed in
            ' Form1.ListBox15.
            ItemSeq = Seq & "," & TextBox1.Text & HouAddWord
            Houzaitou_Load()
            Form1.ListBox15.SelectedItem = ItemSeq
            ' Form3 and Form7 are reset only while they are visible.
            If Form3.Visible = True Then
                Form3.Shokika()
            End If
            If Form7.Visible = True Then
                Form7.Shokika()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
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
            ' The stream is closed as soon as ImageCopy returns, so the picture file is not kept
            ' open by this form.
            Dim fs As New System.IO.FileStream(
        OpenFileDialog1.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Try
                PictureBox1.Image = ImageCopy(fs)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            Finally
                fs.Close()
            End Try
            ' The path, pixel size and extension saved here are what the register step checks
            ' before copying TextBox10's file under the key plus extension.
            TextBox10.Text = OpenFileDialog1.FileName
            Dim px As Double = PictureBox1.Image.Width
            Dim py As Double = PictureBox1.Image.Height
            Dim ex2 As String = System.IO.Path.GetExtension(OpenFileDialog1.FileName)
            TextBox7.Text = px
            TextBox8.Text = py
            TextBox9.Text = ex2
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Form26_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '包材の分類を取り込む
        For Each PkgBunruiItem In PkgBunrui
            ComboBox1.Items.Add(PkgBunruiItem)
        Next
        ' Shows whether prices are entered with or without tax, taken from Config1.
        Label49.Text = ("(" & Config1 & ")")
        '消費税率
        ComboBox2.Text = "8%"
    End Sub
    '閉じる
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    'リセットボタン
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        ' Rebuilds both lists from the start, restoring the two tax choices and the 8% default.
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        For Each PkgBunruiItem In PkgBunrui
            ComboBox1.Items.Add(PkgBunruiItem)
        Next
        ComboBox2.Items.Add("8%")
        ComboBox2.Items.Add("10%")
        ComboBox2.Text = "8%"
        PictureBox1.Image = Nothing
        TextBox7.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        TextBox10.Text = ""
    End Sub

    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged
    End Sub

    Private Sub Form26_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'ラベルに画面表示
        Label2.Text = ("価格(" & Config1 & ")")
        ' //////////////////////////////////////////////////////////
        '　画面サイズを小さくするコード// //////////////////////////
        '　作業エリアのサイズを取得する
        Dim wh As Integer = SystemInformation.WorkingArea.Width
        Dim wvt As Integer = SystemInformation.WorkingArea.Height
        'フォームの幅と高さを取得する
        Dim fw As Integer = Me.Width
        Dim fh As Integer = Me.Height
        '作業エリアの横幅がフォームの幅より小さい時
        If wh < fw Or wvt < fh Then
            ' Maximizes the form when it is wider or taller than the working area, so it fits on
            ' the screen.
            Me.WindowState = FormWindowState.Maximized
        End If

    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Clears the picture, its size, extension and path, so a later registration copies no
        ' image.
        PictureBox1.Image = Nothing
        TextBox7.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        TextBox10.Text = ""
    End Sub

End Class
