''' <summary>
''' Correction and deletion screen for packaging materials. Form1 fills the fields from the
''' selected record of File12 (TextBox11 holds its ID, TextBox12 to TextBox15 its stored image);
''' saving rewrites that record in the layout Form26 writes, and deleting calls HouzaitouSakujo.
''' </summary>
Public Class Form27
    ''' <summary>
    ''' This buffer is shared by the LineInput reads of File12 and of File2 below.
    ''' </summary>
    Dim StrBuff As String
    '修正ボタン
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' An exception that the inner handlers do not catch, such as a failed numeric conversion
        ' or a failed picture copy, stops the save here and is shown as a message.
        Try
            ' The record uses "," between fields, and field 20 of File2 uses "<>" and "#".
            TextBox1.Text = Replace(TextBox1.Text, ",", "，")
            TextBox2.Text = Replace(TextBox2.Text, ",", "，")
            TextBox3.Text = Replace(TextBox3.Text, ",", "，")
            TextBox1.Text = Replace(TextBox1.Text, "<>", "＜＞")
            TextBox2.Text = Replace(TextBox2.Text, "<>", "＜＞")
            TextBox3.Text = Replace(TextBox3.Text, "<>", "＜＞")
            TextBox1.Text = Replace(TextBox1.Text, "#", "＃")
            TextBox2.Text = Replace(TextBox2.Text, "#", "＃")
            TextBox3.Text = Replace(TextBox3.Text, "#", "＃")

            If TextBox1.Text = "" Then
                MsgBox("包材等名は必ず入力してください。", , "お知らせ")
                Exit Sub
            ElseIf ComboBox1.Text = "" Then
                MsgBox("包材等の分類は必ず入力してください。", , "お知らせ")
                Exit Sub
            End If
            ' The three numeric boxes are joined and their dots removed, so every remaining
            ' character must be a digit. For example, "12.5" passes, while "-3" or "1e2" stops
            ' here; this keeps signs and exponents out before IsNumeric is asked.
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

            ' The chain stops at the first rule that fails. Because VB's And binds tighter than
            ' Or, the pair rule reads as (price without count) or (count without price). The
            ' weight needs the price and count, and the count and weight are both denominators, so
            ' neither may be zero.
            If TextBox4.Text <> "" And IsNumeric(TextBox4.Text) = False Then
                MessageBox.Show(TextBox4.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            ElseIf TextBox5.Text <> "" And IsNumeric(TextBox5.Text) = False Then
                MessageBox.Show(TextBox5.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            ElseIf TextBox6.Text <> "" And IsNumeric(TextBox6.Text) = False Then
                MessageBox.Show(TextBox6.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            ElseIf ComboBox2.Text = "" Then
                MessageBox.Show("税率は、必ず入力してください。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            ElseIf TextBox4.Text <> "" And TextBox5.Text = "" Or
                TextBox4.Text = "" And TextBox5.Text <> "" Then
                MessageBox.Show("価格と個(枚)数は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            ElseIf TextBox4.Text = "" And TextBox5.Text = "" And TextBox6.Text <> "" Then
                MessageBox.Show("包材等の重量だけを単独で入力することはできません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            ElseIf TextBox5.Text <> "" AndAlso CDbl(TextBox5.Text) = CDbl("0") Then
                MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            ElseIf TextBox6.Text <> "" AndAlso CDbl(TextBox6.Text) = CDbl("0") Then
                MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            '消費税率
            Dim TaxAdd As Decimal = 0
            ' Only "10%" and "8%" set a rate; any other text leaves TaxAdd at 0.
            If ComboBox2.Text = "10%" Then
                TaxAdd = 0.1
            ElseIf ComboBox2.Text = "8%" Or ComboBox2.Text = "" Then
                TaxAdd = 0.08
            End If

            ' Field 11 is the price in the other tax mode, as Form26 computes it.
            Dim OtherBasisPrice As Decimal = 0
            Dim OtherBasisPriceText As String = ""
            ' The price text converts implicitly to a number. With prices entered before tax, 1000
            ' at 8% gives 1000 + 80 = 1080; with prices entered after tax, 1080 / 1.08 = 1000. An
            ' empty price leaves field 11 empty.
            If TextBox4.Text <> "" Then
                If Config1 = "税抜き" Or Config1 = "" Then
                    OtherBasisPrice = TextBox4.Text + (TextBox4.Text * CDbl(TaxAdd))
                ElseIf Config1 = "税込み" Then
                    OtherBasisPrice = TextBox4.Text / CDbl(TaxAdd + 1)
                End If
                OtherBasisPriceText = OtherBasisPrice
            Else
                OtherBasisPriceText = ""
            End If

            ' This check runs only after validation; without the file there is no record to
            ' rewrite.
            If My.Computer.FileSystem.FileExists(File12) = False Then
                MsgBox("包材等がまだ登録されていません。(データファイルがありません)")
                Exit Sub
            End If

            ' A line break in the notes would split the record across two lines, so it is stored
            ' as "<br>". The Finally below restores it whether or not the read succeeds.
            TextBox3.Text = Replace(TextBox3.Text, vbCrLf, "<br>")

            ' A newly picked image (TextBox7 to TextBox10) replaces the stored one (TextBox12 to
            ' TextBox14); a cleared picture blanks the image fields.
            Dim ImgW As String = TextBox12.Text
            Dim ImgH As String = TextBox13.Text
            Dim ImgExt As String = TextBox14.Text
            ' TextBox10 holds the source path and is set only by the file dialog; Button5 clears
            ' it together with the picture.
            If TextBox10.Text <> "" Then
                ImgW = TextBox7.Text
                ImgH = TextBox8.Text
                ImgExt = TextBox9.Text
            ElseIf PictureBox1.Image Is Nothing Then
                ImgW = ""
                ImgH = ""
                ImgExt = ""
            End If

            ' Every other line is copied unchanged; the line of this ID is rebuilt in Form26's
            ' 21-field layout.
            Dim NewFileText As String = ""
            Dim OldName As String = ""
            Dim Atta As String = ""
            ' The whole file is built in memory as NewFileText, so the rewrite below replaces
            ' File12 in a single Output open. OldName keeps the stored name for the product rename
            ' step.
            Try
                FileOpen(1, File12, OpenMode.Input)
                Do Until EOF(1)
                    StrBuff = LineInput(1)
                    Dim Stext = Split(StrBuff, ",")
                    If Stext(0) = TextBox11.Text Then
                        Atta = "yes"
                        OldName = Stext(1)
                        ' The 21 fields are: 0 ID, 1 name, 2 reading, 3 price, 4 count, 5 weight,
                        ' 6 notes, 7 category, 8-10 image width, height and extension, 11
                        ' other-basis price, 12 tax rate, 13-19 empty, 20 the end marker.
                        NewFileText = NewFileText & TextBox11.Text & "," & TextBox1.Text & "," & TextBox2.Text & "," & TextBox4.Text & "," & TextBox5.Text &
                              "," & TextBox6.Text & "," & TextBox3.Text & "," & ComboBox1.Text & "," &
                              ImgW & "," & ImgH & "," & ImgExt & "," & OtherBasisPriceText & "," & TaxAdd &
                              "," & "," & "," & "," & "," & "," & "," & ",削除厳禁" & vbCrLf
                    Else
                        NewFileText = NewFileText & StrBuff & vbCrLf
                    End If
                Loop
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            Finally
                FileClose(1)
                TextBox3.Text = Replace(TextBox3.Text, "<br>", vbCrLf)
            End Try

            ' Atta stays empty when no line in File12 had this ID; File12 is then left untouched.
            If Atta = "" Then
                MsgBox("処理しようとしているデータはすでに削除されています。", , "お知らせ")
                Exit Sub
            End If

            Try
                ' Output mode empties File12 before Print writes it. Each line in NewFileText
                ' already ends with vbCrLf, so Print needs to add nothing.
                FileOpen(2, File12, OpenMode.Output)
                Print(2, NewFileText)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            Finally
                FileClose(2)
            End Try

            ' The stored picture goes to the recycle bin when it is cleared or replaced; CopyFile
            ' without overwrite fails if the target exists, so that one goes too.
            If PictureBox1.Image Is Nothing Or TextBox10.Text <> "" Then
                ' TextBox15 holds the stored picture's full path. It is blanked afterwards so the
                ' form does not point at a removed file.
                If TextBox15.Text <> "" AndAlso My.Computer.FileSystem.FileExists(TextBox15.Text) = True Then
                    My.Computer.FileSystem.DeleteFile(TextBox15.Text,
                                FileIO.UIOption.OnlyErrorDialogs,
                                FileIO.RecycleOption.SendToRecycleBin,
                                FileIO.UICancelOption.DoNothing)
                End If
                TextBox15.Text = ""
            End If
            If TextBox10.Text <> "" Then
                ' The new picture is named by the ID plus the picked file's extension; ID 7 with
                ' "x.png" gives Dir\PkgImage\7.png. An old picture with a different extension was
                ' already removed through TextBox15 above.
                If My.Computer.FileSystem.FileExists(Dir & "\PkgImage\" & TextBox11.Text & TextBox9.Text) = True Then
                    My.Computer.FileSystem.DeleteFile(Dir & "\PkgImage\" & TextBox11.Text & TextBox9.Text,
                                FileIO.UIOption.OnlyErrorDialogs,
                                FileIO.RecycleOption.SendToRecycleBin,
                                FileIO.UICancelOption.DoNothing)
                End If
                My.Computer.FileSystem.CopyFile(TextBox10.Text, Dir & "\PkgImage\" & TextBox11.Text & TextBox9.Text)
                TextBox15.Text = Dir & "\PkgImage\" & TextBox11.Text & TextBox9.Text
                ' Clearing TextBox10 means a second save without a new pick keeps the copied
                ' picture instead of copying it again.
                TextBox10.Text = ""
            End If
            ' The boxes now hold what the record holds, so a second save keeps it.
            TextBox12.Text = ImgW
            TextBox13.Text = ImgH
            TextBox14.Text = ImgExt

            ' Products name their packaging as "ID#Name" in field 20, and a renamed item would no
            ' longer match them, so the old pair is replaced in File2 too.
            If OldName <> TextBox1.Text And My.Computer.FileSystem.FileExists(File2) = True Then
                ' Each whole line of File2 has the pair replaced. The trailing "#" keeps ID 3
                ' named "Bag" from matching "3#Bags#".
                Dim seihin2 As String = ""
                Try
                    FileOpen(7, File2, OpenMode.Input)
                    Do While EOF(7) = False
                        StrBuff = LineInput(7)
                        StrBuff = Replace(StrBuff, TextBox11.Text & "#" & OldName & "#", TextBox11.Text & "#" & TextBox1.Text & "#")
                        seihin2 = seihin2 & StrBuff & vbCrLf
                    Loop
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    FileClose(7)
                End Try
                Try
                    ' This follows the same pattern: the whole of File2 is read, then rewritten in
                    ' one Output open.
                    FileOpen(6, File2, OpenMode.Output)
                    Print(6, seihin2)
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    FileClose(6)
                End Try
                MsgBox("包材等名が変更されましたので、すでに登録されている製品で、この包材等が使用されているものについては、当該包材等名をすべて書きかえました。", MsgBoxStyle.Information, "お知らせ")
            End If

            MsgBox("修正しました。", MsgBoxStyle.Information, "お知らせ")

            ' The list text is "ID,name" followed by HouAddWord, as in Form28's nodes. The list is
            ' reloaded first, so the entry under its new name exists when it is selected.
            Dim ItemSeq As String = TextBox11.Text & "," & TextBox1.Text & HouAddWord
            Houzaitou_Load()
            Form1.ListBox15.SelectedItem = ItemSeq
            Seihin_Shokika()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    '削除ボタン
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        HouzaitouSakujo(TextBox11.Text)
    End Sub
    '画像の選択ボタン
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        OpenFileDialog1.ShowDialog()
    End Sub
    ''' <summary>
    ''' If the image fails to decode, the handler exits before TextBox10 is set, so the next save
    ''' keeps the stored picture.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Try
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
            ' TextBox7 to TextBox9 take the new picture's width, height and extension; they become
            ' fields 8-10 only when the record is saved.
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

    ' Form1 adds the categories and fills every field after Show, so Load leaves them alone.
    Private Sub Form27_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label49.Text = ("(" & Config1 & ")")
    End Sub
    '閉じる
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Form27_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'ラベルに画面表示
        Label2.Text = ("価格(" & Config1 & ")")
        '　作業エリアのサイズを取得する
        Dim wh As Integer = SystemInformation.WorkingArea.Width
        Dim wvt As Integer = SystemInformation.WorkingArea.Height
        'フォームの幅と高さを取得する
        Dim fw As Integer = Me.Width
        Dim fh As Integer = Me.Height
        '作業エリアの横幅がフォームの幅より小さい時
        If wh < fw Or wvt < fh Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub
    '画像の削除ボタン
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' The stored picture is removed on the next save, when PictureBox1 is empty.
        PictureBox1.Image = Nothing
        ' Only the new-picture boxes are cleared. TextBox12 to TextBox15 keep the stored picture's
        ' data until a save finds PictureBox1 empty, which then blanks the image fields and
        ' deletes the file.
        TextBox7.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        TextBox10.Text = ""
    End Sub

End Class
