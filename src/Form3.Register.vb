Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the whole form, then builds the dough, filling and packaging lists and appends one
    ''' product line to File2 under the next ID. It then copies the chosen image and reselects the
    ''' new product on Form1. Each stage runs in its own Try. A failure shows the exception message
    ''' and returns, so no later stage runs after an earlier one fails. In particular, the list
    ''' refresh runs only after a successful write.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Nothing in this first Try opens a file. It only reads the form and rewrites some of its
        ' boxes. Each check ends the handler with Exit Sub at its first failure, so the checks run
        ' in the order written and each click reports only the first problem found. A maintainer
        ' adding a check should place it by which message should win when several inputs are
        ' wrong.
        Try

            ' Label11 shows "(税抜き)" when Config1 is "税抜き" or empty. Every other value
            ' shows "(税込み)".
            If Config1 = "税抜き" Or Config1 = "" Then
                ' Label11 is set on every click, before any check runs. It therefore follows the
                ' current Config1 even when the save is refused further on.
                Label11.Text = "(税抜き)"
            Else
                Label11.Text = "(税込み)"
            End If

            ' The name and category are required. Missing either one stops the save before any
            ' text is converted.
            If TextBox1.Text = "" Then
                ' Only the exact empty string is refused here. A name made only of spaces is not
                ' empty, so it passes and is written as typed.
                MsgBox("製品の名前は必ず入力してください。", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub

            End If

            ' The test reads ComboBox29.Text, so a category typed into the box counts the same as
            ' one picked from its list. Like the name, it is written to the record as a column of
            ' its own.
            If ComboBox29.Text = "" Then
                MsgBox("製品の分類は必ず入力してください。", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub

            End If


            ' By the same precedence, a price without a tax rate, or a rate without a price, is
            ' refused. Both empty is allowed.
            If TextBox25.Text <> "" And ComboBox30.Text = "" Or TextBox25.Text = "" And ComboBox30.Text <> "" Then
                ' With price "500" and no rate, or rate "8%" and no price, the save stops here.
                ' With both empty, the record later gets empty price, converted-price and rate
                ' columns, because neither branch of the tax code sets a value.
                MsgBox("販売価格と税率はペアで入力してください。", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            End If


            ' The record is split on ",", list entries on "<>", and entry fields on "#". These
            ' characters are therefore replaced with full-width forms in every free-text box
            ' before anything is assembled. The boxes are rewritten in place, so the user sees the
            ' converted text even when a later check stops the save.
            TextBox1.Text = Replace(TextBox1.Text, ",", "，")
            ' These replacements run before every numeric and pairing check, so they also run on a
            ' click that a later check refuses. A second click finds nothing left to replace,
            ' because the full-width forms are never matched again.
            TextBox2.Text = Replace(TextBox2.Text, ",", "，")
            TextBox3.Text = Replace(TextBox3.Text, ",", "，")
            TextBox4.Text = Replace(TextBox4.Text, ",", "，")

            ' TextBox50 and TextBox51 are written as the fifteenth and sixteenth columns of the
            ' record, so they need the same protection as the name in the second column.
            TextBox50.Text = Replace(TextBox50.Text, ",", "，")
            TextBox51.Text = Replace(TextBox51.Text, ",", "，")

            ' TextBox53 to TextBox59 are the seven slots of the text block, which is written as
            ' the twentieth column and uses "<>" between its slots.
            TextBox53.Text = Replace(TextBox53.Text, ",", "，")
            TextBox54.Text = Replace(TextBox54.Text, ",", "，")
            TextBox55.Text = Replace(TextBox55.Text, ",", "，")
            TextBox56.Text = Replace(TextBox56.Text, ",", "，")
            TextBox57.Text = Replace(TextBox57.Text, ",", "，")
            TextBox58.Text = Replace(TextBox58.Text, ",", "，")
            TextBox59.Text = Replace(TextBox59.Text, ",", "，")


            ' Only the two-character pair is matched. A lone "<" or ">" stays as typed, and "<<>>"
            ' becomes "<＜＞>", because the one pair found is the middle two characters.
            TextBox1.Text = Replace(TextBox1.Text, "<>", "＜＞")
            TextBox2.Text = Replace(TextBox2.Text, "<>", "＜＞")
            TextBox3.Text = Replace(TextBox3.Text, "<>", "＜＞")
            TextBox4.Text = Replace(TextBox4.Text, "<>", "＜＞")

            TextBox50.Text = Replace(TextBox50.Text, "<>", "＜＞")
            TextBox51.Text = Replace(TextBox51.Text, "<>", "＜＞")

            TextBox53.Text = Replace(TextBox53.Text, "<>", "＜＞")
            TextBox54.Text = Replace(TextBox54.Text, "<>", "＜＞")
            TextBox55.Text = Replace(TextBox55.Text, "<>", "＜＞")
            TextBox56.Text = Replace(TextBox56.Text, "<>", "＜＞")
            TextBox57.Text = Replace(TextBox57.Text, "<>", "＜＞")
            TextBox58.Text = Replace(TextBox58.Text, "<>", "＜＞")
            TextBox59.Text = Replace(TextBox59.Text, "<>", "＜＞")

            ' Each of the three passes produces only full-width characters, and none of the other
            ' passes looks for those, so the passes give the same result in any order.
            TextBox1.Text = Replace(TextBox1.Text, "#", "＃")
            TextBox2.Text = Replace(TextBox2.Text, "#", "＃")
            TextBox3.Text = Replace(TextBox3.Text, "#", "＃")
            TextBox4.Text = Replace(TextBox4.Text, "#", "＃")

            TextBox50.Text = Replace(TextBox50.Text, "#", "＃")
            TextBox51.Text = Replace(TextBox51.Text, "#", "＃")

            TextBox53.Text = Replace(TextBox53.Text, "#", "＃")
            TextBox54.Text = Replace(TextBox54.Text, "#", "＃")
            TextBox55.Text = Replace(TextBox55.Text, "#", "＃")
            TextBox56.Text = Replace(TextBox56.Text, "#", "＃")
            TextBox57.Text = Replace(TextBox57.Text, "#", "＃")
            TextBox58.Text = Replace(TextBox58.Text, "#", "＃")
            TextBox59.Text = Replace(TextBox59.Text, "#", "＃")


            ' HaigoKind texts end up inside '#'-separated entries, so they get the same three
            ' conversions as the free-text boxes.
            HaigoKind1.Text = Replace(HaigoKind1.Text, ",", "，")
            ' There is one kind text for each of the twenty dough rows. Each is later written as
            ' the fourth field of that row's entry in the dough list, between the amount and the
            ' five empty fields.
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
            HaigoKind16.Text = Replace(HaigoKind16.Text, ",", "，")
            HaigoKind17.Text = Replace(HaigoKind17.Text, ",", "，")
            HaigoKind18.Text = Replace(HaigoKind18.Text, ",", "，")
            HaigoKind19.Text = Replace(HaigoKind19.Text, ",", "，")
            HaigoKind20.Text = Replace(HaigoKind20.Text, ",", "，")


            ' A kind text sits inside a "<>"-separated list. A "<>" left in it would read as an
            ' entry boundary and split that row's entry in two.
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
            HaigoKind16.Text = Replace(HaigoKind16.Text, "<>", "＜＞")
            HaigoKind17.Text = Replace(HaigoKind17.Text, "<>", "＜＞")
            HaigoKind18.Text = Replace(HaigoKind18.Text, "<>", "＜＞")
            HaigoKind19.Text = Replace(HaigoKind19.Text, "<>", "＜＞")
            HaigoKind20.Text = Replace(HaigoKind20.Text, "<>", "＜＞")


            ' Likewise, a "#" left in a kind text would add a tenth field to its entry and push
            ' the empty fields one place to the right.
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
            HaigoKind16.Text = Replace(HaigoKind16.Text, "#", "＃")
            HaigoKind17.Text = Replace(HaigoKind17.Text, "#", "＃")
            HaigoKind18.Text = Replace(HaigoKind18.Text, "#", "＃")
            HaigoKind19.Text = Replace(HaigoKind19.Text, "#", "＃")
            HaigoKind20.Text = Replace(HaigoKind20.Text, "#", "＃")

            ' All numeric boxes are joined and stripped of half- and full-width periods, leaving
            ' digits as the only allowed characters. A minus sign, exponent, comma or space
            ' anywhere rejects the save, which keeps negative values out of every numeric field at
            ' once. Empty boxes add nothing and pass.
            Dim NumericInputs As String = ""
            ' The boxes joined here are the twenty dough amounts, TextBox20, TextBox52, the price
            ' in TextBox25, the twelve filling pairs TextBox26 to TextBox49 and the five packaging
            ' counts TextBox60 to TextBox64. Box boundaries are lost in the joined text. That does
            ' no harm, because the scan judges each character on its own.
            NumericInputs &= TextBox5.Text
            NumericInputs &= TextBox6.Text
            NumericInputs &= TextBox7.Text
            NumericInputs &= TextBox8.Text
            NumericInputs &= TextBox9.Text
            NumericInputs &= TextBox10.Text
            NumericInputs &= TextBox11.Text
            NumericInputs &= TextBox12.Text
            NumericInputs &= TextBox13.Text
            NumericInputs &= TextBox14.Text
            NumericInputs &= TextBox15.Text
            NumericInputs &= TextBox16.Text
            NumericInputs &= TextBox17.Text
            NumericInputs &= TextBox18.Text
            NumericInputs &= TextBox19.Text
            NumericInputs &= TextBox19_1.Text
            NumericInputs &= TextBox19_2.Text
            NumericInputs &= TextBox19_3.Text
            NumericInputs &= TextBox19_4.Text
            NumericInputs &= TextBox19_5.Text
            NumericInputs &= TextBox20.Text
            NumericInputs &= TextBox52.Text
            NumericInputs &= TextBox25.Text
            NumericInputs &= TextBox26.Text
            NumericInputs &= TextBox27.Text
            NumericInputs &= TextBox28.Text
            NumericInputs &= TextBox29.Text
            NumericInputs &= TextBox30.Text
            NumericInputs &= TextBox31.Text
            NumericInputs &= TextBox32.Text
            NumericInputs &= TextBox33.Text
            NumericInputs &= TextBox34.Text
            NumericInputs &= TextBox35.Text
            NumericInputs &= TextBox36.Text
            NumericInputs &= TextBox37.Text
            NumericInputs &= TextBox38.Text
            NumericInputs &= TextBox39.Text
            NumericInputs &= TextBox40.Text
            NumericInputs &= TextBox41.Text
            NumericInputs &= TextBox42.Text
            NumericInputs &= TextBox43.Text
            NumericInputs &= TextBox44.Text
            NumericInputs &= TextBox45.Text
            NumericInputs &= TextBox46.Text
            NumericInputs &= TextBox47.Text
            NumericInputs &= TextBox48.Text
            NumericInputs &= TextBox49.Text
            NumericInputs &= TextBox60.Text
            NumericInputs &= TextBox61.Text
            NumericInputs &= TextBox62.Text
            NumericInputs &= TextBox63.Text
            NumericInputs &= TextBox64.Text

            ' Periods are removed only from this joined copy, never from the boxes. So "12.5"
            ' reaches the scan as "125" and passes, while the box keeps its decimal point for the
            ' per-box IsNumeric checks below.
            NumericInputs = Replace(NumericInputs, ".", "")
            NumericInputs = Replace(NumericInputs, "．", "")

            ' If every box is empty, or holds only periods, nothing is left and the scan is
            ' skipped. The per-box checks that follow still run either way.
            If NumericInputs <> "" Then

                ' Example: boxes holding "12.5", "3" and "-2" join to "12.53-2" and strip to
                ' "1253-2". The scan then stops at "-", shows the message once, and leaves the
                ' handler.
                Dim TenKugHaigo As Char() = NumericInputs.ToCharArray
                For i = 0 To TenKugHaigo.Length - 1

                    ' Char.IsDigit accepts any Unicode decimal digit, so full-width digits such as
                    ' "３" pass this scan as well as half-width ones. Letters, signs, spaces and
                    ' commas do not.
                    If Char.IsDigit(TenKugHaigo(i)) = False Then
                        ' This scan cannot tell which box a character came from, so its message
                        ' states the rules for both groups of boxes at once. The separate checks
                        ' below enforce each box's own lower bound.
                        MessageBox.Show("配合量などには0以上の数字以外は入力できません。また、分割重量、販売価格、仕上り重量比などには0より大きい数字以外は入力できません", "お知らせ", MessageBoxButtons.OK)
                        Exit Sub
                    End If
                Next
            End If

            ' An empty box means the row is unused. The zero test compares the text exactly, so it
            ' matches "0" and "０". IsNumeric then rejects strings such as "1.2.3" that passed the
            ' digit scan above.
            If TextBox5.Text <> "" And (TextBox5.Text = "0" Or TextBox5.Text = "０" Or Not IsNumeric(TextBox5.Text)) Then
                ' And and Or here do not short-circuit, so IsNumeric also runs for an empty box.
                ' It just returns False there, and the leading empty test still makes the whole
                ' condition False. Example: "0" is refused, "5" passes, and an empty box is
                ' skipped as an unused row.
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox6.Text <> "" And (TextBox6.Text = "0" Or TextBox6.Text = "０" Or Not IsNumeric(TextBox6.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox7.Text <> "" And (TextBox7.Text = "0" Or TextBox7.Text = "０" Or Not IsNumeric(TextBox7.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox8.Text <> "" And (TextBox8.Text = "0" Or TextBox8.Text = "０" Or Not IsNumeric(TextBox8.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox9.Text <> "" And (TextBox9.Text = "0" Or TextBox9.Text = "０" Or Not IsNumeric(TextBox9.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox10.Text <> "" And (TextBox10.Text = "0" Or TextBox10.Text = "０" Or Not IsNumeric(TextBox10.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox11.Text <> "" And (TextBox11.Text = "0" Or TextBox11.Text = "０" Or Not IsNumeric(TextBox11.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox12.Text <> "" And (TextBox12.Text = "0" Or TextBox12.Text = "０" Or Not IsNumeric(TextBox12.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox13.Text <> "" And (TextBox13.Text = "0" Or TextBox13.Text = "０" Or Not IsNumeric(TextBox13.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox14.Text <> "" And (TextBox14.Text = "0" Or TextBox14.Text = "０" Or Not IsNumeric(TextBox14.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox15.Text <> "" And (TextBox15.Text = "0" Or TextBox15.Text = "０" Or Not IsNumeric(TextBox15.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox16.Text <> "" And (TextBox16.Text = "0" Or TextBox16.Text = "０" Or Not IsNumeric(TextBox16.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox17.Text <> "" And (TextBox17.Text = "0" Or TextBox17.Text = "０" Or Not IsNumeric(TextBox17.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox18.Text <> "" And (TextBox18.Text = "0" Or TextBox18.Text = "０" Or Not IsNumeric(TextBox18.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox19.Text <> "" And (TextBox19.Text = "0" Or TextBox19.Text = "０" Or Not IsNumeric(TextBox19.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The five extra dough amounts, TextBox19_1 to TextBox19_5, get the same rule as the
            ' first fifteen, with the same message.
            If TextBox19_1.Text <> "" And (TextBox19_1.Text = "0" Or TextBox19_1.Text = "０" Or Not IsNumeric(TextBox19_1.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox19_2.Text <> "" And (TextBox19_2.Text = "0" Or TextBox19_2.Text = "０" Or Not IsNumeric(TextBox19_2.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox19_3.Text <> "" And (TextBox19_3.Text = "0" Or TextBox19_3.Text = "０" Or Not IsNumeric(TextBox19_3.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox19_4.Text <> "" And (TextBox19_4.Text = "0" Or TextBox19_4.Text = "０" Or Not IsNumeric(TextBox19_4.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox19_5.Text <> "" And (TextBox19_5.Text = "0" Or TextBox19_5.Text = "０" Or Not IsNumeric(TextBox19_5.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            ' TextBox20, TextBox25 and TextBox52 only need to be numeric here. Their ranges are
            ' checked further down, once CDbl is known not to throw on them.
            If TextBox20.Text <> "" And Not IsNumeric(TextBox20.Text) Then
                ' The message quotes the offending text itself. A value such as "1.2.3", which the
                ' digit scan let through, is therefore shown back to the user ahead of the notice
                ' that it is not a number.
                MessageBox.Show(TextBox20.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox25.Text <> "" And Not IsNumeric(TextBox25.Text) Then
                MessageBox.Show(TextBox25.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox52.Text <> "" And Not IsNumeric(TextBox52.Text) Then
                MessageBox.Show(TextBox52.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If


            ' Filling boxes come in pairs. The first of each pair (TextBox26, 28 and so on) is
            ' refused at zero here. The second (TextBox27, 29 and so on) is only tested for being
            ' numeric here and is refused at zero further down.
            If TextBox26.Text <> "" And (TextBox26.Text = "0" Or TextBox26.Text = "０" Or Not IsNumeric(TextBox26.Text)) Then
                ' Example: TextBox26 holding "0" is refused at this point. TextBox27 holding "0"
                ' passes this stage and is stopped later by the zero test on its converted value.
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox27.Text <> "" And Not IsNumeric(TextBox27.Text) Then
                MessageBox.Show(TextBox27.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox28.Text <> "" And (TextBox28.Text = "0" Or TextBox28.Text = "０" Or Not IsNumeric(TextBox28.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox29.Text <> "" And Not IsNumeric(TextBox29.Text) Then
                MessageBox.Show(TextBox29.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox30.Text <> "" And (TextBox30.Text = "0" Or TextBox30.Text = "０" Or Not IsNumeric(TextBox30.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox31.Text <> "" And Not IsNumeric(TextBox31.Text) Then
                MessageBox.Show(TextBox31.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox32.Text <> "" And (TextBox32.Text = "0" Or TextBox32.Text = "０" Or Not IsNumeric(TextBox32.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox33.Text <> "" And Not IsNumeric(TextBox33.Text) Then
                MessageBox.Show(TextBox33.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox34.Text <> "" And (TextBox34.Text = "0" Or TextBox34.Text = "０" Or Not IsNumeric(TextBox34.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox35.Text <> "" And Not IsNumeric(TextBox35.Text) Then
                MessageBox.Show(TextBox35.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox36.Text <> "" And (TextBox36.Text = "0" Or TextBox36.Text = "０" Or Not IsNumeric(TextBox36.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox37.Text <> "" And Not IsNumeric(TextBox37.Text) Then
                MessageBox.Show(TextBox37.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox38.Text <> "" And (TextBox38.Text = "0" Or TextBox38.Text = "０" Or Not IsNumeric(TextBox38.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox39.Text <> "" And Not IsNumeric(TextBox39.Text) Then
                MessageBox.Show(TextBox39.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox40.Text <> "" And (TextBox40.Text = "0" Or TextBox40.Text = "０" Or Not IsNumeric(TextBox40.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox41.Text <> "" And Not IsNumeric(TextBox41.Text) Then
                MessageBox.Show(TextBox41.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox42.Text <> "" And (TextBox42.Text = "0" Or TextBox42.Text = "０" Or Not IsNumeric(TextBox42.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox43.Text <> "" And Not IsNumeric(TextBox43.Text) Then
                MessageBox.Show(TextBox43.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox44.Text <> "" And (TextBox44.Text = "0" Or TextBox44.Text = "０" Or Not IsNumeric(TextBox44.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox45.Text <> "" And Not IsNumeric(TextBox45.Text) Then
                MessageBox.Show(TextBox45.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox46.Text <> "" And (TextBox46.Text = "0" Or TextBox46.Text = "０" Or Not IsNumeric(TextBox46.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox47.Text <> "" And Not IsNumeric(TextBox47.Text) Then
                MessageBox.Show(TextBox47.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox48.Text <> "" And (TextBox48.Text = "0" Or TextBox48.Text = "０" Or Not IsNumeric(TextBox48.Text)) Then
                MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox49.Text <> "" And Not IsNumeric(TextBox49.Text) Then
                MessageBox.Show(TextBox49.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Packaging counts follow the same rule: empty, or a number other than zero.
            If TextBox60.Text <> "" And (TextBox60.Text = "0" Or TextBox60.Text = "０" Or Not IsNumeric(TextBox60.Text)) Then
                ' A count of "3" passes. "0", "０" and any text that IsNumeric rejects stop the
                ' save with the packaging message, which asks for a number greater than zero.
                MessageBox.Show("包材等の個数は0より大きい数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox61.Text <> "" And (TextBox61.Text = "0" Or TextBox61.Text = "０" Or Not IsNumeric(TextBox61.Text)) Then
                MessageBox.Show("包材等の個数は0より大きい数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox62.Text <> "" And (TextBox62.Text = "0" Or TextBox62.Text = "０" Or Not IsNumeric(TextBox62.Text)) Then
                MessageBox.Show("包材等の個数は0より大きい数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox63.Text <> "" And (TextBox63.Text = "0" Or TextBox63.Text = "０" Or Not IsNumeric(TextBox63.Text)) Then
                MessageBox.Show("包材等の個数は0より大きい数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox64.Text <> "" And (TextBox64.Text = "0" Or TextBox64.Text = "０" Or Not IsNumeric(TextBox64.Text)) Then
                MessageBox.Show("包材等の個数は0より大きい数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If


            ' The finished-weight ratio is the one numeric box that may never be empty.
            If TextBox52.Text = "" Then

                ' Testing for empty before the range test matters. The range test converts with
                ' CDbl, which throws on an empty string, and the Catch would then show a raw
                ' conversion message instead of this one.
                MessageBox.Show("仕上り重量比は、必ず入力してください。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Both bounds are inclusive: 1 and 100 pass, while 0.5 and 100.1 are refused. CDbl
            ' cannot throw here because IsNumeric already passed.
            If CDbl(TextBox52.Text) > 100 Or CDbl(TextBox52.Text) < 1 Then
                ' This box had no text test for zero earlier, so "0" and "0.5" are both stopped
                ' here, while "75" passes.
                MessageBox.Show("仕上り重量比は、1以上100以下の数字でなくてはなりません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            ' AndAlso keeps CDbl from running on an empty box, where it would throw. Zero and
            ' below are refused here.
            If TextBox20.Text <> "" AndAlso CDbl(TextBox20.Text) <= 0 Then
                ' Example: "0" is refused here, and "0.5" passes, because only values of zero or
                ' below are stopped.
                MessageBox.Show("分割重量は、1以上の数字でなくてはなりません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox25.Text <> "" AndAlso CDbl(TextBox25.Text) <= 0 Then
                ' The price follows the same rule: "0" stops the save, and "120" passes on to the
                ' pairing checks below.
                MessageBox.Show("販売価格は、1以上の数字でなくてはなりません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If


            ' In VB, And binds tighter than Or, so this reads as (ingredient set and amount empty)
            ' or (ingredient empty and amount set). Each row must be fully filled or fully blank.
            If ComboBox1.Text <> "" And TextBox5.Text = "" Or ComboBox1.Text = "" And TextBox5.Text <> "" Then

                ' Example: ComboBox1 holding an ingredient while TextBox5 is empty makes the left
                ' conjunction True, and the save stops. Both empty makes both conjunctions False,
                ' and the row is treated as unused.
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


            ' ComboBox15 goes with TextBox19, and ComboBox15_1 to ComboBox15_5 go with TextBox19_1
            ' to TextBox19_5. This is the same pairing the dough list builder uses when it writes
            ' each amount.
            If ComboBox15.Text <> "" And TextBox19.Text = "" Or ComboBox15.Text = "" And TextBox19.Text <> "" Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_1.Text <> "" And TextBox19_1.Text = "" Or ComboBox15_1.Text = "" And TextBox19_1.Text <> "" Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_2.Text <> "" And TextBox19_2.Text = "" Or ComboBox15_2.Text = "" And TextBox19_2.Text <> "" Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_3.Text <> "" And TextBox19_3.Text = "" Or ComboBox15_3.Text = "" And TextBox19_3.Text <> "" Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_4.Text <> "" And TextBox19_4.Text = "" Or ComboBox15_4.Text = "" And TextBox19_4.Text <> "" Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_5.Text <> "" And TextBox19_5.Text = "" Or ComboBox15_5.Text = "" And TextBox19_5.Text <> "" Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If


            ' A kind without an ingredient is refused, because an empty combo adds no entry and
            ' the kind text would be silently lost. HaigoKind16 to HaigoKind20 belong to
            ' ComboBox15_1 to ComboBox15_5; keep that pairing when rows are added.
            If ComboBox1.Text = "" And HaigoKind1.Text <> "" Then

                ' Example: ComboBox1 empty while HaigoKind1 holds text stops the save. The reverse
                ' case, an ingredient with no kind, is allowed and writes an empty fourth field in
                ' that entry.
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
            If ComboBox15_1.Text = "" And HaigoKind16.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_2.Text = "" And HaigoKind17.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_3.Text = "" And HaigoKind18.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_4.Text = "" And HaigoKind19.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_5.Text = "" And HaigoKind20.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If


            ' Filling rows take three values (ingredient, amount and the second number) and must
            ' be all filled or all empty. Any partial row is refused.
            If Not (ComboBox16.Text <> "" And TextBox26.Text <> "" And TextBox27.Text <> "") And _
               Not (ComboBox16.Text = "" And TextBox26.Text = "" And TextBox27.Text = "") Then
                ' Example: ComboBox16 set, TextBox26 "30" and TextBox27 empty. The row is neither
                ' all filled nor all empty, so both Not terms are True and the save stops. A row
                ' with all three filled, or all three empty, passes.
                MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If Not (ComboBox17.Text <> "" And TextBox28.Text <> "" And TextBox29.Text <> "") And _
               Not (ComboBox17.Text = "" And TextBox28.Text = "" And TextBox29.Text = "") Then
                MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If Not (ComboBox18.Text <> "" And TextBox30.Text <> "" And TextBox31.Text <> "") And _
               Not (ComboBox18.Text = "" And TextBox30.Text = "" And TextBox31.Text = "") Then
                MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If Not (ComboBox19.Text <> "" And TextBox32.Text <> "" And TextBox33.Text <> "") And _
               Not (ComboBox19.Text = "" And TextBox32.Text = "" And TextBox33.Text = "") Then
                MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If Not (ComboBox20.Text <> "" And TextBox34.Text <> "" And TextBox35.Text <> "") And _
               Not (ComboBox20.Text = "" And TextBox34.Text = "" And TextBox35.Text = "") Then
                MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If Not (ComboBox21.Text <> "" And TextBox36.Text <> "" And TextBox37.Text <> "") And _
               Not (ComboBox21.Text = "" And TextBox36.Text = "" And TextBox37.Text = "") Then
                MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If Not (ComboBox22.Text <> "" And TextBox38.Text <> "" And TextBox39.Text <> "") And _
               Not (ComboBox22.Text = "" And TextBox38.Text = "" And TextBox39.Text = "") Then
                MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If Not (ComboBox23.Text <> "" And TextBox40.Text <> "" And TextBox41.Text <> "") And _
               Not (ComboBox23.Text = "" And TextBox40.Text = "" And TextBox41.Text = "") Then
                MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If Not (ComboBox24.Text <> "" And TextBox42.Text <> "" And TextBox43.Text <> "") And _
               Not (ComboBox24.Text = "" And TextBox42.Text = "" And TextBox43.Text = "") Then
                MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If Not (ComboBox25.Text <> "" And TextBox44.Text <> "" And TextBox45.Text <> "") And _
              Not (ComboBox25.Text = "" And TextBox44.Text = "" And TextBox45.Text = "") Then
                MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If Not (ComboBox26.Text <> "" And TextBox46.Text <> "" And TextBox47.Text <> "") And _
               Not (ComboBox26.Text = "" And TextBox46.Text = "" And TextBox47.Text = "") Then
                MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If Not (ComboBox27.Text <> "" And TextBox48.Text <> "" And TextBox49.Text <> "") And _
               Not (ComboBox27.Text = "" And TextBox48.Text = "" And TextBox49.Text = "") Then
                MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If


            ' Packaging rows need both the item and its count, or neither.
            If Not (ComboBox31.Text = "" And TextBox60.Text = "") Then
                ' The outer test lets a fully blank row through. For any other row, the inner test
                ' refuses it when either side is empty. Example: ComboBox31 set with TextBox60
                ' empty makes both tests True, and the save stops.
                If ComboBox31.Text = "" Or TextBox60.Text = "" Then
                    MessageBox.Show("包材等とその個数(枚数)は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            If Not (ComboBox32.Text = "" And TextBox61.Text = "") Then
                If ComboBox32.Text = "" Or TextBox61.Text = "" Then
                    MessageBox.Show("包材等とその個数(枚数)は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            If Not (ComboBox33.Text = "" And TextBox62.Text = "") Then
                If ComboBox33.Text = "" Or TextBox62.Text = "" Then
                    MessageBox.Show("包材等とその個数(枚数)は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            If Not (ComboBox34.Text = "" And TextBox63.Text = "") Then
                If ComboBox34.Text = "" Or TextBox63.Text = "" Then
                    MessageBox.Show("包材等とその個数(枚数)は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            If Not (ComboBox35.Text = "" And TextBox64.Text = "") Then
                If ComboBox35.Text = "" Or TextBox64.Text = "" Then
                    MessageBox.Show("包材等とその個数(枚数)は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            If TextBox20.Text <> "" AndAlso (CDbl(TextBox20.Text) = CDbl("0")) Then
                MessageBox.Show("分割重量、販売価格には0より大きい数字以外は入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox25.Text <> "" AndAlso (CDbl(TextBox25.Text) = CDbl("0")) Then
                MessageBox.Show("分割重量、販売価格には0より大きい数字以外は入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The second number of each filling row is refused at zero; the message names it as a
            ' denominator. Above, it was only tested for being numeric.
            If TextBox27.Text <> "" AndAlso (CDbl(TextBox27.Text) = CDbl("0")) Then
                ' This comparison is on the converted Double, so "0", "00" and "0.0" are all
                ' refused here, unlike the exact text comparison used for the first box of each
                ' pair. CDbl cannot throw, because this box's IsNumeric check already passed.
                MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox29.Text <> "" AndAlso (CDbl(TextBox29.Text) = CDbl("0")) Then
                MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox31.Text <> "" AndAlso (CDbl(TextBox31.Text) = CDbl("0")) Then
                MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox33.Text <> "" AndAlso (CDbl(TextBox33.Text) = CDbl("0")) Then
                MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox35.Text <> "" AndAlso (CDbl(TextBox35.Text) = CDbl("0")) Then
                MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox37.Text <> "" AndAlso (CDbl(TextBox37.Text) = CDbl("0")) Then
                MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox39.Text <> "" AndAlso (CDbl(TextBox39.Text) = CDbl("0")) Then
                MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox41.Text <> "" AndAlso (CDbl(TextBox41.Text) = CDbl("0")) Then
                MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox43.Text <> "" AndAlso (CDbl(TextBox43.Text) = CDbl("0")) Then
                MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox45.Text <> "" AndAlso (CDbl(TextBox45.Text) = CDbl("0")) Then
                MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox47.Text <> "" AndAlso (CDbl(TextBox47.Text) = CDbl("0")) Then
                MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox49.Text <> "" AndAlso (CDbl(TextBox49.Text) = CDbl("0")) Then
                MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If


            If TextBox5.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox5.Text)
            End If
            If TextBox6.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox6.Text)
            End If
            If TextBox7.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox7.Text)
            End If
            If TextBox8.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox8.Text)
            End If
            If TextBox9.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox9.Text)
            End If
            If TextBox10.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox10.Text)
            End If
            If TextBox11.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox11.Text)
            End If
            If TextBox12.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox12.Text)
            End If
            If TextBox13.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox13.Text)
            End If
            If TextBox14.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox14.Text)
            End If
            If TextBox15.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox15.Text)
            End If
            If TextBox16.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox16.Text)
            End If
            If TextBox17.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox17.Text)
            End If
            If TextBox18.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox18.Text)
            End If
            If TextBox19.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox19.Text)
            End If
            If TextBox19_1.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox19_1.Text)
            End If
            If TextBox19_2.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox19_2.Text)
            End If
            If TextBox19_3.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox19_3.Text)
            End If
            If TextBox19_4.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox19_4.Text)
            End If
            If TextBox19_5.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox19_5.Text)
            End If
            If TextBox20.Text <> "" Then
                Dim Idex As Double = CDbl(TextBox20.Text)
            End If
            If TextBox25.Text <> "" Then
                Dim Ifa As Double = CDbl(TextBox25.Text)
            End If
            If TextBox26.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox26.Text)
            End If
            If TextBox27.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox27.Text)
            End If
            If TextBox28.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox28.Text)
            End If
            If TextBox29.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox29.Text)
            End If
            If TextBox30.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox30.Text)
            End If
            If TextBox31.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox31.Text)
            End If
            If TextBox32.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox32.Text)
            End If
            If TextBox33.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox33.Text)
            End If
            If TextBox34.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox34.Text)
            End If
            If TextBox35.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox35.Text)
            End If
            If TextBox36.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox36.Text)
            End If
            If TextBox37.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox37.Text)
            End If
            If TextBox38.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox38.Text)
            End If
            If TextBox39.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox39.Text)
            End If
            If TextBox40.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox40.Text)
            End If
            If TextBox41.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox41.Text)
            End If
            If TextBox42.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox42.Text)
            End If
            If TextBox43.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox43.Text)
            End If
            If TextBox44.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox44.Text)
            End If
            If TextBox45.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox45.Text)
            End If
            If TextBox46.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox46.Text)
            End If
            If TextBox47.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox47.Text)
            End If
            If TextBox48.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox48.Text)
            End If
            If TextBox49.Text <> "" Then
                Dim Haigo1 As Double = CDbl(TextBox49.Text)
            End If

        Catch ex As Exception
            ' Any exception during validation, such as a failed CDbl, shows its message and
            ' returns before any file is touched.
            MsgBox(ex.Message)

            Exit Sub


        End Try

        ' The second stage checks the files and computes ID2, the ID the new record will carry.
        ' Every later stage reads ID2: the record's first column, the image file name and the list
        ' selection.
        Try

            ' Nothing is saved unless the file named by File exists. The message calls it the
            ' ingredient data file.
            If My.Computer.FileSystem.FileExists(File) = False Then

                ' Only File is required to exist. The record itself goes to File2, whose absence
                ' is not an error, because numbering then simply starts at 1.
                MsgBox("原材料データファイルが未登録です", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            End If


            ' Dir is created when missing; the image copy below writes under it.
            If My.Computer.FileSystem.DirectoryExists(Dir) = False Then
                ' My.Computer.FileSystem.CreateDirectory also creates any missing parent folders
                ' of Dir, so a nested path needs no separate steps.
                My.Computer.FileSystem.CreateDirectory(Dir)

            End If

            ' Only the presence of File2 decides how ID2 is found. It is read from the file when
            ' the file exists, and set to 1 when it does not.
            If My.Computer.FileSystem.FileExists(File2) = True Then
                Try

                    ' File number 1 must be free when this runs. If it is already open, FileOpen
                    ' throws, and the inner Catch reports it before anything is read.
                    FileOpen(1, File2, OpenMode.Input)
                    ' An existing but empty product file starts numbering at 1, and the loop below
                    ' does not run.
                    If EOF(1) Then
                        ID2 = 1

                    End If

                    ' The loop converts the first column of every line, not only the last. A bad
                    ' first column on any line therefore stops the save, even though only the
                    ' final line decides ID2.
                    Do While Not EOF(1)
                        ' LineInput returns each line without its line break. StrBuff2 is not
                        ' declared in this method and is overwritten on each pass, so after the
                        ' loop it holds the last line of the file.
                        StrBuff2 = LineInput(1)

                        ' The next ID is the first column of the last line plus one, not the
                        ' largest ID in the file. This holds only because records are appended in
                        ' ID order. If the first column is not an integer, the conversion throws,
                        ' the inner Catch shows the message, and nothing is written.
                        Dim IDd As Integer = Split(StrBuff2, ",")(0)
                        ' Example: a last line beginning "41," gives IDd 41 and ID2 42. A blank
                        ' line has an empty first column, so it throws as any non-integer would.
                        ID2 = IDd + 1

                    Loop

                Catch ex As Exception
                    ' The message shown is the read or conversion error itself. Nothing has been
                    ' written yet, because the append happens two stages later.
                    MsgBox(ex.Message)
                    Exit Sub


                Finally
                    ' The Finally closes file number 1 on every path, including the Exit Sub in
                    ' the Catch, so the number is free for the next save.
                    FileClose(1)

                End Try


            Else

                ' With no product file yet, numbering starts at 1, and the append below creates
                ' the file.
                ID2 = 1

            End If

            ' When Len reports 5 for ID2, the save stops before any list is built or any line is
            ' appended. The message says the product registration capacity has been exceeded.
            If Len(ID2) = 5 Then
                MsgBox("製品登録の容量を超えました", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        Catch ex As Exception
            ' This Catch covers the steps outside the inner Try, such as a failed FileExists or
            ' CreateDirectory. It returns before any list is built, so File2 is unchanged.
            MsgBox(ex.Message)
            Exit Sub

        End Try

        ' The third stage builds the three list columns from the combo and box texts and writes
        ' nothing. A throw anywhere in it, for example from Split or Remove on a combo text of the
        ' wrong shape, ends the save with the record unwritten.
        Try
            ' Haigo, Haigo2 and Haigo3 are not declared in this method and keep their text between
            ' clicks. Each one is therefore reset before being rebuilt, so entries from an earlier
            ' save do not carry over.
            Haigo = ""
            ' Only the first two parts of a combo text are used. A text such as "A,B,C" splits
            ' into three parts, and "C" is ignored.
            If ComboBox1.Text <> "" Then
                Dim HaigoKind1K = Split(ComboBox1.Text, ",")

                ' Contains is case-sensitive and looks anywhere in the first part. So "xJ"
                ' triggers the cut, while "j" does not.
                If HaigoKind1K(0).Contains("J") Then
                    ' When the first part contains "J", the last JikaAddWord.Length characters are
                    ' cut from the second part. With a three-character JikaAddWord, a
                    ' seven-character name keeps its first four. The combo text must contain a
                    ' comma and a second part at least that long. Otherwise Split or Remove
                    ' throws, the Catch shows the message, and no line is written.
                    HaigoKind1K(1) = HaigoKind1K(1).Remove(HaigoKind1K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                ' A dough entry is nine '#'-separated fields: the part of the combo text before
                ' the comma, the part after it, the amount, the kind text, then five empty fields.
                ' Haigo2 and Haigo3 entries use the same eight separators, so adding or dropping a
                ' '#' here changes the layout of every list column in the file.
                Haigo &= HaigoKind1K(0) & "#" & HaigoKind1K(1) & "#" & TextBox5.Text & "#" & HaigoKind1.Text & "#" & "#" & "#" & "#" & "#"

            End If
            If ComboBox2.Text <> "" Then
                ' A combo text with no comma splits into a single-element array. Reading its
                ' second part then throws, and the Catch stops the save.
                Dim HaigoKind2K = Split(ComboBox2.Text, ",")

                If HaigoKind2K(0).Contains("J") Then
                    HaigoKind2K(1) = HaigoKind2K(1).Remove(HaigoKind2K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                ' Example: row one with parts "A" and "B", amount "50" and kind "k" gives
                ' "A#B#50#k#####". Row two then appends "<>" and its own entry, such as
                ' "<>C#D#20######" when its kind is empty. A blank row adds nothing, so no empty
                ' entry appears between filled ones.
                Haigo &= "<>" & HaigoKind2K(0) & "#" & HaigoKind2K(1) & "#" & TextBox6.Text & "#" & HaigoKind2.Text & "#" & "#" & "#" & "#" & "#"

            End If
            If ComboBox3.Text <> "" Then
                Dim HaigoKind3K = Split(ComboBox3.Text, ",")

                If HaigoKind3K(0).Contains("J") Then
                    HaigoKind3K(1) = HaigoKind3K(1).Remove(HaigoKind3K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo &= "<>" & HaigoKind3K(0) & "#" & HaigoKind3K(1) & "#" & TextBox7.Text & "#" & HaigoKind3.Text & "#" & "#" & "#" & "#" & "#"

            End If
            If ComboBox4.Text <> "" Then
                Dim HaigoKind4K = Split(ComboBox4.Text, ",")

                If HaigoKind4K(0).Contains("J") Then
                    HaigoKind4K(1) = HaigoKind4K(1).Remove(HaigoKind4K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo &= "<>" & HaigoKind4K(0) & "#" & HaigoKind4K(1) & "#" & TextBox8.Text & "#" & HaigoKind4.Text & "#" & "#" & "#" & "#" & "#"

            End If
            If ComboBox5.Text <> "" Then
                Dim HaigoKind5K = Split(ComboBox5.Text, ",")

                If HaigoKind5K(0).Contains("J") Then
                    HaigoKind5K(1) = HaigoKind5K(1).Remove(HaigoKind5K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo &= "<>" & HaigoKind5K(0) & "#" & HaigoKind5K(1) & "#" & TextBox9.Text & "#" & HaigoKind5.Text & "#" & "#" & "#" & "#" & "#"

            End If
            If ComboBox6.Text <> "" Then
                Dim HaigoKind6K = Split(ComboBox6.Text, ",")

                If HaigoKind6K(0).Contains("J") Then
                    HaigoKind6K(1) = HaigoKind6K(1).Remove(HaigoKind6K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo &= "<>" & HaigoKind6K(0) & "#" & HaigoKind6K(1) & "#" & TextBox10.Text & "#" & HaigoKind6.Text & "#" & "#" & "#" & "#" & "#"

            End If
            If ComboBox7.Text <> "" Then
                Dim HaigoKind7K = Split(ComboBox7.Text, ",")

                If HaigoKind7K(0).Contains("J") Then
                    HaigoKind7K(1) = HaigoKind7K(1).Remove(HaigoKind7K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo &= "<>" & HaigoKind7K(0) & "#" & HaigoKind7K(1) & "#" & TextBox11.Text & "#" & HaigoKind7.Text & "#" & "#" & "#" & "#" & "#"

            End If
            If ComboBox8.Text <> "" Then
                Dim HaigoKind8K = Split(ComboBox8.Text, ",")

                If HaigoKind8K(0).Contains("J") Then
                    HaigoKind8K(1) = HaigoKind8K(1).Remove(HaigoKind8K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo &= "<>" & HaigoKind8K(0) & "#" & HaigoKind8K(1) & "#" & TextBox12.Text & "#" & HaigoKind8.Text & "#" & "#" & "#" & "#" & "#"

            End If
            If ComboBox9.Text <> "" Then
                Dim HaigoKind9K = Split(ComboBox9.Text, ",")

                If HaigoKind9K(0).Contains("J") Then
                    HaigoKind9K(1) = HaigoKind9K(1).Remove(HaigoKind9K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo &= "<>" & HaigoKind9K(0) & "#" & HaigoKind9K(1) & "#" & TextBox13.Text & "#" & HaigoKind9.Text & "#" & "#" & "#" & "#" & "#"

            End If
            If ComboBox10.Text <> "" Then
                Dim HaigoKind10K = Split(ComboBox10.Text, ",")

                If HaigoKind10K(0).Contains("J") Then
                    HaigoKind10K(1) = HaigoKind10K(1).Remove(HaigoKind10K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo &= "<>" & HaigoKind10K(0) & "#" & HaigoKind10K(1) & "#" & TextBox14.Text & "#" & HaigoKind10.Text & "#" & "#" & "#" & "#" & "#"

            End If
            If ComboBox11.Text <> "" Then
                Dim HaigoKind11K = Split(ComboBox11.Text, ",")

                If HaigoKind11K(0).Contains("J") Then
                    HaigoKind11K(1) = HaigoKind11K(1).Remove(HaigoKind11K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo &= "<>" & HaigoKind11K(0) & "#" & HaigoKind11K(1) & "#" & TextBox15.Text & "#" & HaigoKind11.Text & "#" & "#" & "#" & "#" & "#"

            End If
            If ComboBox12.Text <> "" Then
                Dim HaigoKind12K = Split(ComboBox12.Text, ",")

                If HaigoKind12K(0).Contains("J") Then
                    HaigoKind12K(1) = HaigoKind12K(1).Remove(HaigoKind12K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo &= "<>" & HaigoKind12K(0) & "#" & HaigoKind12K(1) & "#" & TextBox16.Text & "#" & HaigoKind12.Text & "#" & "#" & "#" & "#" & "#"

            End If


            If ComboBox13.Text <> "" Then
                Dim HaigoKind13K = Split(ComboBox13.Text, ",")

                If HaigoKind13K(0).Contains("J") Then
                    HaigoKind13K(1) = HaigoKind13K(1).Remove(HaigoKind13K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo &= "<>" & HaigoKind13K(0) & "#" & HaigoKind13K(1) & "#" & TextBox17.Text & "#" & HaigoKind13.Text & "#" & "#" & "#" & "#" & "#"

            End If
            If ComboBox14.Text <> "" Then
                Dim HaigoKind14K = Split(ComboBox14.Text, ",")

                If HaigoKind14K(0).Contains("J") Then
                    HaigoKind14K(1) = HaigoKind14K(1).Remove(HaigoKind14K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo &= "<>" & HaigoKind14K(0) & "#" & HaigoKind14K(1) & "#" & TextBox18.Text & "#" & HaigoKind14.Text & "#" & "#" & "#" & "#" & "#"

            End If
            If ComboBox15.Text <> "" Then
                Dim HaigoKind15K = Split(ComboBox15.Text, ",")

                If HaigoKind15K(0).Contains("J") Then
                    HaigoKind15K(1) = HaigoKind15K(1).Remove(HaigoKind15K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo &= "<>" & HaigoKind15K(0) & "#" & HaigoKind15K(1) & "#" & TextBox19.Text & "#" & HaigoKind15.Text & "#" & "#" & "#" & "#" & "#"

            End If
            ' The entries for ComboBox15_1 to ComboBox15_5 are appended after ComboBox15, so they
            ' come last in the dough list, in that order.
            If ComboBox15_1.Text <> "" Then
                Dim HaigoKind16K = Split(ComboBox15_1.Text, ",")

                If HaigoKind16K(0).Contains("J") Then
                    HaigoKind16K(1) = HaigoKind16K(1).Remove(HaigoKind16K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo &= "<>" & HaigoKind16K(0) & "#" & HaigoKind16K(1) & "#" & TextBox19_1.Text & "#" & HaigoKind16.Text & "#" & "#" & "#" & "#" & "#"

            End If
            If ComboBox15_2.Text <> "" Then
                Dim HaigoKind17K = Split(ComboBox15_2.Text, ",")

                If HaigoKind17K(0).Contains("J") Then
                    HaigoKind17K(1) = HaigoKind17K(1).Remove(HaigoKind17K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo &= "<>" & HaigoKind17K(0) & "#" & HaigoKind17K(1) & "#" & TextBox19_2.Text & "#" & HaigoKind17.Text & "#" & "#" & "#" & "#" & "#"

            End If
            If ComboBox15_3.Text <> "" Then
                Dim HaigoKind18K = Split(ComboBox15_3.Text, ",")

                If HaigoKind18K(0).Contains("J") Then
                    HaigoKind18K(1) = HaigoKind18K(1).Remove(HaigoKind18K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo &= "<>" & HaigoKind18K(0) & "#" & HaigoKind18K(1) & "#" & TextBox19_3.Text & "#" & HaigoKind18.Text & "#" & "#" & "#" & "#" & "#"

            End If
            If ComboBox15_4.Text <> "" Then
                Dim HaigoKind19K = Split(ComboBox15_4.Text, ",")

                If HaigoKind19K(0).Contains("J") Then
                    HaigoKind19K(1) = HaigoKind19K(1).Remove(HaigoKind19K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo &= "<>" & HaigoKind19K(0) & "#" & HaigoKind19K(1) & "#" & TextBox19_4.Text & "#" & HaigoKind19.Text & "#" & "#" & "#" & "#" & "#"

            End If
            If ComboBox15_5.Text <> "" Then
                Dim HaigoKind20K = Split(ComboBox15_5.Text, ",")

                If HaigoKind20K(0).Contains("J") Then
                    HaigoKind20K(1) = HaigoKind20K(1).Remove(HaigoKind20K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo &= "<>" & HaigoKind20K(0) & "#" & HaigoKind20K(1) & "#" & TextBox19_5.Text & "#" & HaigoKind20.Text & "#" & "#" & "#" & "#" & "#"

            End If

            ' One record must stay on one line of the file, so line breaks become "<br>". CRLF is
            ' replaced before lone CR and LF; replacing CR first would turn one CRLF into two
            ' "<br>" marks.
            TextBox3.Text = Replace(TextBox3.Text, vbCrLf, "<br>")
            ' These four fields get their line breaks back after the write. The "<br>" form is
            ' therefore visible in the boxes only while the save runs, or when it stops before the
            ' restore.
            TextBox4.Text = Replace(TextBox4.Text, vbCrLf, "<br>")
            TextBox50.Text = Replace(TextBox50.Text, vbCrLf, "<br>")
            TextBox51.Text = Replace(TextBox51.Text, vbCrLf, "<br>")

            ' After the CRLF pass, any CR or LF left over is a lone one, for example from pasted
            ' text, and each becomes one "<br>". So "a" CRLF "b" LF "c" ends as "a<br>b<br>c".
            TextBox3.Text = Replace(TextBox3.Text, vbCr, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbCr, "<br>")
            TextBox50.Text = Replace(TextBox50.Text, vbCr, "<br>")
            TextBox51.Text = Replace(TextBox51.Text, vbCr, "<br>")

            TextBox3.Text = Replace(TextBox3.Text, vbLf, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbLf, "<br>")
            TextBox50.Text = Replace(TextBox50.Text, vbLf, "<br>")
            TextBox51.Text = Replace(TextBox51.Text, vbLf, "<br>")

            ' At least one dough ingredient is required; fillings and packaging may be empty. A
            ' row counts only when its combo text is non-empty, since only those rows add an
            ' entry.
            If Haigo = "" Then
                ' The save stops with nothing written. The message explains that fillings may be
                ' empty, but a product needs at least one dough ingredient.
                MsgBox("配合(生地)の材料がひとつも入力されていません。" & vbCrLf & vbCrLf & "配合(生地)の材料は、ひとつ以上入力されていないと、製品の登録はできません。配合(フィリング等)は、ひとつも入力されていなくても製品を登録できます", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            End If

            If Haigo <> "" Then
                ' Every entry after the first starts with "<>". If the first ingredient row is
                ' blank, the list would otherwise open with an empty entry, so the leading two
                ' characters are dropped to keep the first real entry at position zero. A
                ' non-empty list is always longer than two characters, so Substring cannot fail.
                If Haigo.Substring(0, 2) = "<>" Then
                    ' Example: with ComboBox1 blank and ComboBox2 and ComboBox3 set, Haigo starts
                    ' as "<>C#…<>E#…" and becomes "C#…<>E#…" after the Remove.
                    Haigo = Haigo.Remove(0, 2)
                End If
            End If


            ' Haigo2 holds the filling list. A form with no filling rows leaves it empty, and the
            ' record then has an empty eleventh column.
            Haigo2 = ""

            ' ComboBox16 to ComboBox27 pair in order with the box pairs TextBox26/TextBox27 up to
            ' TextBox48/TextBox49, two boxes for each combo.
            If ComboBox16.Text <> "" Then
                Dim HaigoKind21K = Split(ComboBox16.Text, ",")

                ' The "J" test and the cut by JikaAddWord work exactly as in the dough rows, with
                ' the same need for a comma and a long enough second part.
                If HaigoKind21K(0).Contains("J") Then
                    HaigoKind21K(1) = HaigoKind21K(1).Remove(HaigoKind21K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                ' Filling entries put the row's second number in the fourth field, where dough
                ' entries carry the kind text. The field count stays at nine.
                Haigo2 &= HaigoKind21K(0) & "#" & HaigoKind21K(1) & "#" & TextBox26.Text & "#" & TextBox27.Text & "#" & "#" & "#" & "#" & "#"

            End If


            If ComboBox17.Text <> "" Then
                Dim HaigoKind22K = Split(ComboBox17.Text, ",")

                If HaigoKind22K(0).Contains("J") Then
                    HaigoKind22K(1) = HaigoKind22K(1).Remove(HaigoKind22K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                ' Example: ComboBox16 with parts "A" and "B", TextBox26 "30" and TextBox27 "100"
                ' gives "A#B#30#100#####". This row then adds "<>" and its own entry after it.
                Haigo2 &= "<>" & HaigoKind22K(0) & "#" & HaigoKind22K(1) & "#" & TextBox28.Text & "#" & TextBox29.Text & "#" & "#" & "#" & "#" & "#"

            End If


            If ComboBox18.Text <> "" Then
                Dim HaigoKind23K = Split(ComboBox18.Text, ",")

                If HaigoKind23K(0).Contains("J") Then
                    HaigoKind23K(1) = HaigoKind23K(1).Remove(HaigoKind23K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo2 &= "<>" & HaigoKind23K(0) & "#" & HaigoKind23K(1) & "#" & TextBox30.Text & "#" & TextBox31.Text & "#" & "#" & "#" & "#" & "#"

            End If

            If ComboBox19.Text <> "" Then
                Dim HaigoKind25K = Split(ComboBox19.Text, ",")

                If HaigoKind25K(0).Contains("J") Then
                    HaigoKind25K(1) = HaigoKind25K(1).Remove(HaigoKind25K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo2 &= "<>" & HaigoKind25K(0) & "#" & HaigoKind25K(1) & "#" & TextBox32.Text & "#" & TextBox33.Text & "#" & "#" & "#" & "#" & "#"

            End If


            If ComboBox20.Text <> "" Then
                Dim HaigoKind26K = Split(ComboBox20.Text, ",")

                If HaigoKind26K(0).Contains("J") Then
                    HaigoKind26K(1) = HaigoKind26K(1).Remove(HaigoKind26K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo2 &= "<>" & HaigoKind26K(0) & "#" & HaigoKind26K(1) & "#" & TextBox34.Text & "#" & TextBox35.Text & "#" & "#" & "#" & "#" & "#"

            End If


            If ComboBox21.Text <> "" Then
                Dim HaigoKind27K = Split(ComboBox21.Text, ",")

                If HaigoKind27K(0).Contains("J") Then
                    HaigoKind27K(1) = HaigoKind27K(1).Remove(HaigoKind27K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo2 &= "<>" & HaigoKind27K(0) & "#" & HaigoKind27K(1) & "#" & TextBox36.Text & "#" & TextBox37.Text & "#" & "#" & "#" & "#" & "#"

            End If


            If ComboBox22.Text <> "" Then
                Dim HaigoKind28K = Split(ComboBox22.Text, ",")

                If HaigoKind28K(0).Contains("J") Then
                    HaigoKind28K(1) = HaigoKind28K(1).Remove(HaigoKind28K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo2 &= "<>" & HaigoKind28K(0) & "#" & HaigoKind28K(1) & "#" & TextBox38.Text & "#" & TextBox39.Text & "#" & "#" & "#" & "#" & "#"

            End If


            If ComboBox23.Text <> "" Then
                Dim HaigoKind29K = Split(ComboBox23.Text, ",")

                If HaigoKind29K(0).Contains("J") Then
                    HaigoKind29K(1) = HaigoKind29K(1).Remove(HaigoKind29K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo2 &= "<>" & HaigoKind29K(0) & "#" & HaigoKind29K(1) & "#" & TextBox40.Text & "#" & TextBox41.Text & "#" & "#" & "#" & "#" & "#"

            End If

            If ComboBox24.Text <> "" Then
                Dim HaigoKind30K = Split(ComboBox24.Text, ",")

                If HaigoKind30K(0).Contains("J") Then
                    HaigoKind30K(1) = HaigoKind30K(1).Remove(HaigoKind30K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo2 &= "<>" & HaigoKind30K(0) & "#" & HaigoKind30K(1) & "#" & TextBox42.Text & "#" & TextBox43.Text & "#" & "#" & "#" & "#" & "#"

            End If


            If ComboBox25.Text <> "" Then
                Dim HaigoKind31K = Split(ComboBox25.Text, ",")

                If HaigoKind31K(0).Contains("J") Then
                    HaigoKind31K(1) = HaigoKind31K(1).Remove(HaigoKind31K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo2 &= "<>" & HaigoKind31K(0) & "#" & HaigoKind31K(1) & "#" & TextBox44.Text & "#" & TextBox45.Text & "#" & "#" & "#" & "#" & "#"

            End If

            If ComboBox26.Text <> "" Then
                Dim HaigoKind32K = Split(ComboBox26.Text, ",")

                If HaigoKind32K(0).Contains("J") Then
                    HaigoKind32K(1) = HaigoKind32K(1).Remove(HaigoKind32K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo2 &= "<>" & HaigoKind32K(0) & "#" & HaigoKind32K(1) & "#" & TextBox46.Text & "#" & TextBox47.Text & "#" & "#" & "#" & "#" & "#"

            End If


            If ComboBox27.Text <> "" Then
                Dim HaigoKind33K = Split(ComboBox27.Text, ",")

                If HaigoKind33K(0).Contains("J") Then
                    HaigoKind33K(1) = HaigoKind33K(1).Remove(HaigoKind33K(1).Length - JikaAddWord.Length, JikaAddWord.Length)

                End If

                Haigo2 &= "<>" & HaigoKind33K(0) & "#" & HaigoKind33K(1) & "#" & TextBox48.Text & "#" & TextBox49.Text & "#" & "#" & "#" & "#" & "#"

            End If

            If Haigo2 <> "" Then
                ' When ComboBox16 is blank, the first filling entry starts with "<>" and is
                ' stripped here, just as in the dough list.
                If Haigo2.Substring(0, 2) = "<>" Then
                    Haigo2 = Haigo2.Remove(0, 2)
                End If
            End If

            ' Haigo3 holds the packaging list, built from ComboBox31 to ComboBox35 paired with
            ' TextBox60 to TextBox64.
            Haigo3 = ""

            ' Rows are picked by combo text alone, as in the other lists. The earlier pairing
            ' check guarantees that TextBox60 is filled whenever ComboBox31 is.
            If ComboBox31.Text <> "" Then
                Dim HaigoKind36K = Split(ComboBox31.Text, ",")

                ' Packaging names always lose the last HouAddWord.Length characters, with no "J"
                ' test. The same comma and length requirement applies.
                HaigoKind36K(1) = HaigoKind36K(1).Remove(HaigoKind36K(1).Length - HouAddWord.Length, HouAddWord.Length)

                ' Packaging entries carry the count in the third field, followed by six empty
                ' fields, which keeps the same nine-field width.
                Haigo3 &= HaigoKind36K(0) & "#" & HaigoKind36K(1) & "#" & TextBox60.Text & "#" & "#" & "#" & "#" & "#" & "#"

            End If
            If ComboBox32.Text <> "" Then
                ' No "J" test runs for packaging. Whatever the first part holds, HouAddWord is
                ' cut, never JikaAddWord.
                Dim HaigoKind37K = Split(ComboBox32.Text, ",")


                ' Example: with a two-character HouAddWord, a six-character second part keeps its
                ' first four characters. A second part shorter than HouAddWord gives a negative
                ' start index, and Remove throws.
                HaigoKind37K(1) = HaigoKind37K(1).Remove(HaigoKind37K(1).Length - HouAddWord.Length, HouAddWord.Length)

                ' Example: parts "P" and "Q" with count "2" give "P#Q#2######". Every row after
                ' the first in this list is prefixed with "<>".
                Haigo3 &= "<>" & HaigoKind37K(0) & "#" & HaigoKind37K(1) & "#" & TextBox61.Text & "#" & "#" & "#" & "#" & "#" & "#"

            End If

            If ComboBox33.Text <> "" Then
                Dim HaigoKind38K = Split(ComboBox33.Text, ",")


                HaigoKind38K(1) = HaigoKind38K(1).Remove(HaigoKind38K(1).Length - HouAddWord.Length, HouAddWord.Length)

                Haigo3 &= "<>" & HaigoKind38K(0) & "#" & HaigoKind38K(1) & "#" & TextBox62.Text & "#" & "#" & "#" & "#" & "#" & "#"

            End If

            If ComboBox34.Text <> "" Then
                Dim HaigoKind39K = Split(ComboBox34.Text, ",")


                HaigoKind39K(1) = HaigoKind39K(1).Remove(HaigoKind39K(1).Length - HouAddWord.Length, HouAddWord.Length)

                Haigo3 &= "<>" & HaigoKind39K(0) & "#" & HaigoKind39K(1) & "#" & TextBox63.Text & "#" & "#" & "#" & "#" & "#" & "#"

            End If

            If ComboBox35.Text <> "" Then
                Dim HaigoKind40K = Split(ComboBox35.Text, ",")


                HaigoKind40K(1) = HaigoKind40K(1).Remove(HaigoKind40K(1).Length - HouAddWord.Length, HouAddWord.Length)

                Haigo3 &= "<>" & HaigoKind40K(0) & "#" & HaigoKind40K(1) & "#" & TextBox64.Text & "#" & "#" & "#" & "#" & "#" & "#"

            End If

            ' A blank ComboBox31 leaves a leading "<>" that is removed the same way. An empty list
            ' stays empty, and the record's twenty-first column is then empty.
            If Haigo3 <> "" Then
                If Haigo3.Substring(0, 2) = "<>" Then
                    Haigo3 = Haigo3.Remove(0, 2)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub

        End Try

        ' This stage only chooses PERORG, which is not declared in this method. The record writes
        ' it as the thirteenth column, right after the price.
        Try

            ' The unit mark written with the record is "%" when RadioButton1 is checked and "g"
            ' otherwise.
            If RadioButton1.Checked = True Then
                PERORG = "%"
            Else
                ' Any state other than RadioButton1 checked, including no button checked at all,
                ' gives "g".
                PERORG = "g"
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub

        End Try

        Try

            ' TaxR is a Decimal, so 0.1 and 0.08 are held exactly here. The price arithmetic below
            ' still passes it through CDbl and works in Double.
            Dim TaxR As Decimal = 0.0
            ' TaxRS is the text written to the rate column, the nineteenth. It stays empty unless
            ' one of the two known rates matches.
            Dim TaxRS As String = ""
            ' Only the exact texts "10%" and "8%" set a rate. Any other text leaves TaxR at 0 and
            ' TaxRS empty, and the converted price then equals the entered one.
            If ComboBox30.Text = "10%" Then
                TaxR = 0.1
                ' The rate column holds the fraction as text, such as 0.1, not the percentage
                ' shown in the combo.
                TaxRS = TaxR
            ElseIf ComboBox30.Text = "8%" Then
                TaxR = 0.08
                ' With "8%", the column gets the fraction 0.08, and the price below is converted
                ' with that rate.
                TaxRS = TaxR
            End If

            ' OtherBasisPrice is the price on the tax basis opposite to the one Config1 names. It
            ' starts at 0, and only the two Config1 branches below change it.
            Dim OtherBasisPrice As Decimal = 0.0
            ' OtherBasisPriceText becomes the eighteenth column. It is set in both branches of the
            ' test on TextBox25, so it is always defined before the write.
            Dim OtherBasisPriceText As String = ""

            ' A non-empty TextBox25 was already confirmed numeric and above zero, so the CDbl
            ' calls below do not fail on it.
            If TextBox25.Text <> "" Then
                If Config1 = "税抜き" Or Config1 = "" Then
                    ' A Config1 of "税抜き", or an empty one, means the entered price excludes tax,
                    ' so the tax is added: 1000 at 10% gives 1100. "税込み" means the price includes
                    ' tax, so the tax is divided out: 1100 at 10% gives about 1000, since the
                    ' division runs in Double. For any other Config1 value, OtherBasisPrice stays 0 and
                    ' "0" is written.
                    OtherBasisPrice = CDec(CDbl(TextBox25.Text) + CDbl(TextBox25.Text) * CDbl(TaxR))
                ElseIf Config1 = "税込み" Then
                    ' Example: with Config1 "税込み", price "1080" and rate "8%", the division by
                    ' 1.08 gives a value at or very near 1000. With no known rate, TaxR is 0, the
                    ' divisor is 1, and the price passes through unchanged.
                    OtherBasisPrice = CDec(CDbl(TextBox25.Text) / CDbl(TaxR + 1))
                End If
                ' The converted price is stored as text. An empty price leaves this column empty
                ' rather than writing "0".
                OtherBasisPriceText = OtherBasisPrice
            Else
                ' No price means no converted price. The rate column is then empty too, because
                ' the pairing check refused a rate without a price, and an empty rate text matches
                ' neither known rate.
                OtherBasisPriceText = ""
            End If

            ' Example: with all seven slots empty, LabelTexts is "<><><><><><><>". With only
            ' TextBox53 holding "x", it is "x<><><><><><><>". Split on ",", the record puts it at
            ' index 19, between the tax rate and the packaging list.
            Dim LabelTexts As String = ""

            ' TextBox54 to TextBox59 get the same CRLF, CR, LF order as the earlier fields, for
            ' the same reason: every text slot must stay on the record's single line.
            TextBox54.Text = Replace(TextBox54.Text, vbCrLf, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbCrLf, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbCrLf, "<br>")
            TextBox57.Text = Replace(TextBox57.Text, vbCrLf, "<br>")
            TextBox58.Text = Replace(TextBox58.Text, vbCrLf, "<br>")
            TextBox59.Text = Replace(TextBox59.Text, vbCrLf, "<br>")

            TextBox54.Text = Replace(TextBox54.Text, vbCr, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbCr, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbCr, "<br>")
            TextBox57.Text = Replace(TextBox57.Text, vbCr, "<br>")
            TextBox58.Text = Replace(TextBox58.Text, vbCr, "<br>")
            TextBox59.Text = Replace(TextBox59.Text, vbCr, "<br>")

            TextBox54.Text = Replace(TextBox54.Text, vbLf, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbLf, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbLf, "<br>")
            TextBox57.Text = Replace(TextBox57.Text, vbLf, "<br>")
            TextBox58.Text = Replace(TextBox58.Text, vbLf, "<br>")
            TextBox59.Text = Replace(TextBox59.Text, vbLf, "<br>")

            ' Seven text slots are joined, each followed by "<>". Empty slots keep their position,
            ' and the column always ends in a separator. Because this column sits between commas
            ' and uses "<>" inside, those fields had commas and "<>" converted to full-width forms
            ' earlier.
            LabelTexts = TextBox53.Text & "<>" & _
                        TextBox54.Text & "<>" & _
                        TextBox55.Text & "<>" & _
                        TextBox56.Text & "<>" & _
                        TextBox57.Text & "<>" & _
                        TextBox58.Text & "<>" & _
                        TextBox59.Text & "<>"


            ' File number 2 is opened for append, which creates File2 if it is absent. The Finally
            ' below closes it however this block exits.
            FileOpen(2, File2, OpenMode.Append)

            ' Each product is one comma-separated line of 28 columns. In order they are: the ID,
            ' the name, TextBox2 to TextBox4, the dough list, TextBox20, TextBox22 to TextBox24,
            ' the filling list, the price, the unit mark, the category, TextBox50, TextBox51, the
            ' finished-weight ratio, the converted price, the tax rate, the text block, the
            ' packaging list, six empty columns and the closing marker. The ID must stay in the
            ' first column because the next ID is read from there. A comma left inside any value
            ' would shift every later column, which is why the free-text fields get full-width
            ' commas before this point.
            PrintLine(2, ID2 & "," & Me.TextBox1.Text & "," & Me.TextBox2.Text & "," & Me.TextBox3.Text & "," & Me.TextBox4.Text & "," & _
                Haigo & "," & Me.TextBox20.Text & "," & Me.TextBox22.Text & "," & Me.TextBox23.Text & "," & Me.TextBox24.Text & "," & _
                Haigo2 & "," & _
                Me.TextBox25.Text & "," & PERORG & "," & Me.ComboBox29.Text & "," & _
                Me.TextBox50.Text & "," & Me.TextBox51.Text & "," & _
                Me.TextBox52.Text & "," & OtherBasisPriceText & "," & TaxRS & "," & LabelTexts & "," & _
                Haigo3 & "," & "," & "," & "," & "," & "," & ",削除厳禁")

            ' After the write, "<br>" is turned back into CRLF so the form shows the user's text
            ' with its line breaks again.
            TextBox3.Text = Replace(TextBox3.Text, "<br>", vbCrLf)
            ' The restore runs only after PrintLine returns. If the write throws, the boxes keep
            ' their "<br>" marks. Any "<br>" the user typed also becomes a line break here, and a
            ' lone CR or LF comes back as CRLF.
            TextBox4.Text = Replace(TextBox4.Text, "<br>", vbCrLf)
            TextBox50.Text = Replace(TextBox50.Text, "<br>", vbCrLf)
            TextBox51.Text = Replace(TextBox51.Text, "<br>", vbCrLf)

            TextBox54.Text = Replace(TextBox54.Text, "<br>", vbCrLf)
            TextBox55.Text = Replace(TextBox55.Text, "<br>", vbCrLf)
            TextBox56.Text = Replace(TextBox56.Text, "<br>", vbCrLf)
            TextBox57.Text = Replace(TextBox57.Text, "<br>", vbCrLf)
            TextBox58.Text = Replace(TextBox58.Text, "<br>", vbCrLf)
            TextBox59.Text = Replace(TextBox59.Text, "<br>", vbCrLf)

            ' An empty TextBox21 means no image is copied. The record is still saved, and the
            ' success message still follows.
            If TextBox21.Text <> "" Then
                ' The image goes to Dir\ItemsImage, named by the new ID followed directly by
                ' TextBox24's text. A file already at that name is sent to the Recycle Bin first,
                ' because CopyFile without the overwrite flag throws when the target exists. The
                ' record is already appended at this point. A failed copy therefore leaves the
                ' product saved without its image, shows the exception message, and the list is
                ' still refreshed below.
                Try
                    ' For ID2 = 42, the target name is "42" followed directly by TextBox24's text,
                    ' with no separator added between them.
                    If My.Computer.FileSystem.FileExists(Dir & "\ItemsImage\" & ID2 & TextBox24.Text) Then
                        ' OnlyErrorDialogs shows no progress dialog, and UICancelOption.DoNothing
                        ' keeps a cancelled error dialog from throwing. If the old file survives,
                        ' the CopyFile below throws, because the target still exists, and the
                        ' Catch reports it.
                        My.Computer.FileSystem.DeleteFile(Dir & "\ItemsImage\" & ID2 & TextBox24.Text, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                    End If

                    ' TextBox21 must name an existing file. Otherwise the copy throws, and only
                    ' its message is shown, while the saved record stays in File2.
                    My.Computer.FileSystem.CopyFile(TextBox21.Text, Dir & "\ItemsImage\" & ID2 & TextBox24.Text)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

            End If

            ' This message appears once the record is written, after the image copy has been
            ' tried.
            MsgBox("登録しました。", MsgBoxStyle.Information, "お知らせ")

        Catch ex As Exception
            ' A failure in the tax, price, text or write steps lands here. Exit Sub still lets the
            ' Finally run, so file number 2 is closed, and the list refresh stage is skipped.
            MsgBox(ex.Message)
            Exit Sub

        Finally
            ' Closing here flushes the appended line to File2 before the refresh stage starts. It
            ' also frees file number 2 for the next click.
            FileClose(2)

        End Try

        ' ID2 and TextBox1.Text are read again here. They still hold the values that went into the
        ' record, because TextBox1 was converted in place before the write.
        Try
            ' SelectedItem matches by equality, so this text must exactly equal the list entry for
            ' the new product. That means the ID, a comma, and the name after its full-width
            ' conversion.
            Dim ID2Name = ID2 & "," & Me.TextBox1.Text

            ' Form1 refers to the default instance of that form. ListBox3 and ListBox5 are emptied
            ' before Item_Load runs.
            Form1.ListBox3.Items.Clear()

            Form1.ListBox5.Items.Clear()


            ' Item_Load runs after the two list boxes are cleared, and after the write stage has
            ' closed File2.
            Call Item_Load()

            ' Example: ID 42 with a name typed as "A,B" was stored as "A，B", so the text matched
            ' is "42,A，B". The selection takes effect only if ListBox1 holds an entry equal to
            ' that text.
            Form1.ListBox1.SelectedItem = ID2Name

        Catch ex As Exception
            ' Any failure here comes after the record was written, so the product stays saved even
            ' if the list refresh fails.
            MsgBox(ex.Message)

        End Try

    End Sub


End Class
