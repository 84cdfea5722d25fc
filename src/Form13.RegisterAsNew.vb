' Registers a new homemade ingredient from the form's fifteen ingredient slots when Button38 is
' clicked. The handler runs in stages. First it checks nesting depth through JikaGenCheck, then
' cleans and validates the text and amounts. Next it picks an unused number for a "J" code and
' builds the "<>"/"#"-delimited blend string passed to JikaGenKeisan. Finally it appends one
' comma-separated line to File6 and optionally copies an image. The stages share state through
' members such as ID2, Haigo, PERORG, Write_ID2 and the StShow* values rather than through
' parameters, so they must run in this order. After a successful write it reloads the ingredient
' list, selects the new entry and refreshes Form3 and Form7 when they are open.
Partial Public Class Form13
    Inherits Form

    ''' <summary>
    ''' Every early exit before File6 is opened for append leaves the data files unchanged, but text
    ''' boxes may already hold the character substitutions made below. The newline-to-"&lt;br&gt;"
    ''' substitution is undone only after the record has been written.
    ''' </summary>
    Private Sub Button38_Click(sender As Object, e As EventArgs) Handles Button38.Click
        ' JGC_atta is reset once here rather than before each slot. Each later check is reached
        ' only when the previous one left it other than "yes", so a stale "yes" cannot carry over
        ' from one slot to the next.
        JGC_atta = ""
        JGC_nomore = ""
        Dim ChkBuff1() As String
        ' Slot text has the form "ID,name", and only the part before the first comma is tested. An
        ' empty combo box splits into a single empty element, so index 0 exists and the "J" test
        ' simply fails.
        ChkBuff1 = Split(ComboBox1.Text, ",")
        If ChkBuff1(0).Contains("J") Then
            ' A "J" in the code marks a homemade ingredient. JikaGenCheck reports through
            ' JGC_atta, and "yes" means adding this ingredient would put homemade ingredients more
            ' than five levels deep, so the slot is rejected.
            JikaGenCheck(ChkBuff1(0), "NoData")
            If JGC_atta = "yes" Then
                ' The message quotes the whole combo text of the offending slot; nothing has been
                ' modified yet when the handler returns here.
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" & vbNewLine & vbNewLine & "[" & ComboBox1.Text & "]を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If
        ' Slots 2 to 15 repeat the same depth check with their own combo box, and the first
        ' offending slot stops the handler.
        Dim ChkBuff2() As String
        ChkBuff2 = Split(ComboBox2.Text, ",")
        If ChkBuff2(0).Contains("J") Then
            JikaGenCheck(ChkBuff2(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" & vbNewLine & vbNewLine & "[" & ComboBox2.Text & "] を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If
        Dim ChkBuff3() As String
        ChkBuff3 = Split(ComboBox3.Text, ",")
        If ChkBuff3(0).Contains("J") Then
            JikaGenCheck(ChkBuff3(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" & vbNewLine & vbNewLine & "[" & ComboBox3.Text & "] を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If
        Dim ChkBuff4() As String
        ChkBuff4 = Split(ComboBox4.Text, ",")
        If ChkBuff4(0).Contains("J") Then
            JikaGenCheck(ChkBuff4(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" & vbNewLine & vbNewLine & "[" & ComboBox4.Text & "]を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If
        Dim ChkBuff5() As String
        ChkBuff5 = Split(ComboBox5.Text, ",")
        If ChkBuff5(0).Contains("J") Then
            JikaGenCheck(ChkBuff5(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" & vbNewLine & vbNewLine & "[" & ComboBox5.Text & "]を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If
        Dim ChkBuff6() As String
        ChkBuff6 = Split(ComboBox6.Text, ",")
        If ChkBuff6(0).Contains("J") Then
            JikaGenCheck(ChkBuff6(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" & vbNewLine & vbNewLine & "[" & ComboBox6.Text & "]を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If
        Dim ChkBuff7() As String
        ChkBuff7 = Split(ComboBox7.Text, ",")
        If ChkBuff7(0).Contains("J") Then
            JikaGenCheck(ChkBuff7(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" & vbNewLine & vbNewLine & "[" & ComboBox7.Text & "] を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If
        Dim ChkBuff8() As String
        ChkBuff8 = Split(ComboBox8.Text, ",")
        If ChkBuff8(0).Contains("J") Then
            JikaGenCheck(ChkBuff8(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" & vbNewLine & vbNewLine & "[" & ComboBox8.Text & "] を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If
        Dim ChkBuff9() As String
        ChkBuff9 = Split(ComboBox9.Text, ",")
        If ChkBuff9(0).Contains("J") Then
            JikaGenCheck(ChkBuff9(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" & vbNewLine & vbNewLine & "[" & ComboBox9.Text & "]を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If
        Dim ChkBuff10() As String
        ChkBuff10 = Split(ComboBox10.Text, ",")
        If ChkBuff10(0).Contains("J") Then
            JikaGenCheck(ChkBuff10(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" & vbNewLine & vbNewLine & "[" & ComboBox10.Text & "]を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If
        Dim ChkBuff11() As String
        ChkBuff11 = Split(ComboBox11.Text, ",")
        If ChkBuff11(0).Contains("J") Then
            JikaGenCheck(ChkBuff11(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" & vbNewLine & vbNewLine & "[" & ComboBox11.Text & "] を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If
        Dim ChkBuff12() As String
        ChkBuff12 = Split(ComboBox12.Text, ",")
        If ChkBuff12(0).Contains("J") Then
            JikaGenCheck(ChkBuff12(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" & vbNewLine & vbNewLine & "[" & ComboBox12.Text & "] を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If
        Dim ChkBuff13() As String
        ChkBuff13 = Split(ComboBox13.Text, ",")
        If ChkBuff13(0).Contains("J") Then
            JikaGenCheck(ChkBuff13(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" & vbNewLine & vbNewLine & "[" & ComboBox13.Text & "] を配合すると、この自家製原材料の配合に自家製原材料を含が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If
        Dim ChkBuff14() As String
        ChkBuff14 = Split(ComboBox14.Text, ",")
        If ChkBuff14(0).Contains("J") Then
            JikaGenCheck(ChkBuff14(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" & vbNewLine & vbNewLine & "[" & ComboBox14.Text & "] を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If
        Dim ChkBuff15() As String
        ChkBuff15 = Split(ComboBox15.Text, ",")
        If ChkBuff15(0).Contains("J") Then
            JikaGenCheck(ChkBuff15(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" & vbNewLine & vbNewLine & "[" & ComboBox15.Text & "] を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If

        Try

            ' Name and category are mandatory and are checked before any text is rewritten, so a
            ' rejected form keeps what the user typed.
            If TextBox1.Text = "" Then
                MsgBox("自家製原材料の名前は必ず入力してください。", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            End If
            ' ComboBox29 supplies the category that is written as field 13 of the record.
            If ComboBox29.Text = "" Then
                MsgBox("自家製原材料の分類は必ず入力してください。", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            End If

            ' Comma, "<>" and "#" are the separators used further down. The File6 line is
            ' comma-joined, blend entries are joined with "<>", and the parts of each entry are
            ' joined with "#". These characters are therefore swapped for full-width look-alikes
            ' in every free-text box that gets written; otherwise a typed comma would shift every
            ' later field of the record.
            TextBox1.Text = Replace(TextBox1.Text, ",", "，")
            TextBox2.Text = Replace(TextBox2.Text, ",", "，")
            TextBox3.Text = Replace(TextBox3.Text, ",", "，")
            TextBox4.Text = Replace(TextBox4.Text, ",", "，")
            TextBox55.Text = Replace(TextBox55.Text, ",", "，")
            TextBox56.Text = Replace(TextBox56.Text, ",", "，")
            TextBox1.Text = Replace(TextBox1.Text, "<>", "＜＞")
            TextBox2.Text = Replace(TextBox2.Text, "<>", "＜＞")
            TextBox3.Text = Replace(TextBox3.Text, "<>", "＜＞")
            TextBox4.Text = Replace(TextBox4.Text, "<>", "＜＞")
            TextBox55.Text = Replace(TextBox55.Text, "<>", "＜＞")
            TextBox56.Text = Replace(TextBox56.Text, "<>", "＜＞")
            TextBox1.Text = Replace(TextBox1.Text, "#", "＃")
            TextBox2.Text = Replace(TextBox2.Text, "#", "＃")
            TextBox3.Text = Replace(TextBox3.Text, "#", "＃")
            TextBox4.Text = Replace(TextBox4.Text, "#", "＃")
            TextBox55.Text = Replace(TextBox55.Text, "#", "＃")
            TextBox56.Text = Replace(TextBox56.Text, "#", "＃")

            ' The blend kind text of each slot ends up inside a "#"-separated entry, so it gets
            ' the same three substitutions.
            HaigoKind1.Text = Replace(HaigoKind1.Text, ",", "，")
            HaigoKind2.Text = Replace(HaigoKind2.Text, ",", "，")
            HaigoKind3.Text = Replace(HaigoKind3.Text, ",", "，")
            HaigoKind4.Text = Replace(HaigoKind4.Text, ",", "，")
            HaigoKind5.Text = Replace(HaigoKind5.Text, ",", "，")
            HaigoKind6.Text = Replace(HaigoKind6.Text, ",", "，")
            HaigoKind7.Text = Replace(HaigoKind7.Text, ",", "，")
            HaigoKind8.Text = Replace(HaigoKind8.Text, ",", "，")
            HaigoKind9.Text = Replace(HaigoKind9.Text, ",", "，")
            HaigoKind10.Text = Replace(HaigoKind10.Text, ",", "，")
            HaigoKind11.Text = Replace(HaigoKind11.Text, ",", "，")
            HaigoKind12.Text = Replace(HaigoKind12.Text, ",", "，")
            HaigoKind13.Text = Replace(HaigoKind13.Text, ",", "，")
            HaigoKind14.Text = Replace(HaigoKind14.Text, ",", "，")
            HaigoKind15.Text = Replace(HaigoKind15.Text, ",", "，")
            HaigoKind1.Text = Replace(HaigoKind1.Text, "<>", "＜＞")
            HaigoKind2.Text = Replace(HaigoKind2.Text, "<>", "＜＞")
            HaigoKind3.Text = Replace(HaigoKind3.Text, "<>", "＜＞")
            HaigoKind4.Text = Replace(HaigoKind4.Text, "<>", "＜＞")
            HaigoKind5.Text = Replace(HaigoKind5.Text, "<>", "＜＞")
            HaigoKind6.Text = Replace(HaigoKind6.Text, "<>", "＜＞")
            HaigoKind7.Text = Replace(HaigoKind7.Text, "<>", "＜＞")
            HaigoKind8.Text = Replace(HaigoKind8.Text, "<>", "＜＞")
            HaigoKind9.Text = Replace(HaigoKind9.Text, "<>", "＜＞")
            HaigoKind10.Text = Replace(HaigoKind10.Text, "<>", "＜＞")
            HaigoKind11.Text = Replace(HaigoKind11.Text, "<>", "＜＞")
            HaigoKind12.Text = Replace(HaigoKind12.Text, "<>", "＜＞")
            HaigoKind13.Text = Replace(HaigoKind13.Text, "<>", "＜＞")
            HaigoKind14.Text = Replace(HaigoKind14.Text, "<>", "＜＞")
            HaigoKind15.Text = Replace(HaigoKind15.Text, "<>", "＜＞")
            HaigoKind1.Text = Replace(HaigoKind1.Text, "#", "＃")
            HaigoKind2.Text = Replace(HaigoKind2.Text, "#", "＃")
            HaigoKind3.Text = Replace(HaigoKind3.Text, "#", "＃")
            HaigoKind4.Text = Replace(HaigoKind4.Text, "#", "＃")
            HaigoKind5.Text = Replace(HaigoKind5.Text, "#", "＃")
            HaigoKind6.Text = Replace(HaigoKind6.Text, "#", "＃")
            HaigoKind7.Text = Replace(HaigoKind7.Text, "#", "＃")
            HaigoKind8.Text = Replace(HaigoKind8.Text, "#", "＃")
            HaigoKind9.Text = Replace(HaigoKind9.Text, "#", "＃")
            HaigoKind10.Text = Replace(HaigoKind10.Text, "#", "＃")
            HaigoKind11.Text = Replace(HaigoKind11.Text, "#", "＃")
            HaigoKind12.Text = Replace(HaigoKind12.Text, "#", "＃")
            HaigoKind13.Text = Replace(HaigoKind13.Text, "#", "＃")
            HaigoKind14.Text = Replace(HaigoKind14.Text, "#", "＃")
            HaigoKind15.Text = Replace(HaigoKind15.Text, "#", "＃")

            ' The sixteen amount boxes (TextBox5 to TextBox19 for the slots, plus TextBox20 for
            ' the finish ratio) are concatenated so one pass can reject any character that is not
            ' a digit.
            Dim ALLhaigoryo As String = ""
            ALLhaigoryo &= TextBox5.Text
            ALLhaigoryo &= TextBox6.Text
            ALLhaigoryo &= TextBox7.Text
            ALLhaigoryo &= TextBox8.Text
            ALLhaigoryo &= TextBox9.Text
            ALLhaigoryo &= TextBox10.Text
            ALLhaigoryo &= TextBox11.Text
            ALLhaigoryo &= TextBox12.Text
            ALLhaigoryo &= TextBox13.Text
            ALLhaigoryo &= TextBox14.Text
            ALLhaigoryo &= TextBox15.Text
            ALLhaigoryo &= TextBox16.Text
            ALLhaigoryo &= TextBox17.Text
            ALLhaigoryo &= TextBox18.Text
            ALLhaigoryo &= TextBox19.Text
            ALLhaigoryo &= TextBox20.Text
            ' Both ASCII and full-width periods are removed first so decimals pass the digit test.
            ' For example "12.5" becomes "125" and passes, while "-3" fails on the minus sign.
            ALLhaigoryo = Replace(ALLhaigoryo, ".", "")
            ALLhaigoryo = Replace(ALLhaigoryo, "．", "")

            ' When every amount box is empty the scan is skipped; the pairing rules and the
            ' required finish ratio below deal with that case.
            If ALLhaigoryo <> "" Then

                Dim onemoji() As Char = ALLhaigoryo.ToCharArray()
                For j As Integer = 0 To onemoji.Length - 1
                    ' Char.IsDigit accepts any Unicode decimal digit, and dots were stripped, so
                    ' passing here does not guarantee a well-formed number; the IsNumeric checks
                    ' that follow cover that.
                    If Char.IsDigit(onemoji(j)) = False Then
                        MessageBox.Show("配合量などには0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                        Exit Sub
                    End If
                Next j
            End If

            ' Each non-empty box must also parse as a number as a whole. The digit scan alone lets
            ' through text with several periods such as "1.2.3", which is rejected here.
            If TextBox5.Text <> "" And IsNumeric(TextBox5.Text) = False Then
                MessageBox.Show(TextBox5.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox6.Text <> "" And IsNumeric(TextBox6.Text) = False Then
                MessageBox.Show(TextBox6.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox7.Text <> "" And IsNumeric(TextBox7.Text) = False Then
                MessageBox.Show(TextBox7.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox8.Text <> "" And IsNumeric(TextBox8.Text) = False Then
                MessageBox.Show(TextBox8.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox9.Text <> "" And IsNumeric(TextBox9.Text) = False Then
                MessageBox.Show(TextBox9.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox10.Text <> "" And IsNumeric(TextBox10.Text) = False Then
                MessageBox.Show(TextBox10.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox11.Text <> "" And IsNumeric(TextBox11.Text) = False Then
                MessageBox.Show(TextBox11.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox12.Text <> "" And IsNumeric(TextBox12.Text) = False Then
                MessageBox.Show(TextBox12.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox13.Text <> "" And IsNumeric(TextBox13.Text) = False Then
                MessageBox.Show(TextBox13.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox14.Text <> "" And IsNumeric(TextBox14.Text) = False Then
                MessageBox.Show(TextBox14.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox15.Text <> "" And IsNumeric(TextBox15.Text) = False Then
                MessageBox.Show(TextBox15.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox16.Text <> "" And IsNumeric(TextBox16.Text) = False Then
                MessageBox.Show(TextBox16.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox17.Text <> "" And IsNumeric(TextBox17.Text) = False Then
                MessageBox.Show(TextBox17.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox18.Text <> "" And IsNumeric(TextBox18.Text) = False Then
                MessageBox.Show(TextBox18.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox19.Text <> "" And IsNumeric(TextBox19.Text) = False Then
                MessageBox.Show(TextBox19.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox20.Text <> "" And IsNumeric(TextBox20.Text) = False Then
                MessageBox.Show(TextBox20.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The finish weight ratio in TextBox20 is the one amount that may never be empty.
            If TextBox20.Text = "" Then
                MessageBox.Show("仕上り重量比は、必ず入力してください。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The text is compared with numbers through implicit conversion, which works because
            ' the box has already passed IsNumeric. "150" and "0.5" are rejected, while "1" and
            ' "100" pass as inclusive bounds.
            If TextBox20.Text > 100 Or TextBox20.Text < 1 Then
                MessageBox.Show("仕上り重量比は、1以上100以下の数字でなくてはなりません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If


            ' And binds tighter than Or, so this reads as (material set and amount empty) or
            ' (material empty and amount set). A slot must be filled on both sides or on neither;
            ' a chosen material with an empty amount box is rejected.
            If ComboBox1.Text <> "" And TextBox5.Text = "" Or ComboBox1.Text = "" And TextBox5.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The same pairing rule repeats for slots 2 to 15, each combo box paired with the
            ' amount box four numbers higher, from ComboBox2 with TextBox6 up to ComboBox15 with
            ' TextBox19.
            If ComboBox2.Text <> "" And TextBox6.Text = "" Or ComboBox2.Text = "" And TextBox6.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox3.Text <> "" And TextBox7.Text = "" Or ComboBox3.Text = "" And TextBox7.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox4.Text <> "" And TextBox8.Text = "" Or ComboBox4.Text = "" And TextBox8.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox5.Text <> "" And TextBox9.Text = "" Or ComboBox5.Text = "" And TextBox9.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox6.Text <> "" And TextBox10.Text = "" Or ComboBox6.Text = "" And TextBox10.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox7.Text <> "" And TextBox11.Text = "" Or ComboBox7.Text = "" And TextBox11.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox8.Text <> "" And TextBox12.Text = "" Or ComboBox8.Text = "" And TextBox12.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox9.Text <> "" And TextBox13.Text = "" Or ComboBox9.Text = "" And TextBox13.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox10.Text <> "" And TextBox14.Text = "" Or ComboBox10.Text = "" And TextBox14.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox11.Text <> "" And TextBox15.Text = "" Or ComboBox11.Text = "" And TextBox15.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox12.Text <> "" And TextBox16.Text = "" Or ComboBox12.Text = "" And TextBox16.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox13.Text <> "" And TextBox17.Text = "" Or ComboBox13.Text = "" And TextBox17.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox14.Text <> "" And TextBox18.Text = "" Or ComboBox14.Text = "" And TextBox18.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15.Text <> "" And TextBox19.Text = "" Or ComboBox15.Text = "" And TextBox19.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' A blend kind needs a material in the same slot. Because the pairing check already
            ' ran, a non-empty combo box here also implies a non-empty amount.
            If ComboBox1.Text = "" And HaigoKind1.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox2.Text = "" And HaigoKind2.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox3.Text = "" And HaigoKind3.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox4.Text = "" And HaigoKind4.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox5.Text = "" And HaigoKind5.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox6.Text = "" And HaigoKind6.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox7.Text = "" And HaigoKind7.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox8.Text = "" And HaigoKind8.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox9.Text = "" And HaigoKind9.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox10.Text = "" And HaigoKind10.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox11.Text = "" And HaigoKind11.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox12.Text = "" And HaigoKind12.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox13.Text = "" And HaigoKind13.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox14.Text = "" And HaigoKind14.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15.Text = "" And HaigoKind15.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Each non-empty amount is converted with CDbl in slot order, and only the last
            ' converted value remains in ParsedAmount. A conversion that throws is reported by the
            ' Catch that closes this Try block.
            Dim ParsedAmount As Double


            If TextBox5.Text <> "" Then
                ParsedAmount = CDbl(TextBox5.Text)
            End If
            If TextBox6.Text <> "" Then
                ParsedAmount = CDbl(TextBox6.Text)
            End If
            If TextBox7.Text <> "" Then
                ParsedAmount = CDbl(TextBox7.Text)
            End If
            If TextBox8.Text <> "" Then
                ParsedAmount = CDbl(TextBox8.Text)
            End If
            If TextBox9.Text <> "" Then
                ParsedAmount = CDbl(TextBox9.Text)
            End If
            If TextBox10.Text <> "" Then
                ParsedAmount = CDbl(TextBox10.Text)
            End If
            If TextBox11.Text <> "" Then
                ParsedAmount = CDbl(TextBox11.Text)
            End If
            If TextBox12.Text <> "" Then
                ParsedAmount = CDbl(TextBox12.Text)
            End If
            If TextBox13.Text <> "" Then
                ParsedAmount = CDbl(TextBox13.Text)
            End If
            If TextBox14.Text <> "" Then
                ParsedAmount = CDbl(TextBox14.Text)
            End If
            If TextBox15.Text <> "" Then
                ParsedAmount = CDbl(TextBox15.Text)
            End If
            If TextBox16.Text <> "" Then
                ParsedAmount = CDbl(TextBox16.Text)
            End If
            If TextBox17.Text <> "" Then
                ParsedAmount = CDbl(TextBox17.Text)
            End If
            If TextBox18.Text <> "" Then
                ParsedAmount = CDbl(TextBox18.Text)
            End If
            If TextBox19.Text <> "" Then
                ParsedAmount = CDbl(TextBox19.Text)
            End If

            ' The base ingredient data file must already exist, and nothing is created when it is
            ' missing. Dir, by contrast, is created on demand before anything is written.
            If My.Computer.FileSystem.FileExists(File) = False Then
                MsgBox("原材料データファイルが未登録です", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            End If
            If My.Computer.FileSystem.DirectoryExists(Dir) = False Then
                My.Computer.FileSystem.CreateDirectory(Dir)
            End If

            ' Seeds ID2 from File6. For each line the digits of the first field are kept and ID2
            ' becomes that number plus one, so after the loop it is one past the number on the
            ' last line, not necessarily the largest. For example, a last line starting "J12,"
            ' gives ID2 = 13.
            If My.Computer.FileSystem.FileExists(File6) Then
                Try
                    FileOpen(1, File6, OpenMode.Input)
                    ' An existing but empty File6 starts numbering at 1, the same as when the file
                    ' is absent.
                    If EOF(1) Then
                        ID2 = 1
                    Else
                        Do Until EOF(1)
                            StrBuff2 = LineInput(1)
                            ' Lines are split on commas, the same separator used when records are
                            ' appended below, so field 0 is the code written by earlier
                            ' registrations.
                            Dim LineFields() As String = Split(StrBuff2, ",")
                            Dim IdChars() As Char = LineFields(0).ToCharArray()
                            ' Like "[0-9]" keeps ASCII digits only, so "J12" yields "12". A first
                            ' field with no digits yields an empty string, CDbl throws, and the
                            ' Catch below reports it and exits.
                            Dim IdDigits As String = New String(Array.FindAll(Of Char)(IdChars, Function(ch) ch Like "[0-9]"))
                            ID2 = CDbl(IdDigits) + 1
                        Loop
                    End If
                Catch EX As Exception
                    ' A read or conversion error aborts the whole registration here; this inner
                    ' Catch exits before the outer one is involved.
                    MsgBox(EX.Message)
                    Exit Sub
                Finally
                    ' File number 1 is closed on every path, including the Exit Sub in the Catch,
                    ' because Finally always runs.
                    FileClose(1)
                End Try
            Else
                ID2 = 1
            End If

            '同じID番号が入っていれば、ID2 を１つ増やす
Loop1:
            ' Each of the three scans below compares ID2 with the numeric part of every "J" code
            ' used inside a blend. On a match ID2 is bumped and control jumps back to Loop1, so
            ' all three scans restart with the new value. The GoTo leaves the Try, which still
            ' runs Finally and closes the file number before it is reopened. Example: ID2 = 13 and
            ' a File2 blend containing "J13#..." gives ID2 = 14 and a full rescan.
            If My.Computer.FileSystem.FileExists(File2) Then
                Try
                    FileOpen(52, File2, OpenMode.Input)
                    Do Until EOF(52)
                        StrBuff = LineInput(52)
                        ' Field 5 of a File2 line holds blend entries joined by "<>", with each
                        ' code in the first "#" part. A line with fewer than six fields makes
                        ' dt(5) throw, which the Catch reports before exiting.
                        Dim dt() As String = Split(StrBuff, ",")
                        If Not dt(5) = "" Then
                            Dim bl() As String = Split(dt(5), "<>")
                            For i As Integer = 0 To bl.Length - 1
                                Dim bl2() As String = Split(bl(i), "#")
                                ' Only codes containing "J" are compared, because the new code is
                                ' "J" followed by ID2; codes from other series can share the same
                                ' digits without conflict.
                                If bl2(0).Contains("J") Then
                                    Dim IdChars() As Char = bl2(0).ToCharArray()
                                    ' The digit string is converted implicitly to Integer, so an
                                    ' entry coded "J7" gives 7.
                                    Dim UsedIdNumber As Integer = New String(Array.FindAll(Of Char)(IdChars, Function(ch) ch Like "[0-9]"))
                                    If ID2 = UsedIdNumber Then
                                        ID2 = ID2 + 1
                                        GoTo Loop1
                                    End If
                                End If
                            Next
                        End If
                    Loop
                Catch EX As Exception
                    ' As with the seeding read, a file error here ends the click without
                    ' registering anything.
                    MsgBox(EX.Message)
                    Exit Sub
                Finally
                    FileClose(52)
                End Try
            End If

            If My.Computer.FileSystem.FileExists(File2) Then
                Try
                    ' A second pass over File2 reads field 10, which holds blend entries in the
                    ' same "<>"/"#" form.
                    FileOpen(53, File2, OpenMode.Input)
                    Do Until EOF(53)
                        StrBuff = LineInput(53)
                        Dim dt() As String = Split(StrBuff, ",")
                        If Not dt(10) = "" Then
                            Dim bl() As String = Split(dt(10), "<>")
                            For i As Integer = 0 To bl.Length - 1
                                Dim bl2() As String = Split(bl(i), "#")
                                If bl2(0).Contains("J") Then
                                    Dim IdChars() As Char = bl2(0).ToCharArray()
                                    Dim UsedIdNumber As Integer = New String(Array.FindAll(Of Char)(IdChars, Function(ch) ch Like "[0-9]"))
                                    If ID2 = UsedIdNumber Then
                                        ID2 = ID2 + 1
                                        GoTo Loop1
                                    End If
                                End If
                            Next
                        End If
                    Loop
                Catch EX As Exception
                    MsgBox(EX.Message)
                    Exit Sub
                Finally
                    FileClose(53)
                End Try
            End If

            ' File6 is the file this handler appends to, and its field 5 is where the blend built
            ' below is stored. Scanning it keeps the new number clear of codes already used inside
            ' earlier homemade recipes.
            If My.Computer.FileSystem.FileExists(File6) Then
                Try
                    FileOpen(54, File6, OpenMode.Input)
                    Do Until EOF(54)
                        StrBuff = LineInput(54)
                        Dim dt() As String = Split(StrBuff, ",")
                        If Not dt(5) = "" Then
                            Dim bl() As String = Split(dt(5), "<>")
                            For i As Integer = 0 To bl.Length - 1
                                Dim bl2() As String = Split(bl(i), "#")
                                If bl2(0).Contains("J") Then
                                    Dim IdChars() As Char = bl2(0).ToCharArray()
                                    Dim UsedIdNumber As Integer = New String(Array.FindAll(Of Char)(IdChars, Function(ch) ch Like "[0-9]"))
                                    If ID2 = UsedIdNumber Then
                                        ID2 = ID2 + 1
                                        GoTo Loop1
                                    End If
                                End If
                            Next
                        End If
                    Loop
                Catch EX As Exception
                    MsgBox(EX.Message)
                    Exit Sub
                Finally
                    FileClose(54)
                End Try
            End If

            ' This point is reached only once all three scans finish without a match, and it is
            ' still before File6 is opened for writing.
            If Len(ID2) = 5 Then
                MsgBox("登録の容量を超えました", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If

        Catch ex As Exception
            ' Catches anything the inner blocks do not handle, such as a CDbl failure on an
            ' amount, and stops before the blend is built.
            MsgBox(ex.Message)
            Exit Sub
        End Try


        Try
            ' Haigo is shared state rebuilt from scratch on each click. Each filled slot
            ' contributes code, name, amount and blend kind followed by five empty "#" fields,
            ' nine "#"-parts in all. Slot 1 is written without a leading "<>" and later slots with
            ' one.
            Haigo = ""
            If ComboBox1.Text <> "" Then
                Dim hnum() As String = Split(ComboBox1.Text, ",")
                If hnum(0).Contains("J") Then
                    ' For a homemade code the name in the combo text ends with JikaAddWord, the
                    ' same suffix the final selection appends, so that many characters are cut off
                    ' before the name is stored. A name shorter than the suffix makes Remove
                    ' throw, which lands in this block's Catch.
                    hnum(1) = hnum(1).Remove(hnum(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                ' Example: slot text "A1,Sugar", amount "30" and an empty kind produce
                ' "A1#Sugar#30######".
                Haigo &= hnum(0) & "#" & hnum(1) & "#" & TextBox5.Text & "#" & HaigoKind1.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox2.Text <> "" Then
                Dim hnum() As String = Split(ComboBox2.Text, ",")
                If hnum(0).Contains("J") Then
                    hnum(1) = hnum(1).Remove(hnum(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                ' Later slots prepend "<>". If slot 1 is empty the string therefore starts with
                ' "<>", which is stripped further down.
                Haigo &= "<>" & hnum(0) & "#" & hnum(1) & "#" & TextBox6.Text & "#" & HaigoKind2.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox3.Text <> "" Then
                Dim hnum() As String = Split(ComboBox3.Text, ",")
                If hnum(0).Contains("J") Then
                    hnum(1) = hnum(1).Remove(hnum(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & hnum(0) & "#" & hnum(1) & "#" & TextBox7.Text & "#" & HaigoKind3.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox4.Text <> "" Then
                Dim hnum() As String = Split(ComboBox4.Text, ",")
                If hnum(0).Contains("J") Then
                    hnum(1) = hnum(1).Remove(hnum(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & hnum(0) & "#" & hnum(1) & "#" & TextBox8.Text & "#" & HaigoKind4.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox5.Text <> "" Then
                Dim hnum() As String = Split(ComboBox5.Text, ",")
                If hnum(0).Contains("J") Then
                    hnum(1) = hnum(1).Remove(hnum(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & hnum(0) & "#" & hnum(1) & "#" & TextBox9.Text & "#" & HaigoKind5.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox6.Text <> "" Then
                Dim hnum() As String = Split(ComboBox6.Text, ",")
                If hnum(0).Contains("J") Then
                    hnum(1) = hnum(1).Remove(hnum(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & hnum(0) & "#" & hnum(1) & "#" & TextBox10.Text & "#" & HaigoKind6.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox7.Text <> "" Then
                Dim hnum() As String = Split(ComboBox7.Text, ",")
                If hnum(0).Contains("J") Then
                    hnum(1) = hnum(1).Remove(hnum(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & hnum(0) & "#" & hnum(1) & "#" & TextBox11.Text & "#" & HaigoKind7.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox8.Text <> "" Then
                Dim hnum() As String = Split(ComboBox8.Text, ",")
                If hnum(0).Contains("J") Then
                    hnum(1) = hnum(1).Remove(hnum(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & hnum(0) & "#" & hnum(1) & "#" & TextBox12.Text & "#" & HaigoKind8.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox9.Text <> "" Then
                Dim hnum() As String = Split(ComboBox9.Text, ",")
                If hnum(0).Contains("J") Then
                    hnum(1) = hnum(1).Remove(hnum(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & hnum(0) & "#" & hnum(1) & "#" & TextBox13.Text & "#" & HaigoKind9.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox10.Text <> "" Then
                Dim hnum() As String = Split(ComboBox10.Text, ",")
                If hnum(0).Contains("J") Then
                    hnum(1) = hnum(1).Remove(hnum(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & hnum(0) & "#" & hnum(1) & "#" & TextBox14.Text & "#" & HaigoKind10.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox11.Text <> "" Then
                Dim hnum() As String = Split(ComboBox11.Text, ",")
                If hnum(0).Contains("J") Then
                    hnum(1) = hnum(1).Remove(hnum(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & hnum(0) & "#" & hnum(1) & "#" & TextBox15.Text & "#" & HaigoKind11.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox12.Text <> "" Then
                Dim hnum() As String = Split(ComboBox12.Text, ",")
                If hnum(0).Contains("J") Then
                    hnum(1) = hnum(1).Remove(hnum(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & hnum(0) & "#" & hnum(1) & "#" & TextBox16.Text & "#" & HaigoKind12.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox13.Text <> "" Then
                Dim hnum() As String = Split(ComboBox13.Text, ",")
                If hnum(0).Contains("J") Then
                    hnum(1) = hnum(1).Remove(hnum(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & hnum(0) & "#" & hnum(1) & "#" & TextBox17.Text & "#" & HaigoKind13.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox14.Text <> "" Then
                Dim hnum() As String = Split(ComboBox14.Text, ",")
                If hnum(0).Contains("J") Then
                    hnum(1) = hnum(1).Remove(hnum(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & hnum(0) & "#" & hnum(1) & "#" & TextBox18.Text & "#" & HaigoKind14.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox15.Text <> "" Then
                Dim hnum() As String = Split(ComboBox15.Text, ",")
                If hnum(0).Contains("J") Then
                    hnum(1) = hnum(1).Remove(hnum(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & hnum(0) & "#" & hnum(1) & "#" & TextBox19.Text & "#" & HaigoKind15.Text & "#" & "#" & "#" & "#" & "#"
            End If

            ' Multi-line texts are flattened to "<br>" so each record stays on one line of File6.
            ' CRLF is replaced first, then any lone CR, then any lone LF, so a CRLF pair becomes
            ' one "<br>" rather than two.
            TextBox3.Text = Replace(TextBox3.Text, vbNewLine, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbNewLine, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbNewLine, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbNewLine, "<br>")

            TextBox3.Text = Replace(TextBox3.Text, vbCr, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbCr, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbCr, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbCr, "<br>")

            TextBox3.Text = Replace(TextBox3.Text, vbLf, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbLf, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbLf, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbLf, "<br>")

            ' Haigo is empty only when all fifteen combo boxes are empty, since every filled slot
            ' appends at least its separators. Exiting here leaves "<br>" in the four text boxes.
            If Haigo = "" Then
                MsgBox("配合(生地)の材料がひとつも入力されていません。" & vbNewLine & vbNewLine & "配合(生地)の材料は、ひとつ以上入力されていないと、製品の登録はできません。配合(フィリング等)は、ひとつも入力されていなくても製品を登録できます", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            End If

            If Haigo <> "" Then
                ' When slot 1 is empty, the first contributed entry still carries its "<>" prefix,
                ' and removing two characters turns "<>B2#..." into "B2#...". Every entry holds at
                ' least eight "#" characters, so Substring(0, 2) cannot run past the end.
                If Haigo.Substring(0, 2) = "<>" Then
                    Haigo = Haigo.Remove(0, 2)
                End If
            End If

            ' PERORG records whether amounts are percentages or grams and is written as field 12
            ' of the record.
            If RadioButton1.Checked = True Then
                PERORG = "%"
            Else
                PERORG = "g"
            End If

            If Haigo <> "" Then
                If TextBox20.Text = "" Then
                    TextBox20.Text = "100"
                End If
                ' JikaGenKeisan receives the finished blend and the finish ratio before the record
                ' is written, so any shared values it updates are current when the StShow* fields
                ' are appended. A failure in it is caught below and stops the registration before
                ' File6 is touched.
                JikaGenKeisan(Haigo, TextBox20.Text)
            End If

        Catch ex As Exception
            ' An exception while building the blend or in JikaGenKeisan ends the click here, and
            ' the four description boxes then still hold "<br>" in place of line breaks.
            MsgBox(ex.Message)
            Exit Sub
        End Try

        '登録データファイルに書き込む
        Try
            ' The stored code is "J" followed by ID2, for example "J13". This exact string is also
            ' the stem of the image file name and part of the list entry selected at the end.
            Write_ID2 = "J"
            Write_ID2 &= ID2
            Dim ImgW As String = ""
            Dim ImgH As String = ""
            Dim ImgExt As String = ""
            ' Image metadata comes from one of two groups of boxes: TextBox22 to TextBox24 when
            ' the TextBox25 path is set, otherwise TextBox51 to TextBox53 when TextBox54 is set.
            ' With neither, the three image fields are written empty.
            If TextBox25.Text <> "" Then
                ImgW = TextBox22.Text
                ImgH = TextBox23.Text
                ImgExt = TextBox24.Text
            ElseIf TextBox54.Text <> "" Then
                ImgW = TextBox51.Text
                ImgH = TextBox52.Text
                ImgExt = TextBox53.Text
            End If

            ' Append mode keeps existing records, and the new one becomes the last line, which is
            ' the line the ID seeding reads on the next registration.
            FileOpen(2, File6, OpenMode.Append)
            ' Field order: 0 code, 1 TextBox1 name, 2 to 4 TextBox2 to TextBox4, 5 blend, 6
            ' TextBox56, 7 to 9 image width, height and extension, 10 StShowGenka1, 11 "1000", 12
            ' PERORG, 13 category, 14 TextBox55. Fields 15 to 32 hold nine StShow values, each
            ' followed by "1000". Then come 33 finish ratio and 34 StShowDai2Genka1, followed by
            ' eight empty fields and a fixed trailing marker as field 43.
            PrintLine(2, Write_ID2 & "," & TextBox1.Text & "," & TextBox2.Text & "," & TextBox3.Text & "," & TextBox4.Text & "," & Haigo & "," & TextBox56.Text & "," & ImgW & "," & ImgH & "," & ImgExt & "," & StShowGenka1 & "," & "1000" & "," & PERORG & "," & ComboBox29.Text & "," & TextBox55.Text & "," & StShowCalory1 & "," & "1000" & "," & StShowFat1 & "," & "1000" & "," & StShowSeni1 & "," & "1000" & "," & StShowShio1 & "," & "1000" & "," & StShowTanpaku1 & "," & "1000" & "," & StShowTansui1 & "," & "1000" & "," & StShowYobi11 & "," & "1000" & "," & StShowYobi21 & "," & "1000" & "," & StShowYobi31 & "," & "1000" & "," & TextBox20.Text & "," & StShowDai2Genka1 & "," & "," & "," & "," & "," & "," & "," & "," & "," & "削除厳禁")
            ' Restores line breaks in the boxes for display; lone CR or LF characters typed
            ' earlier come back as CRLF.
            TextBox3.Text = Replace(TextBox3.Text, "<br>", vbNewLine)
            TextBox4.Text = Replace(TextBox4.Text, "<br>", vbNewLine)
            TextBox55.Text = Replace(TextBox55.Text, "<br>", vbNewLine)
            TextBox56.Text = Replace(TextBox56.Text, "<br>", vbNewLine)
            ' The image is copied to Dir\IngImage\ plus the code and extension. A file already at
            ' that name is sent to the Recycle Bin first, because CopyFile without the overwrite
            ' flag throws when the target exists.
            If TextBox25.Text <> "" Then
                If My.Computer.FileSystem.FileExists(Dir + "\IngImage\" & Write_ID2 & TextBox24.Text) Then
                    My.Computer.FileSystem.DeleteFile(Dir + "\IngImage\" & Write_ID2 & TextBox24.Text, FileIO.UIOption.OnlyErrorDialogs,
                                FileIO.RecycleOption.SendToRecycleBin,
                                FileIO.UICancelOption.DoNothing)
                End If
                My.Computer.FileSystem.CopyFile(TextBox25.Text, Dir + "\IngImage\" & Write_ID2 & TextBox24.Text)
            ElseIf TextBox54.Text <> "" Then
                If My.Computer.FileSystem.FileExists(Dir + "\IngImage\" & Write_ID2 & TextBox53.Text) Then
                    My.Computer.FileSystem.DeleteFile(Dir + "\IngImage\" & Write_ID2 & TextBox53.Text, FileIO.UIOption.OnlyErrorDialogs,
                                FileIO.RecycleOption.SendToRecycleBin,
                                FileIO.UICancelOption.DoNothing)
                End If
                ' In this branch the source path is checked before copying. The TextBox25 branch
                ' copies without that check, so a missing source there raises an exception.
                If My.Computer.FileSystem.FileExists(TextBox54.Text) Then
                    My.Computer.FileSystem.CopyFile(TextBox54.Text, Dir + "\IngImage\" & Write_ID2 & TextBox53.Text)
                End If
            End If
            MsgBox("登録しました。", MsgBoxStyle.Information, "お知らせ")

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            ' Finally closes file 2 on every path, so the appended line is kept even when the
            ' later image copy throws and the success message is skipped.
            FileClose(2)
        End Try
        Try
            ' SelectThing rebuilds the list text in the same "ID,name" form plus the homemade suffix, so
            ' the reloaded list can select the new entry.
            Dim SelectThing As String = Write_ID2 & "," & TextBox1.Text & JikaAddWord
            ' The selection is set after Genzairyo_Load so it is matched against the list as that
            ' call leaves it.
            Genzairyo_Load()
            Form1.ListBox2.SelectedItem = SelectThing
            ' Form3 and Form7 are refreshed only when they are open. Errors in this last block are
            ' only reported, with no exit, because the record is already written.
            If Form3.Visible Then
                Form3.Shokika()
            End If
            If Form7.Visible Then
                Form7.Shokika()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
