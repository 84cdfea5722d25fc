Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Color

Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the form, builds one comma-separated product line, appends it to File2 under the
    ''' next ID, copies the chosen image and selects the new product in the main list. Each stage
    ''' sits in its own Try. Any error shows its message and ends the handler, so the later stages
    ''' do not run.
    ''' </summary>
    Private Sub Button38_Click(sender As Object, e As EventArgs) Handles Button38.Click
        ' The first Try only checks and cleans the input. It rewrites the text fields into a form
        ' that can be stored, then tests required fields, numbers, ranges and row completeness, in
        ' that order. No file is opened inside it, so any Exit Sub or error here leaves File2 and
        ' the image folder unchanged. The text boxes keep whatever replacements were already made.
        Try
            ' A Config1 of "税抜き", or an empty one, shows the tax-excluded mark, matching the
            ' price conversion below. Any other value shows the tax-included mark.
            If Config1 = "税抜き" Or Config1 = "" Then
                ' Label35 is updated on every click, before any check. It therefore follows the
                ' current Config1 even when validation stops the handler a few lines later.
                Label35.Text = "(税抜き)"
            Else
                Label35.Text = "(税込み)"
            End If
            ' Emptiness is tested on the raw text, so a name made only of spaces passes. The name
            ' and category checks run before any replacement, so a refusal here leaves the typed
            ' text exactly as entered.
            If TextBox1.Text = "" Then
                MsgBox("製品の名前は必ず入力してください。", , "お知らせ")
                Exit Sub
            End If
            ' Only whether the category text is empty is tested. Whatever text is present is later
            ' written into the category field of the record as it stands.
            If ComboBox29.Text = "" Then
                MsgBox("製品の分類は必ず入力してください。", , "お知らせ")
                Exit Sub
            End If
            ' The price and the tax rate must be given together, using the same And/Or pairing as
            ' the rows below.
            If TextBox26.Text <> "" And ComboBox30.Text = "" Or TextBox26.Text = "" And ComboBox30.Text <> "" Then
                ' For example, a price of 1000 with no tax rate is refused here. Leaving both
                ' empty is accepted, and the record then gets empty price, counterpart-price and
                ' rate fields.
                MsgBox("販売価格と税率はペアで入力してください。", , "お知らせ")
                Exit Sub
            End If
            ' Commas become full-width because the record below is one comma-separated line. A raw
            ' comma in any of these fields would shift every later field. The text boxes
            ' themselves are changed, so the user sees the replaced characters afterwards.
            TextBox1.Text = Replace(TextBox1.Text, ",", "，")
            ' The three passes (comma, "<>", "#") could run in any order. None of the full-width
            ' replacements contains a character that another pass looks for, so no pass undoes or
            ' changes the work of another.
            TextBox2.Text = Replace(TextBox2.Text, ",", "，")
            TextBox3.Text = Replace(TextBox3.Text, ",", "，")
            TextBox4.Text = Replace(TextBox4.Text, ",", "，")
            ' TextBox55 and TextBox56 also have their line breaks turned into "<br>" later, so
            ' they go through both this cleaning and that one before they reach the record.
            TextBox55.Text = Replace(TextBox55.Text, ",", "，")
            TextBox56.Text = Replace(TextBox56.Text, ",", "，")
            TextBox58.Text = Replace(TextBox58.Text, ",", "，")
            TextBox59.Text = Replace(TextBox59.Text, ",", "，")
            TextBox60.Text = Replace(TextBox60.Text, ",", "，")
            TextBox61.Text = Replace(TextBox61.Text, ",", "，")
            TextBox62.Text = Replace(TextBox62.Text, ",", "，")
            TextBox63.Text = Replace(TextBox63.Text, ",", "，")
            TextBox64.Text = Replace(TextBox64.Text, ",", "，")
            ' "<>" separates the entries inside the ingredient lists and the joined extra texts,
            ' so it is swapped for full-width brackets. A lone "<" or ">" is left as it is.
            TextBox1.Text = Replace(TextBox1.Text, "<>", "＜＞")
            ' Replacing only the pair "<>" is enough because the lists and the extra texts are
            ' split on that two-character sequence. Text such as "a<b" or "x>y" cannot be mistaken
            ' for a separator, so it stays unchanged.
            TextBox2.Text = Replace(TextBox2.Text, "<>", "＜＞")
            TextBox3.Text = Replace(TextBox3.Text, "<>", "＜＞")
            TextBox4.Text = Replace(TextBox4.Text, "<>", "＜＞")
            TextBox55.Text = Replace(TextBox55.Text, "<>", "＜＞")
            TextBox56.Text = Replace(TextBox56.Text, "<>", "＜＞")
            ' For example, an extra text typed as "p<>q" in TextBox58 is stored as "p＜＞q". The
            ' joined extra texts then still hold seven entries and not eight.
            TextBox58.Text = Replace(TextBox58.Text, "<>", "＜＞")
            TextBox59.Text = Replace(TextBox59.Text, "<>", "＜＞")
            TextBox60.Text = Replace(TextBox60.Text, "<>", "＜＞")
            TextBox61.Text = Replace(TextBox61.Text, "<>", "＜＞")
            TextBox62.Text = Replace(TextBox62.Text, "<>", "＜＞")
            TextBox63.Text = Replace(TextBox63.Text, "<>", "＜＞")
            TextBox64.Text = Replace(TextBox64.Text, "<>", "＜＞")
            ' "#" separates the parts of each ingredient entry, so it is swapped for the
            ' full-width sign.
            TextBox1.Text = Replace(TextBox1.Text, "#", "＃")
            TextBox2.Text = Replace(TextBox2.Text, "#", "＃")
            TextBox3.Text = Replace(TextBox3.Text, "#", "＃")
            TextBox4.Text = Replace(TextBox4.Text, "#", "＃")
            TextBox55.Text = Replace(TextBox55.Text, "#", "＃")
            TextBox56.Text = Replace(TextBox56.Text, "#", "＃")
            TextBox58.Text = Replace(TextBox58.Text, "#", "＃")
            TextBox59.Text = Replace(TextBox59.Text, "#", "＃")
            TextBox60.Text = Replace(TextBox60.Text, "#", "＃")
            TextBox61.Text = Replace(TextBox61.Text, "#", "＃")
            TextBox62.Text = Replace(TextBox62.Text, "#", "＃")
            TextBox63.Text = Replace(TextBox63.Text, "#", "＃")
            TextBox64.Text = Replace(TextBox64.Text, "#", "＃")
            ' Blend-kind texts are written into the "#"-separated entries, so they get the same
            ' three replacements as the text fields.
            HaigoKind1.Text = Replace(HaigoKind1.Text, ",", "，")
            ' HaigoKind1 to HaigoKind20 belong to the twenty dough rows in order. The filling rows
            ' put a dough amount in that place instead, and that amount is a digit-checked numeric
            ' field, so it needs no such cleaning.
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
            ' An untouched blend kind such as "A,B<>C" becomes "A，B＜＞C" after the comma and
            ' bracket passes. It keeps that form both in the form and in the record.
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
            ' After this pass a kind such as "x#y" reads "x＃y". Each dough entry therefore still
            ' splits on "#" into exactly nine parts, whatever the user typed.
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
            '空文字除きカンマチェック
            Dim NumericInputs As String = ""
            ' Only the numeric fields are gathered. The joined text is tested character by
            ' character, so the message cannot name the field that holds the bad character.
            NumericInputs &= TextBox5.Text
            ' The dough amounts come first, then the split weight, the price, the ratio, the
            ' filling boxes and the packaging counts. The order only changes where in the joined
            ' text a bad character sits, not whether the test fails.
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
            ' The price joins the digit test, so "1,000" is refused because of its comma. The
            ' price text is not in the comma replacement above, and a comma left in it would split
            ' the record.
            NumericInputs &= TextBox26.Text
            NumericInputs &= TextBox57.Text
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
            NumericInputs &= TextBox50.Text
            ' The packaging counts TextBox65 to TextBox69 take part in this digit test, but no
            ' zero check covers them later, so a count of "0" is accepted.
            NumericInputs &= TextBox65.Text
            NumericInputs &= TextBox66.Text
            NumericInputs &= TextBox67.Text
            NumericInputs &= TextBox68.Text
            NumericInputs &= TextBox69.Text
            ' Decimal points, half-width and full-width, are removed so "12.5" leaves only digits.
            ' Every remaining character must then be a digit, which rejects minus signs, spaces,
            ' commas and forms such as "1E3". A value like "1.2.3" still passes here and is left
            ' to the IsNumeric checks below.
            NumericInputs = Replace(NumericInputs, ".", "") '.は除外
            NumericInputs = Replace(NumericInputs, "．", "") '.は除外
            ' For example, "12.5" in TextBox5 and "3" in TextBox6 join to "12.53". That becomes
            ' "1253" once the dot is removed, and it passes. With every numeric field empty, the
            ' joined text is empty and the loop is skipped.
            If NumericInputs <> "" Then
                Dim NumericChars As Char()
                NumericChars = NumericInputs.ToCharArray()
                ' The loop stops at the first failing character. In "12a4" the "a" shows the
                ' message and ends the handler, and the later characters are never looked at.
                For i As Integer = 0 To NumericChars.Length - 1
                    ' Char.IsDigit accepts any Unicode decimal digit, so full-width digits pass
                    ' this test too.
                    If Char.IsDigit(NumericChars(i)) Then

                    Else
                        ' Because the joined text is tested, one message covers every field. It
                        ' states both rules, zero or more for amounts and above zero for weight
                        ' and price, without saying which field failed.
                        System.Windows.Forms.MessageBox.Show("配合量などには0以上の数字以外は入力できません。また、分割重量と販売価格には0より大きい数字以外は入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                        ' Exit Sub here ends the whole handler, not only the loop, so no later
                        ' check runs after the first bad character.
                        Exit Sub
                    End If
                Next
            End If
            ' An empty field passes here. Whether a field is required is decided by the pairing
            ' checks further down.
            If TextBox5.Text <> "" And IsNumeric(TextBox5.Text) = False Then
                ' For example, "1.2.3" passes the digit test once its dots are removed, but
                ' IsNumeric refuses it here, and the message begins with "1.2.3".
                System.Windows.Forms.MessageBox.Show(TextBox5.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Each field is checked in turn with the same two conditions. The first failing field
            ' stops the handler, so only one bad value is reported per click.
            If TextBox6.Text <> "" And IsNumeric(TextBox6.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox6.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox7.Text <> "" And IsNumeric(TextBox7.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox7.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox8.Text <> "" And IsNumeric(TextBox8.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox8.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox9.Text <> "" And IsNumeric(TextBox9.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox9.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox10.Text <> "" And IsNumeric(TextBox10.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox10.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox11.Text <> "" And IsNumeric(TextBox11.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox11.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox12.Text <> "" And IsNumeric(TextBox12.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox12.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox13.Text <> "" And IsNumeric(TextBox13.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox13.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox14.Text <> "" And IsNumeric(TextBox14.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox14.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox15.Text <> "" And IsNumeric(TextBox15.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox15.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox16.Text <> "" And IsNumeric(TextBox16.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox16.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox17.Text <> "" And IsNumeric(TextBox17.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox17.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox18.Text <> "" And IsNumeric(TextBox18.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox18.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox19.Text <> "" And IsNumeric(TextBox19.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox19.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The five extra dough rows are checked between TextBox19 and TextBox20, in the order
            ' of the rows they belong to.
            If TextBox19_1.Text <> "" And IsNumeric(TextBox19_1.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox19_1.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox19_2.Text <> "" And IsNumeric(TextBox19_2.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox19_2.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox19_3.Text <> "" And IsNumeric(TextBox19_3.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox19_3.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox19_4.Text <> "" And IsNumeric(TextBox19_4.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox19_4.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox19_5.Text <> "" And IsNumeric(TextBox19_5.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox19_5.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            ' TextBox20 holds the split weight. Its zero test comes later and compares the text as
            ' a number, which depends on this check having passed first.
            If TextBox20.Text <> "" And IsNumeric(TextBox20.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox20.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox26.Text <> "" And IsNumeric(TextBox26.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox26.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox27.Text <> "" And IsNumeric(TextBox27.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox27.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox28.Text <> "" And IsNumeric(TextBox28.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox28.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox29.Text <> "" And IsNumeric(TextBox29.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox29.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox30.Text <> "" And IsNumeric(TextBox30.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox30.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox31.Text <> "" And IsNumeric(TextBox31.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox31.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox32.Text <> "" And IsNumeric(TextBox32.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox32.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox33.Text <> "" And IsNumeric(TextBox33.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox33.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox34.Text <> "" And IsNumeric(TextBox34.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox34.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox35.Text <> "" And IsNumeric(TextBox35.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox35.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox36.Text <> "" And IsNumeric(TextBox36.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox36.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox37.Text <> "" And IsNumeric(TextBox37.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox37.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox38.Text <> "" And IsNumeric(TextBox38.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox38.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox39.Text <> "" And IsNumeric(TextBox39.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox39.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox40.Text <> "" And IsNumeric(TextBox40.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox40.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox41.Text <> "" And IsNumeric(TextBox41.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox41.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox42.Text <> "" And IsNumeric(TextBox42.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox42.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox43.Text <> "" And IsNumeric(TextBox43.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox43.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox44.Text <> "" And IsNumeric(TextBox44.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox44.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox45.Text <> "" And IsNumeric(TextBox45.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox45.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox46.Text <> "" And IsNumeric(TextBox46.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox46.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox47.Text <> "" And IsNumeric(TextBox47.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox47.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox48.Text <> "" And IsNumeric(TextBox48.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox48.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox49.Text <> "" And IsNumeric(TextBox49.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox49.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox50.Text <> "" And IsNumeric(TextBox50.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox50.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            ' TextBox57 is tested after the filling fields. When several fields are bad, the one
            ' reported first is a dough or filling field, not the ratio.
            If TextBox57.Text <> "" And IsNumeric(TextBox57.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox57.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            ' These are the packaging counts. An empty count passes here, and its pairing with the
            ' matching combo box is checked further down.
            If TextBox65.Text <> "" And IsNumeric(TextBox65.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox65.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox66.Text <> "" And IsNumeric(TextBox66.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox66.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox67.Text <> "" And IsNumeric(TextBox67.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox67.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox68.Text <> "" And IsNumeric(TextBox68.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox68.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox69.Text <> "" And IsNumeric(TextBox69.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox69.Text & "は、数字ではありません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The finished weight ratio is the only numeric field that must always be filled.
            If TextBox57.Text = "" Then
                System.Windows.Forms.MessageBox.Show("仕上り重量比は、必ず入力してください。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The text is compared as a number, which relies on the checks above having proven it
            ' numeric. The bounds 1 and 100 are themselves accepted.
            If TextBox57.Text > 100 Or TextBox57.Text < 1 Then
                ' For example, "0.5" is refused as below 1, "1" and "100" pass, and "100.5" is
                ' refused as above 100.
                System.Windows.Forms.MessageBox.Show("仕上り重量比は、1以上100以下の数字でなくてはなりません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The digit check already rejects "-", so in effect this test only refuses zero, such
            ' as "0" or "0.0".
            If TextBox20.Text <> "" Then
                If TextBox20.Text <= 0 Then
                    ' For example, "0" and "0.00" are refused here, while "0.5" and "250" pass.
                    System.Windows.Forms.MessageBox.Show("分割重量は、1以上の数字でなくてはなりません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            ' Only a value equal to zero is refused here; negatives were stopped by the digit
            ' check.
            If TextBox26.Text <> "" Then
                If TextBox26.Text = 0 Then
                    ' For example, "0", "00" and "0.0" all equal zero in the numeric comparison
                    ' and are refused.
                    System.Windows.Forms.MessageBox.Show("販売価格は、1以上の数字でなくてはなりません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            ' And binds tighter than Or in VB, so this reads as (material chosen and amount empty)
            ' or (material empty and amount given). Exactly one of the pair filled is an error;
            ' both or neither is accepted.
            If ComboBox1.Text <> "" And TextBox5.Text = "" Or ComboBox1.Text = "" And TextBox5.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The same pair rule runs for each dough row in order: ComboBox2 with TextBox6 through
            ' ComboBox15 with TextBox19, then ComboBox15_1 to ComboBox15_5 with TextBox19_1 to
            ' TextBox19_5. The first failing row stops the handler.
            If ComboBox2.Text <> "" And TextBox6.Text = "" Or ComboBox2.Text = "" And TextBox6.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox3.Text <> "" And TextBox7.Text = "" Or ComboBox3.Text = "" And TextBox7.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox4.Text <> "" And TextBox8.Text = "" Or ComboBox4.Text = "" And TextBox8.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox5.Text <> "" And TextBox9.Text = "" Or ComboBox5.Text = "" And TextBox9.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox6.Text <> "" And TextBox10.Text = "" Or ComboBox6.Text = "" And TextBox10.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox7.Text <> "" And TextBox11.Text = "" Or ComboBox7.Text = "" And TextBox11.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox8.Text <> "" And TextBox12.Text = "" Or ComboBox8.Text = "" And TextBox12.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox9.Text <> "" And TextBox13.Text = "" Or ComboBox9.Text = "" And TextBox13.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox10.Text <> "" And TextBox14.Text = "" Or ComboBox10.Text = "" And TextBox14.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox11.Text <> "" And TextBox15.Text = "" Or ComboBox11.Text = "" And TextBox15.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox12.Text <> "" And TextBox16.Text = "" Or ComboBox12.Text = "" And TextBox16.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox13.Text <> "" And TextBox17.Text = "" Or ComboBox13.Text = "" And TextBox17.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox14.Text <> "" And TextBox18.Text = "" Or ComboBox14.Text = "" And TextBox18.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15.Text <> "" And TextBox19.Text = "" Or ComboBox15.Text = "" And TextBox19.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The extra rows use the same suffix on both controls. ComboBox15_1 pairs with
            ' TextBox19_1, and so on up to _5.
            If ComboBox15_1.Text <> "" And TextBox19_1.Text = "" Or ComboBox15_1.Text = "" And TextBox19_1.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_2.Text <> "" And TextBox19_2.Text = "" Or ComboBox15_2.Text = "" And TextBox19_2.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_3.Text <> "" And TextBox19_3.Text = "" Or ComboBox15_3.Text = "" And TextBox19_3.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_4.Text <> "" And TextBox19_4.Text = "" Or ComboBox15_4.Text = "" And TextBox19_4.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_5.Text <> "" And TextBox19_5.Text = "" Or ComboBox15_5.Text = "" And TextBox19_5.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Rows 16 to 20 of the blend kinds pair with ComboBox15_1 to ComboBox15_5. A kind
            ' needs a material in the same row, and a row with only an amount was already rejected
            ' above.
            If ComboBox1.Text = "" And HaigoKind1.Text <> "" Then
                ' A kind without a material is refused. A material without a kind is accepted and
                ' writes an empty fourth part in its entry.
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Kinds 1 to 15 pair with ComboBox1 to ComboBox15 by the same number. Only the
            ' material combo is tested here, because the pair rule above already ties the amount
            ' to it.
            If ComboBox2.Text = "" And HaigoKind2.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox3.Text = "" And HaigoKind3.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox4.Text = "" And HaigoKind4.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox5.Text = "" And HaigoKind5.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox6.Text = "" And HaigoKind6.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox7.Text = "" And HaigoKind7.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox8.Text = "" And HaigoKind8.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox9.Text = "" And HaigoKind9.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox10.Text = "" And HaigoKind10.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox11.Text = "" And HaigoKind11.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox12.Text = "" And HaigoKind12.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox13.Text = "" And HaigoKind13.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox14.Text = "" And HaigoKind14.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15.Text = "" And HaigoKind15.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            ' From here the kind number runs fifteen ahead of the combo suffix: HaigoKind16 goes
            ' with ComboBox15_1, and HaigoKind20 goes with ComboBox15_5.
            If ComboBox15_1.Text = "" And HaigoKind16.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_2.Text = "" And HaigoKind17.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_3.Text = "" And HaigoKind18.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_4.Text = "" And HaigoKind19.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_5.Text = "" And HaigoKind20.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Each filling row has three parts: the material, its amount and the dough amount.
            ' Either all three or none must be filled.
            If (((ComboBox16.Text <> "" And TextBox27.Text <> "" And TextBox28.Text <> "") Or (ComboBox16.Text = "" And TextBox27.Text = "" And TextBox28.Text = ""))) = False Then
                ' For example, a filling row with a material and an amount but no dough amount is
                ' refused, because it is neither fully filled nor fully empty.
                System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Filling rows run from ComboBox16 to ComboBox27, each with two text boxes: TextBox27
            ' and TextBox28 for the first row, up to TextBox49 and TextBox50 for the twelfth. The
            ' first box holds the amount and the second the dough amount.
            If (((ComboBox17.Text <> "" And TextBox29.Text <> "" And TextBox30.Text <> "") Or (ComboBox17.Text = "" And TextBox29.Text = "" And TextBox30.Text = ""))) = False Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If (((ComboBox18.Text <> "" And TextBox31.Text <> "" And TextBox32.Text <> "") Or (ComboBox18.Text = "" And TextBox31.Text = "" And TextBox32.Text = ""))) = False Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If (((ComboBox19.Text <> "" And TextBox33.Text <> "" And TextBox34.Text <> "") Or (ComboBox19.Text = "" And TextBox33.Text = "" And TextBox34.Text = ""))) = False Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If (((ComboBox20.Text <> "" And TextBox35.Text <> "" And TextBox36.Text <> "") Or (ComboBox20.Text = "" And TextBox35.Text = "" And TextBox36.Text = ""))) = False Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If (((ComboBox21.Text <> "" And TextBox37.Text <> "" And TextBox38.Text <> "") Or (ComboBox21.Text = "" And TextBox37.Text = "" And TextBox38.Text = ""))) = False Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If (((ComboBox22.Text <> "" And TextBox39.Text <> "" And TextBox40.Text <> "") Or (ComboBox22.Text = "" And TextBox39.Text = "" And TextBox40.Text = ""))) = False Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If (((ComboBox23.Text <> "" And TextBox41.Text <> "" And TextBox42.Text <> "") Or (ComboBox23.Text = "" And TextBox41.Text = "" And TextBox42.Text = ""))) = False Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If (((ComboBox24.Text <> "" And TextBox43.Text <> "" And TextBox44.Text <> "") Or (ComboBox24.Text = "" And TextBox43.Text = "" And TextBox44.Text = ""))) = False Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If (((ComboBox25.Text <> "" And TextBox45.Text <> "" And TextBox46.Text <> "") Or (ComboBox25.Text = "" And TextBox45.Text = "" And TextBox46.Text = ""))) = False Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If (((ComboBox26.Text <> "" And TextBox47.Text <> "" And TextBox48.Text <> "") Or (ComboBox26.Text = "" And TextBox47.Text = "" And TextBox48.Text = ""))) = False Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If (((ComboBox27.Text <> "" And TextBox49.Text <> "" And TextBox50.Text <> "") Or (ComboBox27.Text = "" And TextBox49.Text = "" And TextBox50.Text = ""))) = False Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Packaging rows follow the same pair rule, with a count in place of an amount.
            If ComboBox31.Text <> "" And TextBox65.Text = "" Or ComboBox31.Text = "" And TextBox65.Text <> "" Then
                ' For example, a packaging item chosen with an empty count, or a count typed with
                ' no item, stops the handler here.
                System.Windows.Forms.MessageBox.Show("包材等とその個数(枚数)は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Packaging rows pair ComboBox31 to ComboBox35 with TextBox65 to TextBox69 by
            ' position.
            If ComboBox32.Text <> "" And TextBox66.Text = "" Or ComboBox32.Text = "" And TextBox66.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("包材等とその個数(枚数)は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox33.Text <> "" And TextBox67.Text = "" Or ComboBox33.Text = "" And TextBox67.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("包材等とその個数(枚数)は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox34.Text <> "" And TextBox68.Text = "" Or ComboBox34.Text = "" And TextBox68.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("包材等とその個数(枚数)は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox35.Text <> "" And TextBox69.Text = "" Or ComboBox35.Text = "" And TextBox69.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("包材等とその個数(枚数)は必ずペアで入力してください", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox20.Text <> "" Then
                ' CDbl makes the comparison numeric, so "00" and "0.0" are caught as zero as well.
                If CDbl(TextBox20.Text) = "0" Then
                    ' This test converts with CDbl before comparing. The earlier zero tests
                    ' compared the text directly. Both treat the value as a number, and either one
                    ' refusing ends the handler.
                    System.Windows.Forms.MessageBox.Show("分割重量、販売価格には0より大きい数字以外は入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            ' The price and the split weight share one message here, so it names the pair rather
            ' than the field that held zero.
            If TextBox26.Text <> "" Then
                If CDbl(TextBox26.Text) = "0" Then
                    System.Windows.Forms.MessageBox.Show("分割重量、販売価格には0より大きい数字以外は入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            ' These dough amounts are divisors, as the message states, so zero is refused in every
            ' filled row.
            If TextBox28.Text <> "" Then
                ' Only the second box of each filling row, the dough amount, is tested for zero.
                ' The amount in the first box, such as TextBox27, may be "0".
                If CDbl(TextBox28.Text) = "0" Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            ' The test repeats for TextBox30, TextBox32 and so on up to TextBox50, one per filling
            ' row, in row order. The first zero found stops the handler.
            If TextBox30.Text <> "" Then
                If CDbl(TextBox30.Text) = "0" Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If TextBox32.Text <> "" Then
                If CDbl(TextBox32.Text) = "0" Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If TextBox34.Text <> "" Then
                If CDbl(TextBox34.Text) = "0" Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If TextBox36.Text <> "" Then
                If CDbl(TextBox36.Text) = "0" Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If TextBox38.Text <> "" Then
                If CDbl(TextBox38.Text) = "0" Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If TextBox40.Text <> "" Then
                If CDbl(TextBox40.Text) = "0" Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If TextBox42.Text <> "" Then
                If CDbl(TextBox42.Text) = "0" Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If TextBox44.Text <> "" Then
                If CDbl(TextBox44.Text) = "0" Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If TextBox46.Text <> "" Then
                If CDbl(TextBox46.Text) = "0" Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If TextBox48.Text <> "" Then
                If CDbl(TextBox48.Text) = "0" Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If TextBox50.Text <> "" Then
                If CDbl(TextBox50.Text) = "0" Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            Dim NumCheck As Double
            ' Each CDbl runs only to prove that the value converts to Double inside this Try. A
            ' failure goes to the catch and stops before any file is touched. The converted value
            ' itself is never used.
            If TextBox5.Text <> "" Then
                ' These conversions cover the dough amounts, the split weight, the price and the
                ' filling boxes. They do not cover TextBox57 or the packaging counts TextBox65 to
                ' TextBox69.
                NumCheck = CDbl(TextBox5.Text)
            End If
            If TextBox6.Text <> "" Then
                NumCheck = CDbl(TextBox6.Text)
            End If
            If TextBox7.Text <> "" Then
                NumCheck = CDbl(TextBox7.Text)
            End If
            If TextBox8.Text <> "" Then
                NumCheck = CDbl(TextBox8.Text)
            End If
            If TextBox9.Text <> "" Then
                NumCheck = CDbl(TextBox9.Text)
            End If
            If TextBox10.Text <> "" Then
                NumCheck = CDbl(TextBox10.Text)
            End If
            If TextBox11.Text <> "" Then
                NumCheck = CDbl(TextBox11.Text)
            End If
            If TextBox12.Text <> "" Then
                NumCheck = CDbl(TextBox12.Text)
            End If
            If TextBox13.Text <> "" Then
                NumCheck = CDbl(TextBox13.Text)
            End If
            If TextBox14.Text <> "" Then
                NumCheck = CDbl(TextBox14.Text)
            End If
            If TextBox15.Text <> "" Then
                NumCheck = CDbl(TextBox15.Text)
            End If
            If TextBox16.Text <> "" Then
                NumCheck = CDbl(TextBox16.Text)
            End If
            If TextBox17.Text <> "" Then
                NumCheck = CDbl(TextBox17.Text)
            End If
            If TextBox18.Text <> "" Then
                NumCheck = CDbl(TextBox18.Text)
            End If
            If TextBox19.Text <> "" Then
                NumCheck = CDbl(TextBox19.Text)
            End If
            If TextBox19_1.Text <> "" Then
                NumCheck = CDbl(TextBox19_1.Text)
            End If
            If TextBox19_2.Text <> "" Then
                NumCheck = CDbl(TextBox19_2.Text)
            End If
            If TextBox19_3.Text <> "" Then
                NumCheck = CDbl(TextBox19_3.Text)
            End If
            If TextBox19_4.Text <> "" Then
                NumCheck = CDbl(TextBox19_4.Text)
            End If
            If TextBox19_5.Text <> "" Then
                NumCheck = CDbl(TextBox19_5.Text)
            End If
            If TextBox20.Text <> "" Then
                NumCheck = CDbl(TextBox20.Text)
            End If
            If TextBox26.Text <> "" Then
                NumCheck = CDbl(TextBox26.Text)
            End If
            If TextBox27.Text <> "" Then
                NumCheck = CDbl(TextBox27.Text)
            End If
            If TextBox28.Text <> "" Then
                NumCheck = CDbl(TextBox28.Text)
            End If
            If TextBox29.Text <> "" Then
                NumCheck = CDbl(TextBox29.Text)
            End If
            If TextBox30.Text <> "" Then
                NumCheck = CDbl(TextBox30.Text)
            End If
            If TextBox31.Text <> "" Then
                NumCheck = CDbl(TextBox31.Text)
            End If
            If TextBox32.Text <> "" Then
                NumCheck = CDbl(TextBox32.Text)
            End If
            If TextBox33.Text <> "" Then
                NumCheck = CDbl(TextBox33.Text)
            End If
            If TextBox34.Text <> "" Then
                NumCheck = CDbl(TextBox34.Text)
            End If
            If TextBox35.Text <> "" Then
                NumCheck = CDbl(TextBox35.Text)
            End If
            If TextBox36.Text <> "" Then
                NumCheck = CDbl(TextBox36.Text)
            End If
            If TextBox37.Text <> "" Then
                NumCheck = CDbl(TextBox37.Text)
            End If
            If TextBox38.Text <> "" Then
                NumCheck = CDbl(TextBox38.Text)
            End If
            If TextBox39.Text <> "" Then
                NumCheck = CDbl(TextBox39.Text)
            End If
            If TextBox40.Text <> "" Then
                NumCheck = CDbl(TextBox40.Text)
            End If
            If TextBox41.Text <> "" Then
                NumCheck = CDbl(TextBox41.Text)
            End If
            If TextBox42.Text <> "" Then
                NumCheck = CDbl(TextBox42.Text)
            End If
            If TextBox43.Text <> "" Then
                NumCheck = CDbl(TextBox43.Text)
            End If
            If TextBox44.Text <> "" Then
                NumCheck = CDbl(TextBox44.Text)
            End If
            If TextBox45.Text <> "" Then
                NumCheck = CDbl(TextBox45.Text)
            End If
            If TextBox46.Text <> "" Then
                NumCheck = CDbl(TextBox46.Text)
            End If
            If TextBox47.Text <> "" Then
                NumCheck = CDbl(TextBox47.Text)
            End If
            If TextBox48.Text <> "" Then
                NumCheck = CDbl(TextBox48.Text)
            End If
            If TextBox49.Text <> "" Then
                NumCheck = CDbl(TextBox49.Text)
            End If
            If TextBox50.Text <> "" Then
                NumCheck = CDbl(TextBox50.Text)
            End If
        Catch ex As Exception
            ' Every failure in this block, conversion errors included, ends here before any data
            ' file is opened.
            MsgBox(ex.Message)
            ' Leaving here stops the later stages from running. The text boxes keep the
            ' replacements made above, so a second click starts from the already-cleaned text.
            Exit Sub
        End Try
        ' The second Try finds the next product ID from File2. File, Dir and File2 are not
        ' declared in this method. File must exist for registration to go on, but File2 may be
        ' missing.
        Try
            ' The raw-material data file must exist before a product can be registered. The data
            ' folder is created when it is missing.
            If My.Computer.FileSystem.FileExists(File) = False Then
                MsgBox("原材料データファイルが未登録です", , "お知らせ")
                Exit Sub
            End If
            ' This runs after the raw-material test, so with no raw-material file the handler
            ' stops before the folder is created.
            If My.Computer.FileSystem.DirectoryExists(Dir) = False Then
                My.Computer.FileSystem.CreateDirectory(Dir)
            End If
            ' When File2 exists it is read to the end to find the last ID. When it does not exist,
            ' numbering starts at 1.
            If My.Computer.FileSystem.FileExists(File2) Then
                Try
                    ' File number 1 is a VB runtime file handle. FileOpen throws if that number is
                    ' already open, and the inner catch then reports the error and ends the
                    ' handler.
                    FileOpen(1, File2, OpenMode.Input)
                    ' On an empty file the loop body would never run. Jumping to st1 sets ID2 to
                    ' 1, then the Loop test sees EOF and ends, so an empty product file still
                    ' accepts a new product.
                    If EOF(1) Then
                        ID2 = 1
                        GoTo st1 'ID2を削りこんだ場合に、ItemsData.csvが空になる時があるため、空の場合に無理やりID2を1にして登録出来るようにする
                    End If
                    Do Until EOF(1) = True
                        ' LineInput returns one line without its line break. Each pass overwrites
                        ' StrBuff2, so only the last line's content survives the loop.
                        StrBuff2 = LineInput(1)
                        ' Each line's first comma field is taken as its ID, so after the loop ID2
                        ' is one more than the ID on the last line. For example, a last line
                        ' starting "41," gives 42. The order of the lines decides the next ID, not
                        ' the largest value in the file. A blank line or a non-numeric first field
                        ' throws here, and the registration ends in the catch below.
                        Dim IDstock As Integer = Split(StrBuff2, ",")(0)
                        ' If the last ID is the largest Integer value, adding one overflows and
                        ' throws. The inner catch then ends the registration before anything is
                        ' written.
                        ID2 = IDstock + 1
' The label sits at the end of the loop body, so the jump from the empty-file test skips the read
' and lands on the Until test.
st1:
                    Loop
                Catch ex As Exception
                    ' Any read or parse error is reported and the handler ends. The Finally below
                    ' still runs before the method returns.
                    Call MsgBox(ex.Message)
                    Exit Sub
                Finally
                    ' File number 1 is closed even when the catch above leaves through Exit Sub.
                    FileClose(1)
                End Try
            Else
                ' With no product file yet, numbering starts at 1.
                ID2 = 1
            End If
            ' This capacity test runs after File2 is closed and before any list is built. A
            ' refusal therefore leaves File2 and the image folder unchanged.
            If Len(ID2) = 5 Then
                MsgBox("商品登録の容量を超えました", vbInformation, "お知らせ")
                Exit Sub
            End If
        Catch ex As Exception
            ' This outer catch covers the file tests, the folder creation and the capacity test.
            ' An error in any of them ends the handler before anything is appended.
            Call MsgBox(ex.Message)
            Exit Sub
        End Try

        ' The third Try builds the dough, filling and packaging lists into Haigo, Haigo2 and
        ' Haigo3, which the writing stage puts into the record. An error here ends the handler
        ' before File2 is opened for append.
        Try
            ' Haigo is not declared in this method and keeps its value between clicks, so it is
            ' reset before each build. The same holds for Haigo2 and Haigo3.
            Haigo = ""
            ' Empty rows are skipped with no placeholder, so a list holds only filled rows and
            ' entry positions need not match row numbers. For example, rows 1 and 3 filled give
            ' two entries, the second being row 3.
            If ComboBox1.Text <> "" Then
                ' The combo text is split on "," and only the first two parts are used. A text
                ' with no comma has no second part, so reading it throws and the catch ends the
                ' registration.
                Dim SplitString1 As String() = Split(ComboBox1.Text, ",")
                ' Contains is case-sensitive, so only an upper-case "J" anywhere in the code
                ' causes the trim.
                If SplitString1(0).Contains("J") Then
                    ' A material code containing "J" shows its name with JikaAddWord appended in
                    ' the list, and that suffix is cut off before storing. The combo text must
                    ' have the form "code,name" with the name ending in the suffix; otherwise
                    ' Remove throws and the catch below aborts the registration.
                    SplitString1(1) = SplitString1(1).Remove(SplitString1(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                ' Each entry has nine "#"-separated parts: code, name, amount, blend kind and five
                ' empty parts. The first row has no "<>" prefix; every later row starts with one.
                Haigo &= SplitString1(0) & "#" & SplitString1(1) & "#" & TextBox5.Text & "#" & HaigoKind1.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox2.Text <> "" Then
                Dim SplitString2 As String() = Split(ComboBox2.Text, ",")
                If SplitString2(0).Contains("J") Then
                    ' Remove starts at the name length minus the suffix length and deletes that
                    ' many characters. The trailing characters are cut by count alone, without
                    ' checking that they equal JikaAddWord.
                    SplitString2(1) = SplitString2(1).Remove(SplitString2(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                ' For example, with row 1 empty and rows 2 and 3 filled, the list is built as
                ' "<>c2#n2#10#k2#####<>c3#n3#5######". The trim below turns it into
                ' "c2#n2#10#k2#####<>c3#n3#5######".
                Haigo &= "<>" & SplitString2(0) & "#" & SplitString2(1) & "#" & TextBox6.Text & "#" & HaigoKind2.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox3.Text <> "" Then
                Dim SplitString3 As String() = Split(ComboBox3.Text, ",")
                If SplitString3(0).Contains("J") Then
                    SplitString3(1) = SplitString3(1).Remove(SplitString3(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                ' Rows 3 to 15 repeat this pattern, each taking its amount from TextBox7 to
                ' TextBox19 and its kind from HaigoKind3 to HaigoKind15 by row number.
                Haigo &= "<>" & SplitString3(0) & "#" & SplitString3(1) & "#" & TextBox7.Text & "#" & HaigoKind3.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox4.Text <> "" Then
                Dim SplitString4 As String() = Split(ComboBox4.Text, ",")
                If SplitString4(0).Contains("J") Then
                    SplitString4(1) = SplitString4(1).Remove(SplitString4(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & SplitString4(0) & "#" & SplitString4(1) & "#" & TextBox8.Text & "#" & HaigoKind4.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox5.Text <> "" Then
                Dim SplitString5 As String() = Split(ComboBox5.Text, ",")
                If SplitString5(0).Contains("J") Then
                    SplitString5(1) = SplitString5(1).Remove(SplitString5(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & SplitString5(0) & "#" & SplitString5(1) & "#" & TextBox9.Text & "#" & HaigoKind5.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox6.Text <> "" Then
                Dim SplitString6 As String() = Split(ComboBox6.Text, ",")
                If SplitString6(0).Contains("J") Then
                    SplitString6(1) = SplitString6(1).Remove(SplitString6(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & SplitString6(0) & "#" & SplitString6(1) & "#" & TextBox10.Text & "#" & HaigoKind6.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox7.Text <> "" Then
                Dim SplitString7 As String() = Split(ComboBox7.Text, ",")
                If SplitString7(0).Contains("J") Then
                    SplitString7(1) = SplitString7(1).Remove(SplitString7(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & SplitString7(0) & "#" & SplitString7(1) & "#" & TextBox11.Text & "#" & HaigoKind7.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox8.Text <> "" Then
                Dim SplitString8 As String() = Split(ComboBox8.Text, ",")
                If SplitString8(0).Contains("J") Then
                    SplitString8(1) = SplitString8(1).Remove(SplitString8(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & SplitString8(0) & "#" & SplitString8(1) & "#" & TextBox12.Text & "#" & HaigoKind8.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox9.Text <> "" Then
                Dim SplitString9 As String() = Split(ComboBox9.Text, ",")
                If SplitString9(0).Contains("J") Then
                    SplitString9(1) = SplitString9(1).Remove(SplitString9(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & SplitString9(0) & "#" & SplitString9(1) & "#" & TextBox13.Text & "#" & HaigoKind9.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox10.Text <> "" Then
                Dim SplitString10 As String() = Split(ComboBox10.Text, ",")
                If SplitString10(0).Contains("J") Then
                    SplitString10(1) = SplitString10(1).Remove(SplitString10(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & SplitString10(0) & "#" & SplitString10(1) & "#" & TextBox14.Text & "#" & HaigoKind10.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox11.Text <> "" Then
                Dim SplitString11 As String() = Split(ComboBox11.Text, ",")
                If SplitString11(0).Contains("J") Then
                    SplitString11(1) = SplitString11(1).Remove(SplitString11(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & SplitString11(0) & "#" & SplitString11(1) & "#" & TextBox15.Text & "#" & HaigoKind11.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox12.Text <> "" Then
                Dim SplitString12 As String() = Split(ComboBox12.Text, ",")
                If SplitString12(0).Contains("J") Then
                    SplitString12(1) = SplitString12(1).Remove(SplitString12(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & SplitString12(0) & "#" & SplitString12(1) & "#" & TextBox16.Text & "#" & HaigoKind12.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox13.Text <> "" Then
                Dim SplitString13 As String() = Split(ComboBox13.Text, ",")
                If SplitString13(0).Contains("J") Then
                    SplitString13(1) = SplitString13(1).Remove(SplitString13(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & SplitString13(0) & "#" & SplitString13(1) & "#" & TextBox17.Text & "#" & HaigoKind13.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox14.Text <> "" Then
                Dim SplitString14 As String() = Split(ComboBox14.Text, ",")
                If SplitString14(0).Contains("J") Then
                    SplitString14(1) = SplitString14(1).Remove(SplitString14(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & SplitString14(0) & "#" & SplitString14(1) & "#" & TextBox18.Text & "#" & HaigoKind14.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox15.Text <> "" Then
                Dim SplitString15 As String() = Split(ComboBox15.Text, ",")
                If SplitString15(0).Contains("J") Then
                    SplitString15(1) = SplitString15(1).Remove(SplitString15(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & SplitString15(0) & "#" & SplitString15(1) & "#" & TextBox19.Text & "#" & HaigoKind15.Text & "#" & "#" & "#" & "#" & "#"
            End If
            ' The five extra rows reuse the pattern, with TextBox19_1 to TextBox19_5 as amounts
            ' and HaigoKind16 to HaigoKind20 as kinds. Their entries are appended after row 15.
            If ComboBox15_1.Text <> "" Then
                Dim SplitString16 As String() = Split(ComboBox15_1.Text, ",")
                If SplitString16(0).Contains("J") Then
                    SplitString16(1) = SplitString16(1).Remove(SplitString16(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & SplitString16(0) & "#" & SplitString16(1) & "#" & TextBox19_1.Text & "#" & HaigoKind16.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox15_2.Text <> "" Then
                Dim SplitString17 As String() = Split(ComboBox15_2.Text, ",")
                If SplitString17(0).Contains("J") Then
                    SplitString17(1) = SplitString17(1).Remove(SplitString17(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & SplitString17(0) & "#" & SplitString17(1) & "#" & TextBox19_2.Text & "#" & HaigoKind17.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox15_3.Text <> "" Then
                Dim SplitString18 As String() = Split(ComboBox15_3.Text, ",")
                If SplitString18(0).Contains("J") Then
                    SplitString18(1) = SplitString18(1).Remove(SplitString18(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & SplitString18(0) & "#" & SplitString18(1) & "#" & TextBox19_3.Text & "#" & HaigoKind18.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox15_4.Text <> "" Then
                Dim SplitString19 As String() = Split(ComboBox15_4.Text, ",")
                If SplitString19(0).Contains("J") Then
                    SplitString19(1) = SplitString19(1).Remove(SplitString19(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & SplitString19(0) & "#" & SplitString19(1) & "#" & TextBox19_4.Text & "#" & HaigoKind19.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox15_5.Text <> "" Then
                Dim SplitString20 As String() = Split(ComboBox15_5.Text, ",")
                If SplitString20(0).Contains("J") Then
                    SplitString20(1) = SplitString20(1).Remove(SplitString20(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo &= "<>" & SplitString20(0) & "#" & SplitString20(1) & "#" & TextBox19_5.Text & "#" & HaigoKind20.Text & "#" & "#" & "#" & "#" & "#"
            End If
            ' The record is one line, so line breaks become "<br>". CRLF is replaced before CR and
            ' LF alone. Replacing CR first would turn "a CRLF b" into "a<br><br>b" instead of
            ' "a<br>b".
            TextBox3.Text = Replace(TextBox3.Text, vbCrLf, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbCrLf, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbCrLf, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbCrLf, "<br>")
            ' Any CR left after the CRLF pass stood alone, so each one becomes its own "<br>".
            TextBox3.Text = Replace(TextBox3.Text, vbCr, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbCr, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbCr, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbCr, "<br>")
            ' Likewise, each remaining LF stood alone. After these three passes the four texts
            ' hold no line-break characters. The record needs that, because PrintLine ends the
            ' record with a line break.
            TextBox3.Text = Replace(TextBox3.Text, vbLf, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbLf, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbLf, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbLf, "<br>")
            ' At least one dough material is required. Fillings and packaging may be left empty.
            If Haigo = "" Then
                ' When this stops the handler, TextBox3, TextBox4, TextBox55 and TextBox56 already
                ' show "<br>" in place of their line breaks, because the replacement above ran
                ' first.
                MsgBox("配合(生地)の材料がひとつも入力されていません。" & vbCrLf & vbCrLf & "配合(生地)の材料は、ひとつ以上入力されていないと、製品の登録はできません。配合(フィリング等)は、ひとつも入力されていなくても製品を登録できます", , "お知らせ")
                Exit Sub
            End If
            If Haigo <> "" Then
                ' If the first row was empty, the list begins with "<>", as in "<>A1#...". That
                ' leading separator is cut, so the stored list never starts with one.
                If Haigo.Substring(0, 2) = "<>" Then
                    Haigo = Haigo.Remove(0, 2)
                End If
            End If

            Haigo2 = ""
            ' The filling list is optional, so no emptiness check follows its build. An empty
            ' Haigo2 is written as an empty field.
            If ComboBox16.Text <> "" Then
                Dim SplitString21 As String() = Split(ComboBox16.Text, ",")
                If SplitString21(0).Contains("J") Then
                    SplitString21(1) = SplitString21(1).Remove(SplitString21(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                ' Filling entries keep the nine-part layout, with the dough amount in the fourth
                ' place where dough rows hold the blend kind.
                Haigo2 &= SplitString21(0) & "#" & SplitString21(1) & "#" & TextBox27.Text & "#" & TextBox28.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox17.Text <> "" Then
                Dim SplitString22 As String() = Split(ComboBox17.Text, ",")
                If SplitString22(0).Contains("J") Then
                    SplitString22(1) = SplitString22(1).Remove(SplitString22(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                ' For example, a ComboBox17 row with amount 30 and dough amount 1000 adds
                ' "<>code#name#30#1000#####" to the list.
                Haigo2 &= "<>" & SplitString22(0) & "#" & SplitString22(1) & "#" & TextBox29.Text & "#" & TextBox30.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox18.Text <> "" Then
                Dim SplitString23 As String() = Split(ComboBox18.Text, ",")
                If SplitString23(0).Contains("J") Then
                    SplitString23(1) = SplitString23(1).Remove(SplitString23(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo2 &= "<>" & SplitString23(0) & "#" & SplitString23(1) & "#" & TextBox31.Text & "#" & TextBox32.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox19.Text <> "" Then
                Dim SplitString24 As String() = Split(ComboBox19.Text, ",")
                If SplitString24(0).Contains("J") Then
                    SplitString24(1) = SplitString24(1).Remove(SplitString24(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo2 &= "<>" & SplitString24(0) & "#" & SplitString24(1) & "#" & TextBox33.Text & "#" & TextBox34.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox20.Text <> "" Then
                Dim SplitString25 As String() = Split(ComboBox20.Text, ",")
                If SplitString25(0).Contains("J") Then
                    SplitString25(1) = SplitString25(1).Remove(SplitString25(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo2 &= "<>" & SplitString25(0) & "#" & SplitString25(1) & "#" & TextBox35.Text & "#" & TextBox36.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox21.Text <> "" Then
                Dim SplitString26 As String() = Split(ComboBox21.Text, ",")
                If SplitString26(0).Contains("J") Then
                    SplitString26(1) = SplitString26(1).Remove(SplitString26(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo2 &= "<>" & SplitString26(0) & "#" & SplitString26(1) & "#" & TextBox37.Text & "#" & TextBox38.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox22.Text <> "" Then
                Dim SplitString27 As String() = Split(ComboBox22.Text, ",")
                If SplitString27(0).Contains("J") Then
                    SplitString27(1) = SplitString27(1).Remove(SplitString27(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo2 &= "<>" & SplitString27(0) & "#" & SplitString27(1) & "#" & TextBox39.Text & "#" & TextBox40.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox23.Text <> "" Then
                Dim SplitString28 As String() = Split(ComboBox23.Text, ",")
                If SplitString28(0).Contains("J") Then
                    SplitString28(1) = SplitString28(1).Remove(SplitString28(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo2 &= "<>" & SplitString28(0) & "#" & SplitString28(1) & "#" & TextBox41.Text & "#" & TextBox42.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox24.Text <> "" Then
                Dim SplitString29 As String() = Split(ComboBox24.Text, ",")
                If SplitString29(0).Contains("J") Then
                    SplitString29(1) = SplitString29(1).Remove(SplitString29(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo2 &= "<>" & SplitString29(0) & "#" & SplitString29(1) & "#" & TextBox43.Text & "#" & TextBox44.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox25.Text <> "" Then
                Dim SplitString30 As String() = Split(ComboBox25.Text, ",")
                If SplitString30(0).Contains("J") Then
                    SplitString30(1) = SplitString30(1).Remove(SplitString30(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo2 &= "<>" & SplitString30(0) & "#" & SplitString30(1) & "#" & TextBox45.Text & "#" & TextBox46.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox26.Text <> "" Then
                Dim SplitString31 As String() = Split(ComboBox26.Text, ",")
                If SplitString31(0).Contains("J") Then
                    SplitString31(1) = SplitString31(1).Remove(SplitString31(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo2 &= "<>" & SplitString31(0) & "#" & SplitString31(1) & "#" & TextBox47.Text & "#" & TextBox48.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox27.Text <> "" Then
                Dim SplitString32 As String() = Split(ComboBox27.Text, ",")
                If SplitString32(0).Contains("J") Then
                    SplitString32(1) = SplitString32(1).Remove(SplitString32(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                Haigo2 &= "<>" & SplitString32(0) & "#" & SplitString32(1) & "#" & TextBox49.Text & "#" & TextBox50.Text & "#" & "#" & "#" & "#" & "#"
            End If
            ' The same trimming applies here, and an empty filling list stays empty in the record.
            If Haigo2 <> "" Then
                ' For example, with only ComboBox18 filled, Haigo2 begins "<>code#…", and those
                ' two characters are removed here.
                If Haigo2.Substring(0, 2) = "<>" Then
                    Haigo2 = Haigo2.Remove(0, 2)
                End If
            End If
            Haigo3 = ""
            ' The packaging list is optional like the filling list. A row is skipped when its
            ' combo is empty, and the pair rule already guarantees its count is empty too.
            If ComboBox31.Text <> "" Then
                Dim SplitString34 As String() = Split(ComboBox31.Text, ",")
                ' Packaging names are always cut by HouAddWord, without a code test, so every
                ' packaging combo text must end with that suffix. The entry holds code, name,
                ' count and six empty parts, nine in total.
                SplitString34(1) = SplitString34(1).Remove(SplitString34(1).Length - HouAddWord.Length, HouAddWord.Length)
                ' For example, a row with count 2 adds "code#name#2######": the count in the third
                ' place, followed by six empty parts.
                Haigo3 &= SplitString34(0) & "#" & SplitString34(1) & "#" & TextBox65.Text & "#" & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox32.Text <> "" Then
                Dim SplitString35 As String() = Split(ComboBox32.Text, ",")
                ' Every packaging row goes through the same Remove. A name shorter than HouAddWord
                ' makes it throw, and the registration ends in the catch below.
                SplitString35(1) = SplitString35(1).Remove(SplitString35(1).Length - HouAddWord.Length, HouAddWord.Length)
                Haigo3 &= "<>" & SplitString35(0) & "#" & SplitString35(1) & "#" & TextBox66.Text & "#" & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox33.Text <> "" Then
                Dim SplitString36 As String() = Split(ComboBox33.Text, ",")
                SplitString36(1) = SplitString36(1).Remove(SplitString36(1).Length - HouAddWord.Length, HouAddWord.Length)
                Haigo3 &= "<>" & SplitString36(0) & "#" & SplitString36(1) & "#" & TextBox67.Text & "#" & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox34.Text <> "" Then
                Dim SplitString37 As String() = Split(ComboBox34.Text, ",")
                SplitString37(1) = SplitString37(1).Remove(SplitString37(1).Length - HouAddWord.Length, HouAddWord.Length)
                Haigo3 &= "<>" & SplitString37(0) & "#" & SplitString37(1) & "#" & TextBox68.Text & "#" & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox35.Text <> "" Then
                Dim SplitString38 As String() = Split(ComboBox35.Text, ",")
                SplitString38(1) = SplitString38(1).Remove(SplitString38(1).Length - HouAddWord.Length, HouAddWord.Length)
                Haigo3 &= "<>" & SplitString38(0) & "#" & SplitString38(1) & "#" & TextBox69.Text & "#" & "#" & "#" & "#" & "#" & "#"
            End If
            If Haigo3 <> "" Then
                ' In the same way, with only ComboBox33 filled, the leading "<>" is cut so the
                ' packaging list starts with the code.
                If Haigo3.Substring(0, 2) = "<>" Then
                    Haigo3 = Haigo3.Remove(0, 2)
                End If
            End If

        Catch ex As Exception
            ' An error here, such as a missing part after the split or a suffix longer than the
            ' name, ends the handler. Nothing has been appended to File2 yet.
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Try
            ' The unit of the amounts is "%" when RadioButton1 is checked and "g" otherwise.
            If RadioButton1.Checked Then
                PERORG = "%"
            Else
                ' Any state other than RadioButton1 checked gives "g", including when no radio
                ' button is checked.
                PERORG = "g"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' The fifth Try does the writing. It works out the image, tax and price fields, appends
        ' one line to File2, restores the line breaks in the form, and copies the chosen image
        ' under the new ID.
        Try
            Dim ImgW As String = ""
            Dim ImgH As String = ""
            Dim ImgExt As String = ""
            ' The image given in TextBox25 takes precedence over the one in TextBox54. With both
            ' empty, the three image fields are written empty.
            If TextBox25.Text <> "" Then
                ' For the TextBox25 image, the width, height and extension come from TextBox22 to
                ' TextBox24. For the TextBox54 image, they come from TextBox51 to TextBox53. The
                ' same choice later decides which file is copied.
                ImgW = TextBox22.Text
                ImgH = TextBox23.Text
                ImgExt = TextBox24.Text
            ElseIf TextBox54.Text <> "" Then
                ImgW = TextBox51.Text
                ImgH = TextBox52.Text
                ImgExt = TextBox53.Text
            End If

            ' TaxBuff stays 0 unless a known rate is chosen, and then the price conversion leaves
            ' the entered price as it is, so 1000 stays 1000.
            Dim TaxBuff As Decimal = 0
            Dim TaxBuff2 As String = ""
            ' Only "10%" and "8%" are recognised. Any other text leaves the rate at 0 and the
            ' stored rate field empty.
            If ComboBox30.Text = "10%" Then
                ' For example, "10%" gives TaxBuff 0.1 and "8%" gives 0.08. A rate typed as "10"
                ' without the sign matches neither.
                TaxBuff = 0.1
                ' The rate is stored as text, such as "0.1" or "0.08", in the current culture's
                ' number format.
                TaxBuff2 = TaxBuff
            ElseIf ComboBox30.Text = "8%" Then
                TaxBuff = 0.08
                TaxBuff2 = TaxBuff
            End If

            Dim PriceBuff As Decimal = 0
            Dim PriceBuff2 As Decimal = 0
            ' Only PriceBuff3 is written to the record. PriceBuff and PriceBuff2 hold the
            ' intermediate Decimal values.
            Dim PriceBuff3 As String = ""
            ' With a price entered and a Config1 that is neither empty nor one of the two tax
            ' words, neither branch below runs. PriceBuff stays 0, and the counterpart price is
            ' written as "0".
            If TextBox26.Text <> "" Then
                ' The stored price is the counterpart of the entered one. A tax-excluded setting,
                ' or no setting, gives the tax-included price: 1000 at 10% becomes 1100. A
                ' tax-included setting gives the tax-excluded price: 1000 at 10% becomes
                ' 909.0909..., stored as 909.09.
                If Config1 = "税抜き" Or Config1 = "" Then
                    ' TextBox26 holds text, and the arithmetic relies on implicit conversion of
                    ' that string. It is already proven numeric by the checks above.
                    PriceBuff = TextBox26.Text + (TextBox26.Text * TaxBuff)
                ElseIf Config1 = "税込み" Then
                    ' The price is divided by 1 plus the rate, for example 1.08 at 8%, so 1080
                    ' becomes 1000.
                    PriceBuff = TextBox26.Text / (TaxBuff + 1)
                End If
                ' Rounded to two decimal places, with halves going away from zero; 0.125 becomes
                ' 0.13.
                PriceBuff2 = Math.Round(PriceBuff, 2, MidpointRounding.AwayFromZero)
                ' The value passes through text and Double and back to Decimal before PriceBuff3
                ' takes its text form.
                PriceBuff2 = Double.Parse(PriceBuff2)
                ' Each Parse call receives the value as text, so the number passes through the
                ' current culture's format. The result carries no trailing zeros, so a rounded
                ' 1100.00 is written as "1100".
                PriceBuff2 = Decimal.Parse(PriceBuff2)
                ' Assigning the Decimal to a String uses the current culture's format, as for
                ' TaxBuff2. For example, "909.09" is the text written in the tax-included example.
                PriceBuff3 = PriceBuff2
            Else
                ' With no price entered, both the entered price and its counterpart are written as
                ' empty fields.
                PriceBuff3 = ""
            End If

            Dim Sonotabuff As String = ""
            ' The extra texts get the same CRLF, then CR, then LF sequence as TextBox3 and the
            ' others, so each line break becomes exactly one "<br>" before the texts are joined.
            TextBox59.Text = Replace(TextBox59.Text, vbCrLf, "<br>")
            TextBox60.Text = Replace(TextBox60.Text, vbCrLf, "<br>")
            TextBox61.Text = Replace(TextBox61.Text, vbCrLf, "<br>")
            TextBox62.Text = Replace(TextBox62.Text, vbCrLf, "<br>")
            TextBox63.Text = Replace(TextBox63.Text, vbCrLf, "<br>")
            TextBox64.Text = Replace(TextBox64.Text, vbCrLf, "<br>")
            TextBox59.Text = Replace(TextBox59.Text, vbCr, "<br>")
            TextBox60.Text = Replace(TextBox60.Text, vbCr, "<br>")
            TextBox61.Text = Replace(TextBox61.Text, vbCr, "<br>")
            TextBox62.Text = Replace(TextBox62.Text, vbCr, "<br>")
            TextBox63.Text = Replace(TextBox63.Text, vbCr, "<br>")
            TextBox64.Text = Replace(TextBox64.Text, vbCr, "<br>")
            TextBox59.Text = Replace(TextBox59.Text, vbLf, "<br>")
            TextBox60.Text = Replace(TextBox60.Text, vbLf, "<br>")
            TextBox61.Text = Replace(TextBox61.Text, vbLf, "<br>")
            TextBox62.Text = Replace(TextBox62.Text, vbLf, "<br>")
            TextBox63.Text = Replace(TextBox63.Text, vbLf, "<br>")
            ' Once this pass ends, the seven extra texts are joined with a "<>" after each. With
            ' all of them empty, the field is "<><><><><><><>", seven separators in a row.
            TextBox64.Text = Replace(TextBox64.Text, vbLf, "<br>")

            ' The seven extra texts are joined with "<>", and a "<>" also follows the last one.
            Sonotabuff = TextBox58.Text & "<>" & TextBox59.Text & "<>" & TextBox60.Text & "<>" & TextBox61.Text & "<>" & TextBox62.Text & "<>" & TextBox63.Text & "<>" & TextBox64.Text & "<>"
            ' Append adds the record as the last line, which is the line read for the next ID. It
            ' also creates File2 when it does not exist yet.
            FileOpen(2, File2, OpenMode.Append)
            ' The field order in the line is: ID, name, TextBox2, TextBox3, TextBox4, dough list,
            ' split weight, three image fields, filling list, entered price, unit, category,
            ' TextBox55, TextBox56, finished weight ratio, counterpart price, tax rate, extra
            ' texts, packaging list, six empty fields and the closing marker. The ID must stay
            ' first because the next ID is read from the first field of the last line.
            PrintLine(2, ID2 & "," & TextBox1.Text & "," & TextBox2.Text & "," & TextBox3.Text & "," & TextBox4.Text & "," & Haigo & "," & TextBox20.Text & "," & ImgW & "," & ImgH & "," & ImgExt & "," & Haigo2 & "," & TextBox26.Text & "," & PERORG & "," & ComboBox29.Text & "," & TextBox55.Text & "," & TextBox56.Text & "," & TextBox57.Text & "," & PriceBuff3 & "," & TaxBuff2 & "," & Sonotabuff & "," & Haigo3 & "," & "," & "," & "," & "," & "," & ",削除厳禁")
            ' The "<br>" markers are turned back into line breaks so the form shows the text as
            ' typed. A "<br>" the user typed also becomes a line break here.
            TextBox3.Text = Replace(TextBox3.Text, "<br>", vbCrLf)
            ' The record just appended has 28 comma-separated fields: 21 with content, six empty
            ' ones and the closing marker. The ID is field 0 and the marker is field 27.
            TextBox4.Text = Replace(TextBox4.Text, "<br>", vbCrLf)
            TextBox55.Text = Replace(TextBox55.Text, "<br>", vbCrLf)
            TextBox56.Text = Replace(TextBox56.Text, "<br>", vbCrLf)

            ' Only the line breaks are restored. The full-width commas, brackets and signs put in
            ' during validation stay in the text boxes.
            TextBox59.Text = Replace(TextBox59.Text, "<br>", vbCrLf)
            TextBox60.Text = Replace(TextBox60.Text, "<br>", vbCrLf)
            TextBox61.Text = Replace(TextBox61.Text, "<br>", vbCrLf)
            TextBox62.Text = Replace(TextBox62.Text, "<br>", vbCrLf)
            TextBox63.Text = Replace(TextBox63.Text, "<br>", vbCrLf)
            TextBox64.Text = Replace(TextBox64.Text, "<br>", vbCrLf)
            ' The copy follows the same precedence as the image fields above. In both branches the
            ' stored extension and the copied file's name come from the same text box.
            If TextBox25.Text <> "" Then
                ' The image is named from the ID plus TextBox24. An existing file with that name
                ' goes to the recycle bin first, because CopyFile without overwrite fails when the
                ' target exists.
                If My.Computer.FileSystem.FileExists(Dir & "\ItemsImage\" & ID2 & TextBox24.Text) Then
                    ' No dialog appears unless an error occurs, and a cancel in that dialog is
                    ' ignored.
                    My.Computer.FileSystem.DeleteFile(Dir & "\ItemsImage\" & ID2 & TextBox24.Text, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                End If
                ' The record has already been appended when this copy runs. An error here shows
                ' its message, but the line stays in the file.
                My.Computer.FileSystem.CopyFile(TextBox25.Text, Dir & "\ItemsImage\" & ID2 & TextBox24.Text)
            ElseIf TextBox54.Text <> "" Then
                ' For example, with ID2 42 and TextBox53 holding ".png", the target is Dir
                ' followed by "\ItemsImage\42.png".
                If My.Computer.FileSystem.FileExists(Dir & "\ItemsImage\" & ID2 & TextBox53.Text) Then
                    ' The old file goes to the recycle bin rather than being removed outright, so
                    ' a replaced image can still be restored from there.
                    My.Computer.FileSystem.DeleteFile(Dir & "\ItemsImage\" & ID2 & TextBox53.Text, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                End If
                ' This source is copied only if it exists. A missing file is skipped without a
                ' message.
                If My.Computer.FileSystem.FileExists(TextBox54.Text) Then
                    My.Computer.FileSystem.CopyFile(TextBox54.Text, Dir & "\ItemsImage\" & ID2 & TextBox53.Text)
                End If
            End If
            ' The success message appears before File2 is closed in Finally.
            MsgBox("登録しました。", vbInformation, "お知らせ")

        Catch ex As Exception
            ' When the error comes after the append, the record stays in File2. The catch reports
            ' the error, and the final stage, the list reload and selection, is skipped.
            MsgBox(ex.Message)
            Exit Sub
        Finally
            ' File number 2 is closed on success and failure alike, only after the image copy and
            ' the message.
            FileClose(2)
        End Try
        ' The last Try refreshes the product lists on Form1 and selects the new product. It runs
        ' only when the writing stage ended without error.
        Try
            ' The selection takes effect only if ListBox1 holds an item equal to this "ID,name"
            ' text after the reload.
            Dim ID2Name As String = ID2 & "," & TextBox1.Text
            ' ListBox3 and ListBox5 on Form1 are emptied before Item_Load runs, so the reload
            ' starts with those two lists cleared.
            Form1.ListBox3.Items.Clear()
            Form1.ListBox5.Items.Clear()
            Item_Load()
            ' TextBox1 still holds the name with its full-width replacements, the same text
            ' written to File2. The "ID,name" string is therefore built from the stored form of
            ' the name.
            Form1.ListBox1.SelectedItem = (ID2Name)
        Catch ex As Exception
            ' A failure here comes after the record and image are saved. The product stays
            ' registered even though the list may not show it selected.
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub
End Class
