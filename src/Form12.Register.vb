' Saves a homemade ingredient recipe from this form as one comma-separated line appended to File6,
' then refreshes the screens that list it. The click runs in a fixed order. First it checks
' nesting depth through JikaGenCheck for each selected J ingredient. Then it validates the fields
' and replaces reserved characters, and picks a free number in ID2 by scanning File6 and File2.
' Next it builds the recipe string Haigo and calls JikaGenKeisan, and only then writes the record.
' The stages share class and module fields such as JGC_atta, ID2, Haigo, PERORG and the Module1
' StShow values, so their order matters. Every stage before the write ends the click on failure,
' so a rejected click appends nothing.
Imports Microsoft.VisualBasic.FileIO

Partial Public Class Form12
    Inherits Form

    ''' <summary>
    ''' Row N of the recipe pairs ComboBoxN with amount box TextBox(N+4) and kind box HaigoKindN, so
    ''' row 1 is ComboBox1, TextBox5 and HaigoKind1, and row 15 is ComboBox15, TextBox19 and
    ''' HaigoKind15. TextBox20 holds the finished weight ratio. The handler is four Try stages in
    ''' sequence, and each failing check shows a message and returns before File6 is opened for
    ''' append.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' These flags are cleared once per click. Each JikaGenCheck call below is judged only by
        ' whether JGC_atta equals "yes" afterwards, and a "yes" ends the click at once, so no
        ' later row is judged against a value left by an earlier failing row.
        JGC_atta = ""
        JGC_nomore = ""

        ' Combo text has the form "ID,name", and only field 0 is tested. Split of an empty combo
        ' text returns one empty element, so index 0 always exists and Contains("J") is False,
        ' which skips unused rows. Only IDs containing J go through JikaGenCheck, with "NoData" as
        ' its second argument. The record written at the end of this handler also starts its own
        ' ID with J.
        Dim ChkBuff1() As String = Split(ComboBox1.Text, ",")
        If ChkBuff1(0).Contains("J") Then
            JikaGenCheck(ChkBuff1(0), "NoData")
            If JGC_atta = "yes" Then
                ' The message says homemade ingredients may be nested inside homemade ingredients
                ' to at most five levels, and that adding the named combo entry would make six or
                ' more. The full combo text is shown so the user can see which row caused it.
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" + vbCrLf & vbCrLf & "[" & ComboBox1.Text &
                       "]を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If

        ' The same depth check repeats for rows 2 through 15 in order. The first row that fails
        ' stops the click, so rows after it are not checked in that click.
        Dim ChkBuff2() As String = Split(ComboBox2.Text, ",")
        If ChkBuff2(0).Contains("J") Then
            JikaGenCheck(ChkBuff2(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" + vbCrLf & vbCrLf & "[" & ComboBox2.Text &
                       "] を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff3() As String = Split(ComboBox3.Text, ",")
        If ChkBuff3(0).Contains("J") Then
            JikaGenCheck(ChkBuff3(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" + vbCrLf & vbCrLf & "[" & ComboBox3.Text &
                       "] を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff4() As String = Split(ComboBox4.Text, ",")
        If ChkBuff4(0).Contains("J") Then
            JikaGenCheck(ChkBuff4(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" + vbCrLf & vbCrLf & "[" & ComboBox4.Text &
                       "]を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff5() As String = Split(ComboBox5.Text, ",")
        If ChkBuff5(0).Contains("J") Then
            JikaGenCheck(ChkBuff5(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" + vbCrLf & vbCrLf & "[" & ComboBox5.Text &
                       "]を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff6() As String = Split(ComboBox6.Text, ",")
        If ChkBuff6(0).Contains("J") Then
            JikaGenCheck(ChkBuff6(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" + vbCrLf & vbCrLf & "[" & ComboBox6.Text &
                       "]を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff7() As String = Split(ComboBox7.Text, ",")
        If ChkBuff7(0).Contains("J") Then
            JikaGenCheck(ChkBuff7(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" + vbCrLf & vbCrLf & "[" & ComboBox7.Text &
                       "] を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff8() As String = Split(ComboBox8.Text, ",")
        If ChkBuff8(0).Contains("J") Then
            JikaGenCheck(ChkBuff8(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" + vbCrLf & vbCrLf & "[" & ComboBox8.Text &
                       "] を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff9() As String = Split(ComboBox9.Text, ",")
        If ChkBuff9(0).Contains("J") Then
            JikaGenCheck(ChkBuff9(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" + vbCrLf & vbCrLf & "[" & ComboBox9.Text &
                       "]を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff10() As String = Split(ComboBox10.Text, ",")
        If ChkBuff10(0).Contains("J") Then
            JikaGenCheck(ChkBuff10(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" + vbCrLf & vbCrLf & "[" & ComboBox10.Text &
                       "]を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff11() As String = Split(ComboBox11.Text, ",")
        If ChkBuff11(0).Contains("J") Then
            JikaGenCheck(ChkBuff11(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" + vbCrLf & vbCrLf & "[" & ComboBox11.Text &
                       "] を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff12() As String = Split(ComboBox12.Text, ",")
        If ChkBuff12(0).Contains("J") Then
            JikaGenCheck(ChkBuff12(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" + vbCrLf & vbCrLf & "[" & ComboBox12.Text &
                       "] を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff13() As String = Split(ComboBox13.Text, ",")
        If ChkBuff13(0).Contains("J") Then
            JikaGenCheck(ChkBuff13(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" + vbCrLf & vbCrLf & "[" & ComboBox13.Text &
                       "] を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff14() As String = Split(ComboBox14.Text, ",")
        If ChkBuff14(0).Contains("J") Then
            JikaGenCheck(ChkBuff14(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" + vbCrLf & vbCrLf & "[" & ComboBox14.Text &
                       "] を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff15() As String = Split(ComboBox15.Text, ",")
        If ChkBuff15(0).Contains("J") Then
            JikaGenCheck(ChkBuff15(0), "NoData")
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含ませることができる階層は5階層までです。" + vbCrLf & vbCrLf & "[" & ComboBox15.Text &
                       "] を配合すると、この自家製原材料の配合に自家製原材料が含まれる階層が6階層以上となってしまいます。", MsgBoxStyle.OkOnly, "お知らせ(登録できません)")
                Exit Sub
            End If
        End If

        ' Validation stage. Any exception raised in this block, including a failed CDbl conversion
        ' further down, is caught at its end, shown with its message, and ends the click before
        ' any ID is chosen.
        Try

            ' The name and the category are the only required text fields. They become fields 1
            ' and 13 of the record line.
            If TextBox1.Text = "" Then
                MsgBox("自家製原材料の名前は必ず入力してください。", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            End If

            If ComboBox29.Text = "" Then
                MsgBox("自家製原材料の分類は必ず入力してください。", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            End If

            ' The record uses three separators: "," between record fields, "<>" between recipe
            ' entries and "#" between the parts of one entry. Each one is replaced by its
            ' full-width look-alike in the free-text boxes, so typed text cannot create extra
            ' fields or entries. For example, "a,b" becomes "a，b" and stays one field. The
            ' replacement is written back into the controls, so the user sees it even if a later
            ' check rejects the click.
            TextBox1.Text = Replace(TextBox1.Text, ",", "，")
            TextBox2.Text = Replace(TextBox2.Text, ",", "，")
            TextBox3.Text = Replace(TextBox3.Text, ",", "，")
            TextBox4.Text = Replace(TextBox4.Text, ",", "，")
            TextBox50.Text = Replace(TextBox50.Text, ",", "，")
            TextBox51.Text = Replace(TextBox51.Text, ",", "，")

            TextBox1.Text = Replace(TextBox1.Text, "<>", "＜＞")
            TextBox2.Text = Replace(TextBox2.Text, "<>", "＜＞")
            TextBox3.Text = Replace(TextBox3.Text, "<>", "＜＞")
            TextBox4.Text = Replace(TextBox4.Text, "<>", "＜＞")
            TextBox50.Text = Replace(TextBox50.Text, "<>", "＜＞")
            TextBox51.Text = Replace(TextBox51.Text, "<>", "＜＞")

            TextBox1.Text = Replace(TextBox1.Text, "#", "＃")
            TextBox2.Text = Replace(TextBox2.Text, "#", "＃")
            TextBox3.Text = Replace(TextBox3.Text, "#", "＃")
            TextBox4.Text = Replace(TextBox4.Text, "#", "＃")
            TextBox50.Text = Replace(TextBox50.Text, "#", "＃")
            TextBox51.Text = Replace(TextBox51.Text, "#", "＃")

            ' Each row's kind text becomes the fourth "#" part of that row's entry inside Haigo,
            ' so it gets the same three replacements as the free-text boxes.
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

            ' The fifteen amount boxes and the ratio box are joined into one string, so a single
            ' character loop can test all sixteen at once.
            Dim GramItiran As String = ""
            GramItiran += TextBox5.Text
            GramItiran += TextBox6.Text
            GramItiran += TextBox7.Text
            GramItiran += TextBox8.Text
            GramItiran += TextBox9.Text
            GramItiran += TextBox10.Text
            GramItiran += TextBox11.Text
            GramItiran += TextBox12.Text
            GramItiran += TextBox13.Text
            GramItiran += TextBox14.Text
            GramItiran += TextBox15.Text
            GramItiran += TextBox16.Text
            GramItiran += TextBox17.Text
            GramItiran += TextBox18.Text
            GramItiran += TextBox19.Text
            GramItiran += TextBox20.Text

            ' Half-width and full-width dots are both removed before the digit test, so decimals
            ' pass. For example, "12.5" and "3" join to "12.53", which becomes "1253", all digits.
            ' A minus sign, letter, space or comma fails the test, so negative or signed amounts
            ' are refused here with one shared message.
            GramItiran = Replace(GramItiran, ".", "")
            GramItiran = Replace(GramItiran, "．", "") '．．両方置き換えておく

            ' When every amount box and the ratio box are empty, the joined string is empty and
            ' the loop is skipped. The required-ratio check further down still catches the empty
            ' TextBox20.
            If GramItiran <> "" Then '数字のみを入力できるようにする
                For Each c As Char In GramItiran.ToCharArray
                    If Char.IsDigit(c) = False Then '0-9以外の場合
                        MessageBox.Show("配合量などには0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                        Exit Sub

                    End If
                Next
            End If

            ' Removing dots above lets text such as "1.2.3" pass as "123". IsNumeric on each box's
            ' own text refuses it. Each box is tested separately so the message can quote the
            ' offending value.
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

            ' The ratio is mandatory even though every other amount may be empty. It then has to
            ' lie in the closed range 1 to 100 as a Double: "0.5" fails the lower bound, while "1"
            ' and "100" both pass.
            If TextBox20.Text = "" Then
                MessageBox.Show("仕上り重量比は、必ず入力してください。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If CDbl(TextBox20.Text) > 100 Or CDbl(TextBox20.Text) < 1 Then
                MessageBox.Show("仕上り重量比は、1以上100以下の数字でなくてはなりません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' In VB And binds tighter than Or, so this reads as (ingredient set And amount empty)
            ' Or (ingredient empty And amount set). A row passes only when both are filled or both
            ' are empty. TextBox20 has no ingredient partner and is not part of these pair checks.
            If ComboBox1.Text <> "" And TextBox5.Text = "" Or ComboBox1.Text = "" And TextBox5.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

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

            '配合種別判定
            If ComboBox1.Text = "" And HaigoKind1.Text <> "" Then
                ' Only the ingredient combo is tested here, not the amount. After the pair checks
                ' above, an empty combo already implies an empty amount, so this refuses a kind
                ' typed on an otherwise empty row.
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

            ' Converting into the unused local A only tests convertibility. Text that CDbl cannot
            ' turn into a Double throws here, and the Catch at the end of this stage reports it
            ' and ends the click. TextBox20 is not in this list because it was already converted
            ' by the range check.
            If TextBox5.Text <> "" Then
                Dim A As Double = CDbl(TextBox5.Text) '配合表のなかでもっているgはいいが、123g12gを書き込ませないため
            End If

            If TextBox6.Text <> "" Then
                Dim A As Double = CDbl(TextBox6.Text) '配合表のなかでもっているgはいいが、123g12gを書き込ませないため
            End If

            If TextBox7.Text <> "" Then
                Dim A As Double = CDbl(TextBox7.Text) '配合表のなかでもっているgはいいが、123g12gを書き込ませないため
            End If

            If TextBox8.Text <> "" Then
                Dim A As Double = CDbl(TextBox8.Text) '配合表のなかでもっているgはいいが、123g12gを書き込ませないため
            End If

            If TextBox9.Text <> "" Then
                Dim A As Double = CDbl(TextBox9.Text) '配合表のなかでもっているgはいいが、123g12gを書き込ませないため
            End If

            If TextBox10.Text <> "" Then
                Dim A As Double = CDbl(TextBox10.Text) '配合表のなかでもっているgはいいが、123g12gを書き込ませないため
            End If

            If TextBox11.Text <> "" Then
                Dim A As Double = CDbl(TextBox11.Text) '配合表のなかでもっているgはいいが、123g12gを書き込ませないため
            End If

            If TextBox12.Text <> "" Then
                Dim A As Double = CDbl(TextBox12.Text) '配合表のなかでもっているgはいいが、123g12gを書き込ませないため
            End If

            If TextBox13.Text <> "" Then
                Dim A As Double = CDbl(TextBox13.Text) '配合表のなかでもっているgはいいが、123g12gを書き込ませないため
            End If

            If TextBox14.Text <> "" Then
                Dim A As Double = CDbl(TextBox14.Text) '配合表のなかでもっているgはいいが、123g12gを書き込ませないため
            End If

            If TextBox15.Text <> "" Then
                Dim A As Double = CDbl(TextBox15.Text) '配合表のなかでもっているgはいいが、123g12gを書き込ませないため
            End If

            If TextBox16.Text <> "" Then
                Dim A As Double = CDbl(TextBox16.Text) '配合表のなかでもっているgはいいが、123g12gを書き込ませないため
            End If

            If TextBox17.Text <> "" Then
                Dim A As Double = CDbl(TextBox17.Text) '配合表のなかでもっているgはいいが、123g12gを書き込ませないため
            End If

            If TextBox18.Text <> "" Then
                Dim A As Double = CDbl(TextBox18.Text) '配合表のなかでもっているgはいいが、123g12gを書き込ませないため
            End If

            If TextBox19.Text <> "" Then
                Dim A As Double = CDbl(TextBox19.Text) '配合表のなかでもっているgはいいが、123g12gを書き込ませないため
            End If

            ' Registration needs File to exist. Dir is created when missing, and it is used later
            ' as the parent of the IngImage folder for the image copy.
            If My.Computer.FileSystem.FileExists(File) = False Then
                MsgBox("原材料データファイルが未登録です", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            End If

            If My.Computer.FileSystem.DirectoryExists(Dir) = False Then
                My.Computer.FileSystem.CreateDirectory(Dir)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' ID stage. It chooses the number for the new record's ID and leaves it in ID2. Any
        ' exception shows its message and ends the click before Haigo is built.
        Try

            If My.Computer.FileSystem.FileExists(File6) = True Then
                Try
                    ' File number 1 is closed in the Finally on every path, including the Exit Sub
                    ' in the inner Catch.
                    FileOpen(1, File6, OpenMode.Input) 'レポートファイルオープン

                    If EOF(1) Then
                        ID2 = 1
                    Else
                        ' Every line overwrites ID2 with its own field-0 number plus one, so only
                        ' the last line decides the start value. Lines starting J5, J20 and J7 in
                        ' that order give ID2 = 8. A missing or empty File6 gives 1.
                        Do Until EOF(1)
                            StrBuff2 = LineInput(1)

                            Dim LineFields = Split(StrBuff2, ",")
                            Dim StrRes As String = LineFields(0)

                            Dim StrRes1 = StrRes.ToCharArray
                            ' The Like pattern keeps only characters in the range 0 to 9, so the J
                            ' prefix and any other letters are dropped. A field 0 with no digits
                            ' leaves an empty string, and CDbl of it throws into the inner Catch,
                            ' which shows the message and ends the click.
                            Dim StrRes2 = Array.FindAll(StrRes1, Function(ch) ch Like "[0-9]")
                            Dim ID1 As String = New String(StrRes2)

                            ID2 = CDbl(ID1) + 1

                        Loop
                    End If

                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    FileClose(1)
                End Try

            Else
                ID2 = 1
            End If

' BackStart is where the collision scan restarts. Whenever ID2 equals a J number used inside a
' recipe, ID2 goes up by one and all three scans start again from File2 field 5. The final value
' therefore appears in none of the scanned columns. For example, with ID2 = 13 and a File2 recipe
' containing "J13#...", ID2 becomes 14 and File2 is read again from its first line.
BackStart:
            '重複登録しない仕組み
            If My.Computer.FileSystem.FileExists(File2) = True Then
                Try
                    ' Leaving this Try through GoTo still runs its Finally, so file number 52 is
                    ' closed before BackStart opens it again.
                    FileOpen(52, File2, OpenMode.Input) 'レポートファイルオープン

                    Do Until EOF(52)
                        StrBuff = LineInput(52)

                        Dim LineFields = Split(StrBuff, ",")
                        ' Field 5 holds a recipe in the layout this handler builds below: entries
                        ' joined by "<>", each split by "#" with the ID as part 0. A line with
                        ' fewer than six comma fields makes LineFields(5) throw, and the Catch
                        ' shows the message and ends the click.
                        If LineFields(5) <> "" Then
                            Dim EntryList() = Split(LineFields(5), "<>")
                            Dim LastIndex = UBound(EntryList)
                            For i = 0 To LastIndex
                                Dim EntryParts() = Split(EntryList(i), "#")
                                If EntryParts(0).Contains("J") = True Then
                                    Dim UsedId As String = EntryParts(0)
                                    Dim UsedIdChars As Char() = UsedId.ToCharArray
                                    Dim UsedIdDigits = Array.FindAll(UsedIdChars, Function(ch) ch Like "[0-9]")
                                    ' Assigning the digit string to an Integer converts it, so
                                    ' "J013" and "J13" both give 13 and both collide with ID2 =
                                    ' 13. An ID part that contains J but no digits gives an empty
                                    ' string, and the conversion throws into the Catch.
                                    Dim UsedIdNumber As Integer = New String(UsedIdDigits)

                                    If CDbl(ID2) = UsedIdNumber Then
                                        ID2 = CDbl(ID2) + 1
                                        GoTo BackStart
                                    End If
                                End If
                            Next
                        End If
                    Loop

                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    FileClose(52)
                End Try

            End If

            If My.Computer.FileSystem.FileExists(File2) = True Then
                Try
                    FileOpen(53, File2, OpenMode.Input) 'レポートファイルオープン

                    Do Until EOF(53)
                        StrBuff = LineInput(53)

                        Dim LineFields = Split(StrBuff, ",")
                        ' This is the same scan over field 10 of File2, so every line of File2
                        ' needs at least eleven comma fields here. A match also jumps back to
                        ' BackStart, which repeats the field 5 scan as well.
                        If LineFields(10) <> "" Then
                            Dim EntryList() = Split(LineFields(10), "<>")
                            Dim LastIndex = UBound(EntryList)
                            For i = 0 To LastIndex
                                Dim EntryParts() = Split(EntryList(i), "#")
                                If EntryParts(0).Contains("J") = True Then
                                    Dim UsedId As String = EntryParts(0)
                                    Dim UsedIdChars As Char() = UsedId.ToCharArray
                                    Dim UsedIdDigits = Array.FindAll(UsedIdChars, Function(ch) ch Like "[0-9]")
                                    Dim UsedIdNumber As Integer = New String(UsedIdDigits)

                                    If CDbl(ID2) = UsedIdNumber Then
                                        ID2 = CDbl(ID2) + 1
                                        GoTo BackStart
                                    End If
                                End If
                            Next
                        End If
                    Loop

                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    FileClose(53)
                End Try

            End If

            ' This scans field 5 of File6, the column this handler fills with Haigo. ID2 therefore
            ' also avoids numbers already referenced inside existing homemade recipes, not only
            ' the one taken from the last line's field 0.
            If My.Computer.FileSystem.FileExists(File6) = True Then
                Try
                    FileOpen(54, File6, OpenMode.Input) 'レポートファイルオープン

                    Do Until EOF(54)

                        StrBuff = LineInput(54)
                        Dim LineFields = Split(StrBuff, ",")
                        If LineFields(5) <> "" Then
                            Dim EntryList() = Split(LineFields(5), "<>")
                            Dim LastIndex = UBound(EntryList)
                            For i = 0 To LastIndex
                                Dim EntryParts() = Split(EntryList(i), "#")
                                If EntryParts(0).Contains("J") = True Then
                                    Dim UsedId As String = EntryParts(0)
                                    Dim UsedIdChars As Char() = UsedId.ToCharArray
                                    Dim UsedIdDigits = Array.FindAll(UsedIdChars, Function(ch) ch Like "[0-9]")
                                    Dim UsedIdNumber As Integer = New String(UsedIdDigits)

                                    If CDbl(ID2) = UsedIdNumber Then
                                        ID2 = CDbl(ID2) + 1
                                        GoTo BackStart
                                    End If
                                End If
                            Next
                        End If
                    Loop

                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    FileClose(54)
                End Try

            End If


            ' This test comes after the collision scans, so the capacity limit applies to the
            ' final ID2 and not to the value read from File6's last line.
            If Len(ID2) = 5 Then
                MsgBox("登録の容量を超えました", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Try

            ' Haigo is not a local variable, so it is cleared here to keep entries from an earlier
            ' click from carrying into this record.
            Haigo = ""

            If ComboBox1.Text <> "" Then

                ' A J combo entry shows its name with JikaAddWord appended, the same form built
                ' for ListText at the end of this handler, so that suffix is removed from the name
                ' before it is stored. Combo text without a comma has no index 1, and the
                ' reference throws into this stage's Catch.
                Dim OrgBuff1() As String = Split(ComboBox1.Text, ",")
                If OrgBuff1(0).Contains("J") Then
                    OrgBuff1(1) = OrgBuff1(1).Remove(OrgBuff1(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                ' An entry is ID#name#amount#kind followed by four empty parts, and every part is
                ' closed by "#". Splitting it on "#" therefore gives nine parts, the last one
                ' empty. For example, ID "A1", name "flour", amount "250" and an empty kind give
                ' "A1#flour#250######".
                Haigo += OrgBuff1(0) & "#" _
                & OrgBuff1(1) & "#" _
                & TextBox5.Text & "#" _
                & HaigoKind1.Text & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#"
                'わざわざ,を#に
            End If

            If ComboBox2.Text <> "" Then

                Dim OrgBuff2() As String = Split(ComboBox2.Text, ",")
                If OrgBuff2(0).Contains("J") Then
                    OrgBuff2(1) = OrgBuff2(1).Remove(OrgBuff2(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                ' From row 2 on, each entry starts with "<>". Only the first filled row can leave
                ' a leading "<>", when row 1 is empty, and that one marker is removed after all
                ' rows are added.
                Haigo += "<>" _
                & OrgBuff2(0) & "#" _
                & OrgBuff2(1) & "#" _
                & TextBox6.Text & "#" _
                & HaigoKind2.Text & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#"

            End If

            If ComboBox3.Text <> "" Then

                Dim OrgBuff3() As String = Split(ComboBox3.Text, ",")
                If OrgBuff3(0).Contains("J") Then
                    OrgBuff3(1) = OrgBuff3(1).Remove(OrgBuff3(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                Haigo += "<>" _
                & OrgBuff3(0) & "#" _
                & OrgBuff3(1) & "#" _
                & TextBox7.Text & "#" _
                & HaigoKind3.Text & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#"

            End If

            If ComboBox4.Text <> "" Then

                Dim OrgBuff4() As String = Split(ComboBox4.Text, ",")
                If OrgBuff4(0).Contains("J") Then
                    OrgBuff4(1) = OrgBuff4(1).Remove(OrgBuff4(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                Haigo += "<>" _
                & OrgBuff4(0) & "#" _
                & OrgBuff4(1) & "#" _
                & TextBox8.Text & "#" _
                & HaigoKind4.Text & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#"

            End If

            If ComboBox5.Text <> "" Then

                Dim OrgBuff5() As String = Split(ComboBox5.Text, ",")
                If OrgBuff5(0).Contains("J") Then
                    OrgBuff5(1) = OrgBuff5(1).Remove(OrgBuff5(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                Haigo += "<>" _
                & OrgBuff5(0) & "#" _
                & OrgBuff5(1) & "#" _
                & TextBox9.Text & "#" _
                & HaigoKind5.Text & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#"

            End If

            If ComboBox6.Text <> "" Then

                Dim OrgBuff6() As String = Split(ComboBox6.Text, ",")
                If OrgBuff6(0).Contains("J") Then
                    OrgBuff6(1) = OrgBuff6(1).Remove(OrgBuff6(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                Haigo += "<>" _
                & OrgBuff6(0) & "#" _
                & OrgBuff6(1) & "#" _
                & TextBox10.Text & "#" _
                & HaigoKind6.Text & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#"

            End If

            If ComboBox7.Text <> "" Then

                Dim OrgBuff7() As String = Split(ComboBox7.Text, ",")
                If OrgBuff7(0).Contains("J") Then
                    OrgBuff7(1) = OrgBuff7(1).Remove(OrgBuff7(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                Haigo += "<>" _
                & OrgBuff7(0) & "#" _
                & OrgBuff7(1) & "#" _
                & TextBox11.Text & "#" _
                & HaigoKind7.Text & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#"

            End If

            If ComboBox8.Text <> "" Then

                Dim OrgBuff8() As String = Split(ComboBox8.Text, ",")
                If OrgBuff8(0).Contains("J") Then
                    OrgBuff8(1) = OrgBuff8(1).Remove(OrgBuff8(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                Haigo += "<>" _
                & OrgBuff8(0) & "#" _
                & OrgBuff8(1) & "#" _
                & TextBox12.Text & "#" _
                & HaigoKind8.Text & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#"

            End If

            If ComboBox9.Text <> "" Then

                Dim OrgBuff9() As String = Split(ComboBox9.Text, ",")
                If OrgBuff9(0).Contains("J") Then
                    OrgBuff9(1) = OrgBuff9(1).Remove(OrgBuff9(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                Haigo += "<>" _
                & OrgBuff9(0) & "#" _
                & OrgBuff9(1) & "#" _
                & TextBox13.Text & "#" _
                & HaigoKind9.Text & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#"

            End If

            If ComboBox10.Text <> "" Then

                Dim OrgBuff10() As String = Split(ComboBox10.Text, ",")
                If OrgBuff10(0).Contains("J") Then
                    OrgBuff10(1) = OrgBuff10(1).Remove(OrgBuff10(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                Haigo += "<>" _
                & OrgBuff10(0) & "#" _
                & OrgBuff10(1) & "#" _
                & TextBox14.Text & "#" _
                & HaigoKind10.Text & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#"

            End If

            If ComboBox11.Text <> "" Then

                Dim OrgBuff11() As String = Split(ComboBox11.Text, ",")
                If OrgBuff11(0).Contains("J") Then
                    OrgBuff11(1) = OrgBuff11(1).Remove(OrgBuff11(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                Haigo += "<>" _
                & OrgBuff11(0) & "#" _
                & OrgBuff11(1) & "#" _
                & TextBox15.Text & "#" _
                & HaigoKind11.Text & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#"

            End If

            If ComboBox12.Text <> "" Then

                Dim OrgBuff12() As String = Split(ComboBox12.Text, ",")
                If OrgBuff12(0).Contains("J") Then
                    OrgBuff12(1) = OrgBuff12(1).Remove(OrgBuff12(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                Haigo += "<>" _
                & OrgBuff12(0) & "#" _
                & OrgBuff12(1) & "#" _
                & TextBox16.Text & "#" _
                & HaigoKind12.Text & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#"

            End If

            If ComboBox13.Text <> "" Then

                Dim OrgBuff13() As String = Split(ComboBox13.Text, ",")
                If OrgBuff13(0).Contains("J") Then
                    OrgBuff13(1) = OrgBuff13(1).Remove(OrgBuff13(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                Haigo += "<>" _
                & OrgBuff13(0) & "#" _
                & OrgBuff13(1) & "#" _
                & TextBox17.Text & "#" _
                & HaigoKind13.Text & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#"

            End If

            If ComboBox14.Text <> "" Then

                Dim OrgBuff14() As String = Split(ComboBox14.Text, ",")
                If OrgBuff14(0).Contains("J") Then
                    OrgBuff14(1) = OrgBuff14(1).Remove(OrgBuff14(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                Haigo += "<>" _
                & OrgBuff14(0) & "#" _
                & OrgBuff14(1) & "#" _
                & TextBox18.Text & "#" _
                & HaigoKind14.Text & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#"

            End If

            If ComboBox15.Text <> "" Then

                Dim OrgBuff15() As String = Split(ComboBox15.Text, ",")
                If OrgBuff15(0).Contains("J") Then
                    OrgBuff15(1) = OrgBuff15(1).Remove(OrgBuff15(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                Haigo += "<>" _
                & OrgBuff15(0) & "#" _
                & OrgBuff15(1) & "#" _
                & TextBox19.Text & "#" _
                & HaigoKind15.Text & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#" _
                & "" & "#"

            End If

            ' The record is one line that LineInput reads back whole, so line breaks in the four
            ' multi-line boxes become "<br>". CRLF is replaced first. Doing vbCr first would turn
            ' "a", CRLF, "b" into "a<br><br>b" instead of "a<br>b". Lone CR and LF are replaced
            ' afterwards.
            TextBox3.Text = Replace(TextBox3.Text, vbCrLf, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbCrLf, "<br>")
            TextBox50.Text = Replace(TextBox50.Text, vbCrLf, "<br>")
            TextBox51.Text = Replace(TextBox51.Text, vbCrLf, "<br>")

            TextBox3.Text = Replace(TextBox3.Text, vbCr, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbCr, "<br>")
            TextBox50.Text = Replace(TextBox50.Text, vbCr, "<br>")
            TextBox51.Text = Replace(TextBox51.Text, vbCr, "<br>")

            TextBox3.Text = Replace(TextBox3.Text, vbLf, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbLf, "<br>")
            TextBox50.Text = Replace(TextBox50.Text, vbLf, "<br>")
            TextBox51.Text = Replace(TextBox51.Text, vbLf, "<br>")

            ' At least one ingredient row is required. Every filled row adds text to Haigo, so an
            ' empty Haigo means all fifteen combos were empty.
            If Haigo = "" Then
                MsgBox("配合(生地)の材料がひとつも入力されていません。" & vbCrLf _
                        & vbCrLf & "配合(生地)の材料は、ひとつ以上入力されていないと、製品の登録はできません。",
                        MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            End If

            If Haigo <> "" Then
                ' Rows 2 and 3 filled with row 1 empty give "<>B#...<>C#...", and this leaves
                ' "B#...<>C#...". Substring(0, 2) cannot run past the end because every entry
                ' holds at least eight "#" characters.
                If Haigo.Substring(0, 2) = "<>" Then
                    Haigo = Haigo.Remove(0, 2)
                End If
            End If

            ' PERORG records whether the amounts are percentages (RadioButton1) or grams. It is
            ' written as field 12 of the record.
            If RadioButton1.Checked = True Then
                PERORG = "%"
            Else
                PERORG = "g"
            End If


            If Haigo <> "" Then
                If TextBox20.Text = "" Then
                    TextBox20.Text = "100"
                End If
                ' JikaGenKeisan receives the finished recipe string and the ratio text. This call
                ' comes before the record line is assembled, and that line reads the Module1
                ' StShow values.
                JikaGenKeisan(Haigo, TextBox20.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Dim NewID As String

        Try

            ' NewID is J followed by the text of ID2, the same J-prefixed shape that the scans
            ' above reduce to digits.
            NewID = "J"

            NewID += ID2 '初期値、ID番号;見数字

            ' Append mode leaves existing lines untouched and adds the new one after the last
            ' line. That last line is the one the next click reads to choose its starting number.
            FileOpen(2, File6, OpenMode.Append)

            Dim RecordLine As String
            ' Field layout: 0 ID, 1 name, 2 to 4 TextBox2 to TextBox4, 5 Haigo, 6 TextBox51, 7 to
            ' 9 TextBox22 to TextBox24, 10 StShowGenka1, 11 1000, 12 PERORG, 13 category, 14
            ' TextBox50, then nine pairs of a Module1 StShow value and 1000 in fields 15 to 32, 33
            ' the ratio, 34 StShowDai2Genka1, 35 to 42 empty, 43 a fixed text. Code that reads
            ' fields by position depends on this order, including the scans above that read field
            ' 5.
            RecordLine = NewID & "," & TextBox1.Text & "," & TextBox2.Text & "," & TextBox3.Text & "," & TextBox4.Text _
                & "," & Haigo & "," & TextBox51.Text _
                & "," & TextBox22.Text & "," & TextBox23.Text & "," & TextBox24.Text & "," & Module1.StShowGenka1 _
                & "," & 1000 _
                & "," & PERORG & "," & ComboBox29.Text _
                & "," & TextBox50.Text & "," & Module1.StShowCalory1 _
                & "," & 1000 _
                & "," & Module1.StShowFat1 _
                & "," & 1000 _
                & "," & Module1.StShowSeni1 _
                & "," & 1000 _
                & "," & Module1.StShowShio1 _
                & "," & 1000 _
                & "," & Module1.StShowTanpaku1 _
                & "," & 1000 _
                & "," & Module1.StShowTansui1 _
                & "," & 1000 _
                & "," & Module1.StShowYobi11 _
                & "," & 1000 _
                & "," & Module1.StShowYobi21 _
                & "," & 1000 _
                & "," & Module1.StShowYobi31 _
                & "," & 1000 _
                & "," & TextBox20.Text _
                & "," & Module1.StShowDai2Genka1 _
                & "," & "," & "," _
                & "," & "," & "," & "," & "," & "," & "削除厳禁"

            ' PrintLine ends the text with a newline, so each registration adds exactly one line.
            ' Because every line break in the text boxes was replaced earlier, LineInput reads the
            ' record back as one line.
            PrintLine(2, RecordLine)

            ' The "<br>" markers are turned back into CRLF so the boxes show the text as typed. If
            ' the write throws before this point, the Catch exits and the boxes keep the "<br>"
            ' form.
            TextBox3.Text = Replace(TextBox3.Text, "<br>", vbCrLf)
            TextBox4.Text = Replace(TextBox4.Text, "<br>", vbCrLf)
            TextBox50.Text = Replace(TextBox50.Text, "<br>", vbCrLf)
            TextBox51.Text = Replace(TextBox51.Text, "<br>", vbCrLf)

            If TextBox21.Text <> "" Then '画像登録があるなら
                ' The image is stored under the new ID followed by TextBox24's text, the same
                ' value written in field 9. An existing file of that name is sent to the recycle
                ' bin first, because CopyFile without the overwrite flag throws when the target
                ' exists.
                ' The record line is already written at this point, so a failed copy shows its
                ' message but the record stays and the list is still refreshed below.
                Try
                    If My.Computer.FileSystem.FileExists(Dir & "\IngImage\" & NewID & TextBox24.Text) Then '同じファイルが存在するなら一度消してから
                        My.Computer.FileSystem.DeleteFile(Dir & "\IngImage\" & NewID & TextBox24.Text, UIOption.OnlyErrorDialogs, RecycleOption.SendToRecycleBin, UICancelOption.DoNothing)
                    End If
                    My.Computer.FileSystem.CopyFile(TextBox21.Text, Dir & "\IngImage\" & NewID & TextBox24.Text)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If

            MsgBox("登録しました。", MsgBoxStyle.Information, "お知らせ")

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub

        Finally
            ' The Finally closes file number 2 on every path, including the Exit Sub in the Catch
            ' above, so the next registration can open File6 again.
            FileClose(2)
        End Try

        Try
            Dim ListText As String
            ' This stage runs only after a successful write, because the write stage's Catch
            ' exits. ListText rebuilds the list form "ID,name" plus JikaAddWord, the same form
            ' whose suffix is removed when a recipe is built, so the new entry can be matched by
            ' exact text after Genzairyo_Load runs.
            ListText = NewID & "," & TextBox1.Text & Module1.JikaAddWord
            Genzairyo_Load()
            Form1.ListBox2.SelectedItem = ListText

            '登録ファイルも更新
            If Form3.Visible = True Then
                ' Form3 and Form7 are refreshed through Shokika only when visible. An error in
                ' this last stage is shown, but the record line has already been written to File6.
                Form3.Shokika()
            End If
            '生地メニュー。
            If Form7.Visible = True Then
                Form7.Shokika()
            End If


        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub

End Class
