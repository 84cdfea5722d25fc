' Edits one product line of the comma-separated file File2, all through Button1_Click. Data moves
' from the form's boxes into strings that are not declared in the method (NewFileText, Haigo,
' Haigo2, Haigo3, PERORG), and from there into the file as a whole. The boxes' Text is rewritten
' in place along the way, to swap out separator characters. File numbers 3, 1 and 2 are opened in
' that order: an existence scan, a rebuild read and the final write. Each is closed in a Finally
' before the next step. Image files under Dir\ItemsImage are removed or copied during the rebuild
' read, before File2 is written.
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves this form's edits to the product line in File2. It validates every box, confirms the
    ''' key still exists, builds Haigo, Haigo2 and Haigo3, rebuilds the whole file in NewFileText while
    ''' handling the image, writes it back and refreshes Form1. Each stage shows a message and exits
    ''' on its first failure.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        '必須項目の入力
        Try
            ' TextBox1 and ComboBox29 are checked before any replacement or numeric test. An empty
            ' name or category is therefore the message shown, even when other boxes also hold bad
            ' input, because every check exits on its first failure.
            If TextBox1.Text = "" Then
                MsgBox("製品の名前は必ず入力してください。", , "お知らせ")
                Exit Sub
            End If
            If ComboBox29.Text = "" Then
                MsgBox("製品の分類は必ず入力してください。", , "お知らせ")
                Exit Sub
            End If
            ' The price TextBox26 and the tax rate ComboBox30 must be both filled or both empty.
            ' For example, price "1000" with no rate stops here, and so does a rate with no price.
            ' The rate later chooses the multiplier used for OtherBasisPriceText.
            If (TextBox26.Text <> "" And ComboBox30.Text = "") Or (TextBox26.Text = "" And ComboBox30.Text <> "") Then
                MsgBox("販売価格と税率はペアで入力してください。", , "お知らせ")
                Exit Sub
            End If

            '半角コンマは全角コンマに変換
            TextBox1.Text = Replace(TextBox1.Text, ",", "，")
            ' Commas become full-width because each record is split on "," when File2 is read
            ' back. A comma left in a name or description would shift every later field of that
            ' line.
            TextBox2.Text = Replace(TextBox2.Text, ",", "，")
            TextBox3.Text = Replace(TextBox3.Text, ",", "，")
            TextBox4.Text = Replace(TextBox4.Text, ",", "，")
            TextBox55.Text = Replace(TextBox55.Text, ",", "，")
            TextBox56.Text = Replace(TextBox56.Text, ",", "，")

            ' TextBox58 to TextBox64 are joined into LabelTexts and written as one field, so they
            ' get the same replacements.
            TextBox58.Text = Replace(TextBox58.Text, ",", "，")
            TextBox59.Text = Replace(TextBox59.Text, ",", "，")
            TextBox60.Text = Replace(TextBox60.Text, ",", "，")
            TextBox61.Text = Replace(TextBox61.Text, ",", "，")
            TextBox62.Text = Replace(TextBox62.Text, ",", "，")
            TextBox63.Text = Replace(TextBox63.Text, ",", "，")
            TextBox64.Text = Replace(TextBox64.Text, ",", "，")

            '<>は＜＞に変換
            TextBox1.Text = Replace(TextBox1.Text, "<>", "＜＞")
            ' "<>" separates the entries inside Haigo, Haigo2, Haigo3 and LabelTexts, so the pair
            ' is replaced as a unit. A single "<" or ">" is left as typed.
            TextBox2.Text = Replace(TextBox2.Text, "<>", "＜＞")
            TextBox3.Text = Replace(TextBox3.Text, "<>", "＜＞")
            TextBox4.Text = Replace(TextBox4.Text, "<>", "＜＞")
            TextBox55.Text = Replace(TextBox55.Text, "<>", "＜＞")
            TextBox56.Text = Replace(TextBox56.Text, "<>", "＜＞")

            TextBox58.Text = Replace(TextBox58.Text, "<>", "＜＞")
            TextBox59.Text = Replace(TextBox59.Text, "<>", "＜＞")
            TextBox60.Text = Replace(TextBox60.Text, "<>", "＜＞")
            TextBox61.Text = Replace(TextBox61.Text, "<>", "＜＞")
            TextBox62.Text = Replace(TextBox62.Text, "<>", "＜＞")
            TextBox63.Text = Replace(TextBox63.Text, "<>", "＜＞")
            TextBox64.Text = Replace(TextBox64.Text, "<>", "＜＞")

            '#は＃に変換
            TextBox1.Text = Replace(TextBox1.Text, "#", "＃")
            ' The "#" replacement follows the same pattern, because "#" is the sub-field separator
            ' inside each Haigo, Haigo2 and Haigo3 entry.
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

            ' HaigoKind1 to HaigoKind20 go straight into Haigo entries, between "#" separators,
            ' inside one comma field of the record. All three separator replacements (comma, "<>",
            ' "#") are therefore applied to them. Only the controls' Text changes, so the user
            ' sees the full-width forms after clicking.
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
            HaigoKind16.Text = Replace(HaigoKind16.Text, ",", "，")
            HaigoKind17.Text = Replace(HaigoKind17.Text, ",", "，")
            HaigoKind18.Text = Replace(HaigoKind18.Text, ",", "，")
            HaigoKind19.Text = Replace(HaigoKind19.Text, ",", "，")
            HaigoKind20.Text = Replace(HaigoKind20.Text, ",", "，")

            '<>は＜＞に変換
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

            '#は＃に変換
            HaigoKind1.Text = Replace(HaigoKind1.Text, "#", "＃")
            ' A "#" typed into a kind would add an extra part to its Haigo entry and push the
            ' later parts along, so it is made full-width here.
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

            'ピリオドが入力されていたらピリオドを削除し、すべての項目に数字が入力されているときのみ続行
            Dim NumericInputs As String = ""
            ' NumericInputs joins every numeric box into one string so a single pass can test the
            ' characters. The boxes are checked one by one further down.
            NumericInputs = NumericInputs + TextBox5.Text
            NumericInputs = NumericInputs + TextBox6.Text
            NumericInputs = NumericInputs + TextBox7.Text
            NumericInputs = NumericInputs + TextBox8.Text
            NumericInputs = NumericInputs + TextBox9.Text
            NumericInputs = NumericInputs + TextBox10.Text
            NumericInputs = NumericInputs + TextBox11.Text
            NumericInputs = NumericInputs + TextBox12.Text
            NumericInputs = NumericInputs + TextBox13.Text
            NumericInputs = NumericInputs + TextBox14.Text
            NumericInputs = NumericInputs + TextBox15.Text
            NumericInputs = NumericInputs + TextBox16.Text
            NumericInputs = NumericInputs + TextBox17.Text
            NumericInputs = NumericInputs + TextBox18.Text
            NumericInputs = NumericInputs + TextBox19.Text
            ' TextBox19_1 to TextBox19_5 are the amounts of rows 16 to 20 of the first material
            ' list. They sit next to the other amount boxes in the scan.
            NumericInputs = NumericInputs + TextBox19_1.Text
            NumericInputs = NumericInputs + TextBox19_2.Text
            NumericInputs = NumericInputs + TextBox19_3.Text
            NumericInputs = NumericInputs + TextBox19_4.Text
            NumericInputs = NumericInputs + TextBox19_5.Text

            ' Next come TextBox20, the price TextBox26, the two-value Haigo2 rows TextBox27 to
            ' TextBox50, the packaging counts TextBox65 to TextBox69 and the ratio TextBox57.
            ' Order does not matter, because the scan only tests individual characters.
            NumericInputs = NumericInputs + TextBox20.Text
            NumericInputs = NumericInputs + TextBox26.Text
            NumericInputs = NumericInputs + TextBox27.Text
            NumericInputs = NumericInputs + TextBox28.Text
            NumericInputs = NumericInputs + TextBox29.Text
            NumericInputs = NumericInputs + TextBox30.Text
            NumericInputs = NumericInputs + TextBox31.Text
            NumericInputs = NumericInputs + TextBox32.Text
            NumericInputs = NumericInputs + TextBox33.Text
            NumericInputs = NumericInputs + TextBox34.Text
            NumericInputs = NumericInputs + TextBox35.Text
            NumericInputs = NumericInputs + TextBox36.Text
            NumericInputs = NumericInputs + TextBox37.Text
            NumericInputs = NumericInputs + TextBox38.Text
            NumericInputs = NumericInputs + TextBox39.Text
            NumericInputs = NumericInputs + TextBox40.Text
            NumericInputs = NumericInputs + TextBox41.Text
            NumericInputs = NumericInputs + TextBox42.Text
            NumericInputs = NumericInputs + TextBox43.Text
            NumericInputs = NumericInputs + TextBox44.Text
            NumericInputs = NumericInputs + TextBox45.Text
            NumericInputs = NumericInputs + TextBox46.Text
            NumericInputs = NumericInputs + TextBox47.Text
            NumericInputs = NumericInputs + TextBox48.Text
            NumericInputs = NumericInputs + TextBox49.Text
            NumericInputs = NumericInputs + TextBox50.Text

            NumericInputs = NumericInputs + TextBox65.Text
            NumericInputs = NumericInputs + TextBox66.Text
            NumericInputs = NumericInputs + TextBox67.Text
            NumericInputs = NumericInputs + TextBox68.Text
            NumericInputs = NumericInputs + TextBox69.Text

            NumericInputs = NumericInputs + TextBox57.Text

            ' Both the ASCII and the full-width period are removed, so decimals pass the digit
            ' scan: "12.5" becomes "125". Because every dot disappears from the joined string,
            ' "1.2.3" also passes here. The per-box IsNumeric tests below then refuse such text.
            NumericInputs = Replace(NumericInputs, ".", "")
            NumericInputs = Replace(NumericInputs, "．", "")

            ' When every box is empty the scan is skipped. Otherwise any character that is not a
            ' digit stops the save, so a minus sign or a letter in any box is refused; "-5" fails
            ' on "-". Char.IsDigit accepts Unicode decimal digits, so full-width digits pass this
            ' scan.
            If Not NumericInputs = "" Then
                Dim FigureCheck As String = NumericInputs
                For Each FC As Char In FigureCheck.ToCharArray
                    If Char.IsDigit(FC) = False Then
                        ' The scan stops at the first bad character and shows one general message,
                        ' without naming the box that held it.
                        System.Windows.Forms.MessageBox.Show("配合量(%)などには0以上の数字以外は入力できません。また、分割重量、販売価格、仕上り重量比などには0より大きい数字以外は入力できません", "お知らせ", MessageBoxButtons.OK)
                        Exit Sub
                    End If
                Next
            End If

            ' Amount boxes may stay empty. When they are not empty, the text must pass IsNumeric
            ' and must not be exactly "0" or "０". The zero test compares strings, so it matches
            ' only those two spellings; the numeric zero tests come later and cover other boxes.
            If (Not TextBox5.Text = "" And (TextBox5.Text = "0" Or TextBox5.Text = "０" Or Not IsNumeric(TextBox5.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not TextBox6.Text = "" And (TextBox6.Text = "0" Or TextBox6.Text = "０" Or Not IsNumeric(TextBox6.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not TextBox7.Text = "" And (TextBox7.Text = "0" Or TextBox7.Text = "０" Or Not IsNumeric(TextBox7.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not TextBox8.Text = "" And (TextBox8.Text = "0" Or TextBox8.Text = "０" Or Not IsNumeric(TextBox8.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not TextBox9.Text = "" And (TextBox9.Text = "0" Or TextBox9.Text = "０" Or Not IsNumeric(TextBox9.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not TextBox10.Text = "" And (TextBox10.Text = "0" Or TextBox10.Text = "０" Or Not IsNumeric(TextBox10.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not TextBox11.Text = "" And (TextBox11.Text = "0" Or TextBox11.Text = "０" Or Not IsNumeric(TextBox11.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not TextBox12.Text = "" And (TextBox12.Text = "0" Or TextBox12.Text = "０" Or Not IsNumeric(TextBox12.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not TextBox13.Text = "" And (TextBox13.Text = "0" Or TextBox13.Text = "０" Or Not IsNumeric(TextBox13.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not TextBox14.Text = "" And (TextBox14.Text = "0" Or TextBox14.Text = "０" Or Not IsNumeric(TextBox14.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not TextBox15.Text = "" And (TextBox15.Text = "0" Or TextBox15.Text = "０" Or Not IsNumeric(TextBox15.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not TextBox16.Text = "" And (TextBox16.Text = "0" Or TextBox16.Text = "０" Or Not IsNumeric(TextBox16.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not TextBox17.Text = "" And (TextBox17.Text = "0" Or TextBox17.Text = "０" Or Not IsNumeric(TextBox17.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not TextBox18.Text = "" And (TextBox18.Text = "0" Or TextBox18.Text = "０" Or Not IsNumeric(TextBox18.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not TextBox19.Text = "" And (TextBox19.Text = "0" Or TextBox19.Text = "０" Or Not IsNumeric(TextBox19.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The five extra rows of the first list use the same amount rule as the first fifteen.
            If (Not TextBox19_1.Text = "" And (TextBox19_1.Text = "0" Or TextBox19_1.Text = "０" Or Not IsNumeric(TextBox19_1.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not TextBox19_2.Text = "" And (TextBox19_2.Text = "0" Or TextBox19_2.Text = "０" Or Not IsNumeric(TextBox19_2.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not TextBox19_3.Text = "" And (TextBox19_3.Text = "0" Or TextBox19_3.Text = "０" Or Not IsNumeric(TextBox19_3.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not TextBox19_4.Text = "" And (TextBox19_4.Text = "0" Or TextBox19_4.Text = "０" Or Not IsNumeric(TextBox19_4.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not TextBox19_5.Text = "" And (TextBox19_5.Text = "0" Or TextBox19_5.Text = "０" Or Not IsNumeric(TextBox19_5.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' TextBox20 only has to be numeric at this point. A zero value is refused further
            ' down, where the text is compared with 0 as a number.
            If Not TextBox20.Text = "" And Not IsNumeric(TextBox20.Text) Then
                System.Windows.Forms.MessageBox.Show(TextBox20.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The price gets the same IsNumeric test. Its zero check follows the ratio checks, so
            ' a price of "0" is reported after any ratio problem.
            If Not TextBox26.Text = "" And Not IsNumeric(TextBox26.Text) Then
                System.Windows.Forms.MessageBox.Show(TextBox26.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' In each Haigo2 row, the first box (TextBox27, 29 and so on to 49) uses the amount
            ' rule with no exact "0". The second box (TextBox28, 30 and so on to 50) only has to
            ' be numeric here, and its zero check comes later.
            If (Not TextBox27.Text = "" And (TextBox27.Text = "0" Or TextBox27.Text = "０" Or Not IsNumeric(TextBox27.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox28.Text = "" And Not IsNumeric(TextBox28.Text) Then
                System.Windows.Forms.MessageBox.Show(TextBox28.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not TextBox29.Text = "" And (TextBox29.Text = "0" Or TextBox29.Text = "０" Or Not IsNumeric(TextBox29.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox30.Text = "" And Not IsNumeric(TextBox30.Text) Then
                System.Windows.Forms.MessageBox.Show(TextBox30.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If


            If (Not TextBox31.Text = "" And (TextBox31.Text = "0" Or TextBox31.Text = "０" Or Not IsNumeric(TextBox31.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If


            If Not TextBox32.Text = "" And Not IsNumeric(TextBox32.Text) Then
                System.Windows.Forms.MessageBox.Show(TextBox32.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not TextBox33.Text = "" And (TextBox33.Text = "0" Or TextBox33.Text = "０" Or Not IsNumeric(TextBox33.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox34.Text = "" And Not IsNumeric(TextBox34.Text) Then
                System.Windows.Forms.MessageBox.Show(TextBox34.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not TextBox35.Text = "" And (TextBox35.Text = "0" Or TextBox35.Text = "０" Or Not IsNumeric(TextBox35.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox36.Text = "" And Not IsNumeric(TextBox36.Text) Then
                System.Windows.Forms.MessageBox.Show(TextBox36.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not TextBox37.Text = "" And (TextBox37.Text = "0" Or TextBox37.Text = "０" Or Not IsNumeric(TextBox37.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox38.Text = "" And Not IsNumeric(TextBox38.Text) Then
                System.Windows.Forms.MessageBox.Show(TextBox38.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not TextBox39.Text = "" And (TextBox39.Text = "0" Or TextBox39.Text = "０" Or Not IsNumeric(TextBox39.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If


            If Not TextBox40.Text = "" And Not IsNumeric(TextBox40.Text) Then
                System.Windows.Forms.MessageBox.Show(TextBox40.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not TextBox41.Text = "" And (TextBox41.Text = "0" Or TextBox41.Text = "０" Or Not IsNumeric(TextBox41.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox42.Text = "" And Not IsNumeric(TextBox42.Text) Then
                System.Windows.Forms.MessageBox.Show(TextBox42.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not TextBox43.Text = "" And (TextBox43.Text = "0" Or TextBox43.Text = "０" Or Not IsNumeric(TextBox43.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox44.Text = "" And Not IsNumeric(TextBox44.Text) Then
                System.Windows.Forms.MessageBox.Show(TextBox44.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not TextBox45.Text = "" And (TextBox45.Text = "0" Or TextBox45.Text = "０" Or Not IsNumeric(TextBox45.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox46.Text = "" And Not IsNumeric(TextBox46.Text) Then
                System.Windows.Forms.MessageBox.Show(TextBox46.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not TextBox47.Text = "" And (TextBox47.Text = "0" Or TextBox47.Text = "０" Or Not IsNumeric(TextBox47.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox48.Text = "" And Not IsNumeric(TextBox48.Text) Then
                System.Windows.Forms.MessageBox.Show(TextBox48.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not TextBox49.Text = "" And (TextBox49.Text = "0" Or TextBox49.Text = "０" Or Not IsNumeric(TextBox49.Text))) Then
                System.Windows.Forms.MessageBox.Show("配合量は、0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If


            If Not TextBox50.Text = "" And Not IsNumeric(TextBox50.Text) Then
                System.Windows.Forms.MessageBox.Show(TextBox50.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' TextBox57 is tested for IsNumeric before its required check and range test. The
            ' numeric comparison in the range test therefore always gets non-empty text that
            ' converts.
            If Not TextBox57.Text = "" And Not IsNumeric(TextBox57.Text) Then
                System.Windows.Forms.MessageBox.Show(TextBox57.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Packaging counts TextBox65 to TextBox69 follow the same rule as the amounts (empty,
            ' or numeric and not exactly "0"), with their own message.
            If (Not TextBox65.Text = "" And (TextBox65.Text = "0" Or TextBox65.Text = "０" Or Not IsNumeric(TextBox65.Text))) Then
                System.Windows.Forms.MessageBox.Show("包材等の個数は0より大きい数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not TextBox66.Text = "" And (TextBox66.Text = "0" Or TextBox66.Text = "０" Or Not IsNumeric(TextBox66.Text))) Then
                System.Windows.Forms.MessageBox.Show("包材等の個数は0より大きい数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not TextBox67.Text = "" And (TextBox67.Text = "0" Or TextBox67.Text = "０" Or Not IsNumeric(TextBox67.Text))) Then
                System.Windows.Forms.MessageBox.Show("包材等の個数は0より大きい数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not TextBox68.Text = "" And (TextBox68.Text = "0" Or TextBox68.Text = "０" Or Not IsNumeric(TextBox68.Text))) Then
                System.Windows.Forms.MessageBox.Show("包材等の個数は0より大きい数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not TextBox69.Text = "" And (TextBox69.Text = "0" Or TextBox69.Text = "０" Or Not IsNumeric(TextBox69.Text))) Then
                System.Windows.Forms.MessageBox.Show("包材等の個数は0より大きい数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The yield ratio is the only numeric box that must be filled.
            If TextBox57.Text = "" Then
                System.Windows.Forms.MessageBox.Show("仕上り重量比は、必ず入力してください。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Text compared with Integer literals is converted to a number before comparing. For
            ' example, "150" is above 100 and "0.5" is below 1, so both are refused, while "80"
            ' passes. The earlier checks guarantee the text is non-empty and numeric here.
            If TextBox57.Text > 100 Or TextBox57.Text < 1 Then
                System.Windows.Forms.MessageBox.Show("仕上り重量比は、1以上100以下の数字でなくてはなりません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' This comparison is numeric, so "0.0" is refused as well as "0". The pairing check at
            ' the top already ensured a rate exists whenever a price is given.
            If Not TextBox26.Text = "" Then
                If TextBox26.Text = 0 Then
                    System.Windows.Forms.MessageBox.Show("販売価格は、1以上の数字でなくてはなりません。", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            'もし、材料名が空で配合量に数字があればアウト
            If (Not ComboBox1.Text = "" And TextBox5.Text = "") Or (ComboBox1.Text = "" And Not TextBox5.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not ComboBox2.Text = "" And TextBox6.Text = "") Or (ComboBox2.Text = "" And Not TextBox6.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not ComboBox3.Text = "" And TextBox7.Text = "") Or (ComboBox3.Text = "" And Not TextBox7.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not ComboBox4.Text = "" And TextBox8.Text = "") Or (ComboBox4.Text = "" And Not TextBox8.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not ComboBox5.Text = "" And TextBox9.Text = "") Or (ComboBox5.Text = "" And Not TextBox9.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not ComboBox6.Text = "" And TextBox10.Text = "") Or (ComboBox6.Text = "" And Not TextBox10.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not ComboBox7.Text = "" And TextBox11.Text = "") Or (ComboBox7.Text = "" And Not TextBox11.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not ComboBox8.Text = "" And TextBox12.Text = "") Or (ComboBox8.Text = "" And Not TextBox12.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not ComboBox9.Text = "" And TextBox13.Text = "") Or (ComboBox9.Text = "" And Not TextBox13.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not ComboBox10.Text = "" And TextBox14.Text = "") Or (ComboBox10.Text = "" And Not TextBox14.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not ComboBox11.Text = "" And TextBox15.Text = "") Or (ComboBox11.Text = "" And Not TextBox15.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not ComboBox12.Text = "" And TextBox16.Text = "") Or (ComboBox12.Text = "" And Not TextBox16.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not ComboBox13.Text = "" And TextBox17.Text = "") Or (ComboBox13.Text = "" And Not TextBox17.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not ComboBox14.Text = "" And TextBox18.Text = "") Or (ComboBox14.Text = "" And Not TextBox18.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not ComboBox15.Text = "" And TextBox19.Text = "") Or (ComboBox15.Text = "" And Not TextBox19.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not ComboBox15_1.Text = "" And TextBox19_1.Text = "") Or (ComboBox15_1.Text = "" And Not TextBox19_1.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not ComboBox15_2.Text = "" And TextBox19_2.Text = "") Or (ComboBox15_2.Text = "" And Not TextBox19_2.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not ComboBox15_3.Text = "" And TextBox19_3.Text = "") Or (ComboBox15_3.Text = "" And Not TextBox19_3.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not ComboBox15_4.Text = "" And TextBox19_4.Text = "") Or (ComboBox15_4.Text = "" And Not TextBox19_4.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not ComboBox15_5.Text = "" And TextBox19_5.Text = "") Or (ComboBox15_5.Text = "" And Not TextBox19_5.Text = "") Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            '材料名が入力されていないのに配合種別が選択されているのはアウト
            If ComboBox1.Text = "" And Not HaigoKind1.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox2.Text = "" And Not HaigoKind2.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox3.Text = "" And Not HaigoKind3.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox4.Text = "" And Not HaigoKind4.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox5.Text = "" And Not HaigoKind5.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox6.Text = "" And Not HaigoKind6.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox7.Text = "" And Not HaigoKind7.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox8.Text = "" And Not HaigoKind8.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox9.Text = "" And Not HaigoKind9.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox10.Text = "" And Not HaigoKind10.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox11.Text = "" And Not HaigoKind11.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox12.Text = "" And Not HaigoKind12.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox13.Text = "" And Not HaigoKind13.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox14.Text = "" And Not HaigoKind14.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15.Text = "" And Not HaigoKind15.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_1.Text = "" And Not HaigoKind16.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_2.Text = "" And Not HaigoKind17.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_3.Text = "" And Not HaigoKind18.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_4.Text = "" And Not HaigoKind19.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_5.Text = "" And Not HaigoKind20.Text = "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If


            '製品の材料と生地量がペアになっていない場合の表示
            If Not (Not ComboBox16.Text = "" And Not TextBox27.Text = "" And Not TextBox28.Text = "") Then
                If Not (ComboBox16.Text = "" And TextBox27.Text = "" And TextBox28.Text = "") Then
                    System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If Not (Not ComboBox17.Text = "" And Not TextBox29.Text = "" And Not TextBox30.Text = "") Then
                If Not (ComboBox17.Text = "" And TextBox29.Text = "" And TextBox30.Text = "") Then
                    System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If Not (Not ComboBox18.Text = "" And Not TextBox31.Text = "" And Not TextBox32.Text = "") Then
                If Not (ComboBox18.Text = "" And TextBox31.Text = "" And TextBox32.Text = "") Then
                    System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If Not (Not ComboBox19.Text = "" And Not TextBox33.Text = "" And Not TextBox34.Text = "") Then
                If Not (ComboBox19.Text = "" And TextBox33.Text = "" And TextBox34.Text = "") Then
                    System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If Not (Not ComboBox20.Text = "" And Not TextBox35.Text = "" And Not TextBox36.Text = "") Then
                If Not (ComboBox20.Text = "" And TextBox35.Text = "" And TextBox36.Text = "") Then
                    System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If Not (Not ComboBox21.Text = "" And Not TextBox37.Text = "" And Not TextBox38.Text = "") Then
                If Not (ComboBox21.Text = "" And TextBox37.Text = "" And TextBox38.Text = "") Then
                    System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If Not (Not ComboBox22.Text = "" And Not TextBox39.Text = "" And Not TextBox40.Text = "") Then
                If Not (ComboBox22.Text = "" And TextBox39.Text = "" And TextBox40.Text = "") Then
                    System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If Not (Not ComboBox23.Text = "" And Not TextBox41.Text = "" And Not TextBox42.Text = "") Then
                If Not (ComboBox23.Text = "" And TextBox41.Text = "" And TextBox42.Text = "") Then
                    System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If Not (Not ComboBox24.Text = "" And Not TextBox43.Text = "" And Not TextBox44.Text = "") Then
                If Not (ComboBox24.Text = "" And TextBox43.Text = "" And TextBox44.Text = "") Then
                    System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If Not (Not ComboBox25.Text = "" And Not TextBox45.Text = "" And Not TextBox46.Text = "") Then
                If Not (ComboBox25.Text = "" And TextBox45.Text = "" And TextBox46.Text = "") Then
                    System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If Not (Not ComboBox26.Text = "" And Not TextBox47.Text = "" And Not TextBox48.Text = "") Then
                If Not (ComboBox26.Text = "" And TextBox47.Text = "" And TextBox48.Text = "") Then
                    System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            If Not (Not ComboBox27.Text = "" And Not TextBox49.Text = "" And Not TextBox50.Text = "") Then
                If Not (ComboBox27.Text = "" And TextBox49.Text = "" And TextBox50.Text = "") Then
                    System.Windows.Forms.MessageBox.Show("材料とその配合量、生地量は必ずすべて入力してください", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If


            '包材等とその個数(枚数)
            If (Not ComboBox31.Text = "" And TextBox65.Text = "") Or (ComboBox31.Text = "" And Not TextBox65.Text = "") Then
                System.Windows.Forms.MessageBox.Show("包材等とその個数(枚数)は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not ComboBox32.Text = "" And TextBox66.Text = "") Or (ComboBox32.Text = "" And Not TextBox66.Text = "") Then
                System.Windows.Forms.MessageBox.Show("包材等とその個数(枚数)は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (Not ComboBox33.Text = "" And TextBox67.Text = "") Or (ComboBox33.Text = "" And Not TextBox67.Text = "") Then
                System.Windows.Forms.MessageBox.Show("包材等とその個数(枚数)は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not ComboBox34.Text = "" And TextBox68.Text = "") Or (ComboBox34.Text = "" And Not TextBox68.Text = "") Then
                System.Windows.Forms.MessageBox.Show("包材等とその個数(枚数)は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If (Not ComboBox35.Text = "" And TextBox69.Text = "") Or (ComboBox35.Text = "" And Not TextBox69.Text = "") Then
                System.Windows.Forms.MessageBox.Show("包材等とその個数(枚数)は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' This is the numeric zero test for TextBox20, and again for TextBox26. Because the
            ' comparison is numeric, "0.00" is caught too.
            If Not TextBox20.Text = "" Then
                If TextBox20.Text = 0 Then
                    System.Windows.Forms.MessageBox.Show("分割重量、販売価格には0より大きい数字以外は入力できません", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            If Not TextBox26.Text = "" Then
                If TextBox26.Text = 0 Then
                    System.Windows.Forms.MessageBox.Show("分割重量、販売価格には0より大きい数字以外は入力できません", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            ' The second box of each Haigo2 row must not be numerically zero. These are TextBox28
            ' to TextBox50 in steps of two, and the message calls them denominators.
            If Not TextBox28.Text = "" Then
                If TextBox28.Text = 0 Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            If Not TextBox30.Text = "" Then
                If TextBox30.Text = 0 Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            If Not TextBox32.Text = "" Then
                If TextBox32.Text = 0 Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            If Not TextBox34.Text = "" Then
                If TextBox34.Text = 0 Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            If Not TextBox36.Text = "" Then
                If TextBox36.Text = 0 Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            If Not TextBox38.Text = "" Then
                If TextBox38.Text = 0 Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            If Not TextBox40.Text = "" Then
                If TextBox40.Text = 0 Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            If Not TextBox42.Text = "" Then
                If TextBox42.Text = 0 Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            If Not TextBox44.Text = "" Then
                If TextBox44.Text = 0 Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            If Not TextBox46.Text = "" Then
                If TextBox46.Text = 0 Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            If Not TextBox48.Text = "" Then
                If TextBox48.Text = 0 Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            If Not TextBox50.Text = "" Then
                If TextBox50.Text = 0 Then
                    System.Windows.Forms.MessageBox.Show("分母に0は入力できません", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            '配合量に入力がある場合には、数字に変換可能なら変換しておく
            If Not TextBox5.Text = "" Then
                Dim DData1 As Double = CType(TextBox5.Text, Double)
            End If

            If Not TextBox6.Text = "" Then
                Dim DData2 As Double = CType(TextBox6.Text, Double)
            End If

            If Not TextBox7.Text = "" Then
                Dim DData3 As Double = CType(TextBox7.Text, Double)
            End If

            If Not TextBox8.Text = "" Then
                Dim DData4 As Double = CType(TextBox8.Text, Double)
            End If

            If Not TextBox9.Text = "" Then
                Dim DData5 As Double = CType(TextBox9.Text, Double)
            End If

            If Not TextBox10.Text = "" Then
                Dim DData6 As Double = CType(TextBox10.Text, Double)
            End If

            If Not TextBox11.Text = "" Then
                Dim DData7 As Double = CType(TextBox11.Text, Double)
            End If

            If Not TextBox12.Text = "" Then
                Dim DData8 As Double = CType(TextBox12.Text, Double)
            End If

            If Not TextBox13.Text = "" Then
                Dim DData9 As Double = CType(TextBox13.Text, Double)
            End If

            If Not TextBox14.Text = "" Then
                Dim DData10 As Double = CType(TextBox14.Text, Double)
            End If

            If Not TextBox15.Text = "" Then
                Dim DData11 As Double = CType(TextBox15.Text, Double)
            End If

            If Not TextBox16.Text = "" Then
                Dim DData12 As Double = CType(TextBox16.Text, Double)
            End If

            If Not TextBox17.Text = "" Then
                Dim DData13 As Double = CType(TextBox17.Text, Double)
            End If

            If Not TextBox18.Text = "" Then
                Dim DData14 As Double = CType(TextBox18.Text, Double)
            End If

            If Not TextBox19.Text = "" Then
                Dim DData15 As Double = CType(TextBox19.Text, Double)
            End If

            If Not TextBox19_1.Text = "" Then
                Dim DData16 As Double = CType(TextBox19_1.Text, Double)
            End If
            If Not TextBox19_2.Text = "" Then
                Dim DData17 As Double = CType(TextBox19_2.Text, Double)
            End If
            If Not TextBox19_3.Text = "" Then
                Dim DData18 As Double = CType(TextBox19_3.Text, Double)
            End If
            If Not TextBox19_4.Text = "" Then
                Dim DData19 As Double = CType(TextBox19_4.Text, Double)
            End If
            If Not TextBox19_5.Text = "" Then
                Dim DData20 As Double = CType(TextBox19_5.Text, Double)
            End If

            If Not TextBox20.Text = "" Then
                Dim DData21 As Double = CType(TextBox20.Text, Double)
            End If

            If Not TextBox26.Text = "" Then
                Dim DData22 As Double = CType(TextBox26.Text, Double)
            End If
            If Not TextBox27.Text = "" Then
                Dim DData23 As Double = CType(TextBox27.Text, Double)
            End If
            If Not TextBox28.Text = "" Then
                Dim DData24 As Double = CType(TextBox28.Text, Double)
            End If
            If Not TextBox29.Text = "" Then
                Dim DData25 As Double = CType(TextBox29.Text, Double)
            End If
            If Not TextBox30.Text = "" Then
                Dim DData26 As Double = CType(TextBox30.Text, Double)
            End If
            If Not TextBox31.Text = "" Then
                Dim DData27 As Double = CType(TextBox31.Text, Double)
            End If
            If Not TextBox32.Text = "" Then
                Dim DData28 As Double = CType(TextBox32.Text, Double)
            End If
            If Not TextBox33.Text = "" Then
                Dim DData29 As Double = CType(TextBox33.Text, Double)
            End If
            If Not TextBox34.Text = "" Then
                Dim DData30 As Double = CType(TextBox34.Text, Double)
            End If
            If Not TextBox35.Text = "" Then
                Dim DData31 As Double = CType(TextBox35.Text, Double)
            End If
            If Not TextBox36.Text = "" Then
                Dim DData32 As Double = CType(TextBox36.Text, Double)
            End If
            If Not TextBox37.Text = "" Then
                Dim DData33 As Double = CType(TextBox37.Text, Double)
            End If
            If Not TextBox38.Text = "" Then
                Dim DData34 As Double = CType(TextBox38.Text, Double)
            End If
            If Not TextBox39.Text = "" Then
                Dim DData35 As Double = CType(TextBox39.Text, Double)
            End If
            If Not TextBox40.Text = "" Then
                Dim DData36 As Double = CType(TextBox40.Text, Double)
            End If
            If Not TextBox41.Text = "" Then
                Dim DData37 As Double = CType(TextBox41.Text, Double)
            End If
            If Not TextBox42.Text = "" Then
                Dim DData38 As Double = CType(TextBox42.Text, Double)
            End If
            If Not TextBox43.Text = "" Then
                Dim DData39 As Double = CType(TextBox43.Text, Double)
            End If
            If Not TextBox44.Text = "" Then
                Dim DData40 As Double = CType(TextBox44.Text, Double)
            End If
            If Not TextBox45.Text = "" Then
                Dim DData41 As Double = CType(TextBox45.Text, Double)
            End If
            If Not TextBox46.Text = "" Then
                Dim DData42 As Double = CType(TextBox46.Text, Double)
            End If
            If Not TextBox47.Text = "" Then
                Dim DData43 As Double = CType(TextBox47.Text, Double)
            End If
            If Not TextBox48.Text = "" Then
                Dim DData44 As Double = CType(TextBox48.Text, Double)
            End If
            If Not TextBox49.Text = "" Then
                Dim DData45 As Double = CType(TextBox49.Text, Double)
            End If
            If Not TextBox50.Text = "" Then
                Dim DData46 As Double = CType(TextBox50.Text, Double)
            End If
        Catch ex As Exception
            ' Any exception in the validation block ends the click here. File2 has been neither
            ' read nor written at this point.
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' Dir is created when missing, before File2 is looked up and before images are placed
        ' under Dir\ItemsImage.
        If My.Computer.FileSystem.DirectoryExists(Dir) = False Then
            My.Computer.FileSystem.CreateDirectory(Dir)
        End If

        ' NewFileText is not local to this method, so it is cleared on every click. Without this, a second
        ' save would write the previous click's lines again in front of the new ones.
        NewFileText = ""

        ' Atta marks whether the first scan found the key. It is reset on each click because it is
        ' not declared in this method.
        Atta = ""
        ' When File2 does not exist, the whole save below is skipped and no message is shown.
        If My.Computer.FileSystem.FileExists(File2) = True Then

            Try
                ' The first pass, on file number 3, only checks that some line's first field
                ' equals TextBox21.Text, the key of the record being edited.
                FileOpen(3, File2, OpenMode.Input)

                ' The loop reads to the end even after a match, so every line is read. A duplicate
                ' key just sets Atta again.
                Do Until EOF(3)
                    PreStrBuff = LineInput(3)
                    If Split(PreStrBuff, ",")(0) = TextBox21.Text Then
                        Atta = "a"
                    End If
                Loop

                ' If no line matched, the record was removed after the form was filled, so the
                ' click stops before anything is built. The Finally still closes file 3.
                If Not Atta = "a" Then
                    MsgBox("処理しようとしているデータはすでに削除されています。", , "お知らせ")
                    Exit Sub
                End If

            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            Finally
                ' The Finally closes file 3 on every path, including the Exit Sub after a missing
                ' key and after a read error.
                FileClose(3)
            End Try

            Try
                ' Haigo, Haigo2 and Haigo3 are not local, like NewFileText. Each is cleared before its
                ' build so nothing carries over from an earlier click.
                Haigo = ""

                ' Each filled material combo's text is split on ",". Part 0 goes first in the
                ' entry and part 1 second. A combo text without a comma has no part 1 and throws,
                ' and the Catch at the end of this block turns that into a message.
                If Not ComboBox1.Text = "" Then
                    Dim SplitString1() As String = Split(ComboBox1.Text, ",")
                    If SplitString1(0).Contains("J") Then
                        ' When part 0 contains "J", the last JikaAddWord.Length characters of part
                        ' 1 are cut off. For example, part 1 of 8 characters with a JikaAddWord of
                        ' 3 gives Remove(5, 3), which keeps the first 5. A part 1 shorter than
                        ' JikaAddWord throws.
                        SplitString1(1) = SplitString1(1).Remove(SplitString1(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    ' An entry is code#name#amount#kind followed by five more "#", so splitting it
                    ' on "#" gives nine parts: the four values and five empty ones. The first row
                    ' adds no "<>" in front, while rows 2 to 20 do.
                    Haigo = Haigo + SplitString1(0) + "#" + SplitString1(1) + "#" + TextBox5.Text + "#" & HaigoKind1.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If Not ComboBox2.Text = "" Then
                    Dim SplitString2() As String = Split(ComboBox2.Text, ",")
                    If SplitString2(0).Contains("J") Then
                        SplitString2(1) = SplitString2(1).Remove(SplitString2(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    ' From the second row on, each entry is preceded by "<>". Entries therefore
                    ' stay separated no matter which rows are empty.
                    Haigo = Haigo + "<>" + SplitString2(0) + "#" + SplitString2(1) + "#" + TextBox6.Text + "#" & HaigoKind2.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If Not ComboBox3.Text = "" Then
                    Dim SplitString3() As String = Split(ComboBox3.Text, ",")
                    If SplitString3(0).Contains("J") Then
                        SplitString3(1) = SplitString3(1).Remove(SplitString3(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo = Haigo + "<>" + SplitString3(0) + "#" + SplitString3(1) + "#" + TextBox7.Text + "#" & HaigoKind3.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If Not ComboBox4.Text = "" Then
                    Dim SplitString4() As String = Split(ComboBox4.Text, ",")
                    If SplitString4(0).Contains("J") Then
                        SplitString4(1) = SplitString4(1).Remove(SplitString4(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo = Haigo + "<>" + SplitString4(0) + "#" + SplitString4(1) + "#" + TextBox8.Text + "#" & HaigoKind4.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If Not ComboBox5.Text = "" Then
                    Dim SplitString5() As String = Split(ComboBox5.Text, ",")
                    If SplitString5(0).Contains("J") Then
                        SplitString5(1) = SplitString5(1).Remove(SplitString5(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo = Haigo + "<>" + SplitString5(0) + "#" + SplitString5(1) + "#" + TextBox9.Text + "#" & HaigoKind5.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If Not ComboBox6.Text = "" Then
                    Dim SplitString6() As String = Split(ComboBox6.Text, ",")
                    If SplitString6(0).Contains("J") Then
                        SplitString6(1) = SplitString6(1).Remove(SplitString6(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo = Haigo + "<>" + SplitString6(0) + "#" + SplitString6(1) + "#" + TextBox10.Text + "#" & HaigoKind6.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If Not ComboBox7.Text = "" Then
                    Dim SplitString7() As String = Split(ComboBox7.Text, ",")
                    If SplitString7(0).Contains("J") Then
                        SplitString7(1) = SplitString7(1).Remove(SplitString7(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo = Haigo + "<>" + SplitString7(0) + "#" + SplitString7(1) + "#" + TextBox11.Text + "#" & HaigoKind7.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If Not ComboBox8.Text = "" Then
                    Dim SplitString8() As String = Split(ComboBox8.Text, ",")
                    If SplitString8(0).Contains("J") Then
                        SplitString8(1) = SplitString8(1).Remove(SplitString8(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo = Haigo + "<>" + SplitString8(0) + "#" + SplitString8(1) + "#" + TextBox12.Text + "#" & HaigoKind8.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If Not ComboBox9.Text = "" Then
                    Dim SplitString9() As String = Split(ComboBox9.Text, ",")
                    If SplitString9(0).Contains("J") Then
                        SplitString9(1) = SplitString9(1).Remove(SplitString9(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo = Haigo + "<>" + SplitString9(0) + "#" + SplitString9(1) + "#" + TextBox13.Text + "#" & HaigoKind9.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If Not ComboBox10.Text = "" Then
                    Dim SplitString10() As String = Split(ComboBox10.Text, ",")
                    If SplitString10(0).Contains("J") Then
                        SplitString10(1) = SplitString10(1).Remove(SplitString10(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo = Haigo + "<>" + SplitString10(0) + "#" + SplitString10(1) + "#" + TextBox14.Text + "#" & HaigoKind10.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If Not ComboBox11.Text = "" Then
                    Dim SplitString11() As String = Split(ComboBox11.Text, ",")
                    If SplitString11(0).Contains("J") Then
                        SplitString11(1) = SplitString11(1).Remove(SplitString11(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo = Haigo + "<>" + SplitString11(0) + "#" + SplitString11(1) + "#" + TextBox15.Text + "#" & HaigoKind11.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If Not ComboBox12.Text = "" Then
                    Dim SplitString12() As String = Split(ComboBox12.Text, ",")
                    If SplitString12(0).Contains("J") Then
                        SplitString12(1) = SplitString12(1).Remove(SplitString12(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo = Haigo + "<>" + SplitString12(0) + "#" + SplitString12(1) + "#" + TextBox16.Text + "#" & HaigoKind12.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If Not ComboBox13.Text = "" Then
                    Dim SplitString13() As String = Split(ComboBox13.Text, ",")
                    If SplitString13(0).Contains("J") Then
                        SplitString13(1) = SplitString13(1).Remove(SplitString13(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo = Haigo + "<>" + SplitString13(0) + "#" + SplitString13(1) + "#" + TextBox17.Text + "#" & HaigoKind13.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If Not ComboBox14.Text = "" Then
                    Dim SplitString14() As String = Split(ComboBox14.Text, ",")
                    If SplitString14(0).Contains("J") Then
                        SplitString14(1) = SplitString14(1).Remove(SplitString14(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo = Haigo + "<>" + SplitString14(0) + "#" + SplitString14(1) + "#" + TextBox18.Text + "#" & HaigoKind14.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If Not ComboBox15.Text = "" Then
                    Dim SplitString15() As String = Split(ComboBox15.Text, ",")
                    If SplitString15(0).Contains("J") Then
                        SplitString15(1) = SplitString15(1).Remove(SplitString15(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo = Haigo + "<>" + SplitString15(0) + "#" + SplitString15(1) + "#" + TextBox19.Text + "#" & HaigoKind15.Text & "#" & "#" & "#" & "#" & "#"
                End If

                ' Rows 16 to 20 take their material from ComboBox15_1 to ComboBox15_5, their
                ' amount from TextBox19_1 to TextBox19_5 and their kind from HaigoKind16 to
                ' HaigoKind20.
                If Not ComboBox15_1.Text = "" Then
                    Dim SplitString16() As String = Split(ComboBox15_1.Text, ",")
                    If SplitString16(0).Contains("J") Then
                        SplitString16(1) = SplitString16(1).Remove(SplitString16(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo = Haigo + "<>" + SplitString16(0) + "#" + SplitString16(1) + "#" + TextBox19_1.Text + "#" & HaigoKind16.Text & "#" & "#" & "#" & "#" & "#"
                End If
                If Not ComboBox15_2.Text = "" Then
                    Dim SplitString17() As String = Split(ComboBox15_2.Text, ",")
                    If SplitString17(0).Contains("J") Then
                        SplitString17(1) = SplitString17(1).Remove(SplitString17(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo = Haigo + "<>" + SplitString17(0) + "#" + SplitString17(1) + "#" + TextBox19_2.Text + "#" & HaigoKind17.Text & "#" & "#" & "#" & "#" & "#"
                End If
                If Not ComboBox15_3.Text = "" Then
                    Dim SplitString18() As String = Split(ComboBox15_3.Text, ",")
                    If SplitString18(0).Contains("J") Then
                        SplitString18(1) = SplitString18(1).Remove(SplitString18(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo = Haigo + "<>" + SplitString18(0) + "#" + SplitString18(1) + "#" + TextBox19_3.Text + "#" & HaigoKind18.Text & "#" & "#" & "#" & "#" & "#"
                End If
                If Not ComboBox15_4.Text = "" Then
                    Dim SplitString19() As String = Split(ComboBox15_4.Text, ",")
                    If SplitString19(0).Contains("J") Then
                        SplitString19(1) = SplitString19(1).Remove(SplitString19(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo = Haigo + "<>" + SplitString19(0) + "#" + SplitString19(1) + "#" + TextBox19_4.Text + "#" & HaigoKind19.Text & "#" & "#" & "#" & "#" & "#"
                End If
                If Not ComboBox15_5.Text = "" Then
                    Dim SplitString20() As String = Split(ComboBox15_5.Text, ",")
                    If SplitString20(0).Contains("J") Then
                        SplitString20(1) = SplitString20(1).Remove(SplitString20(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo = Haigo + "<>" + SplitString20(0) + "#" + SplitString20(1) + "#" + TextBox19_5.Text + "#" & HaigoKind20.Text & "#" & "#" & "#" & "#" & "#"
                End If

                ' The notes in TextBox3, TextBox4, TextBox55 and TextBox56 must fit on one line of
                ' File2, so line breaks become "<br>". vbCrLf is replaced first: "a" & vbCrLf &
                ' "b" gives "a<br>b". Replacing vbCr first would turn the same pair into "<br>" &
                ' vbLf and then into "<br><br>".
                TextBox3.Text = Replace(TextBox3.Text, vbCrLf, "<br>")
                TextBox4.Text = Replace(TextBox4.Text, vbCrLf, "<br>")
                TextBox55.Text = Replace(TextBox55.Text, vbCrLf, "<br>")
                TextBox56.Text = Replace(TextBox56.Text, vbCrLf, "<br>")
                ' Any lone vbCr or vbLf left after the pair replacement is converted too, so no
                ' line break of any kind reaches the record.
                TextBox3.Text = Replace(TextBox3.Text, vbCr, "<br>")
                TextBox4.Text = Replace(TextBox4.Text, vbCr, "<br>")
                TextBox55.Text = Replace(TextBox55.Text, vbCr, "<br>")
                TextBox56.Text = Replace(TextBox56.Text, vbCr, "<br>")
                TextBox3.Text = Replace(TextBox3.Text, vbLf, "<br>")
                TextBox4.Text = Replace(TextBox4.Text, vbLf, "<br>")
                TextBox55.Text = Replace(TextBox55.Text, vbLf, "<br>")
                TextBox56.Text = Replace(TextBox56.Text, vbLf, "<br>")


                ' At least one row of the first material list is required, while Haigo2 and Haigo3
                ' may stay empty. Leaving here skips the file rebuild, so File2 keeps its content.
                If Haigo = "" Then
                    MsgBox("配合(生地)の材料がひとつも入力されていません。" + vbCrLf + vbCrLf + "配合(生地)の材料は、ひとつ以上入力されていないと、製品の登録はできません。配合(フィリング等)は、ひとつも入力されていなくても製品を登録できます", , "お知らせ")
                    Exit Sub
                End If

                If Not Haigo = "" Then
                    ' The "<>" in front of an entry is only left out for row 1, so when row 1 is
                    ' empty the string starts with "<>". For example, with only rows 2 and 3
                    ' filled, "<>A...<>B..." is trimmed to "A...<>B...". A non-empty Haigo always
                    ' holds several "#", so Substring(0, 2) cannot run past its end.
                    If Haigo.Substring(0, 2) = "<>" Then
                        Haigo = Haigo.Remove(0, 2)
                    End If
                End If

                Haigo2 = ""

                ' Haigo2 entries are code#name#first value#second value followed by five "#",
                ' which is also nine parts when split on "#". The "J" suffix removal works the
                ' same way as in Haigo.
                If Not ComboBox16.Text = "" Then
                    Dim SplitString21() As String = Split(ComboBox16.Text, ",")
                    If SplitString21(0).Contains("J") Then
                        SplitString21(1) = SplitString21(1).Remove(SplitString21(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo2 = Haigo2 + SplitString21(0) + "#" + SplitString21(1) + "#" + TextBox27.Text + "#" + TextBox28.Text + "#" & "#" & "#" & "#" & "#"
                End If
                If Not ComboBox17.Text = "" Then
                    Dim SplitString22() As String = Split(ComboBox17.Text, ",")
                    If SplitString22(0).Contains("J") Then
                        SplitString22(1) = SplitString22(1).Remove(SplitString22(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo2 = Haigo2 + "<>" + SplitString22(0) + "#" + SplitString22(1) + "#" + TextBox29.Text + "#" + TextBox30.Text + "#" & "#" & "#" & "#" & "#"
                End If
                If Not ComboBox18.Text = "" Then
                    Dim SplitString23() As String = Split(ComboBox18.Text, ",")
                    If SplitString23(0).Contains("J") Then
                        SplitString23(1) = SplitString23(1).Remove(SplitString23(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo2 = Haigo2 + "<>" + SplitString23(0) + "#" + SplitString23(1) + "#" + TextBox31.Text + "#" + TextBox32.Text + "#" & "#" & "#" & "#" & "#"
                End If
                If Not ComboBox19.Text = "" Then
                    Dim SplitString24() As String = Split(ComboBox19.Text, ",")
                    If SplitString24(0).Contains("J") Then
                        SplitString24(1) = SplitString24(1).Remove(SplitString24(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo2 = Haigo2 + "<>" + SplitString24(0) + "#" + SplitString24(1) + "#" + TextBox33.Text + "#" + TextBox34.Text + "#" & "#" & "#" & "#" & "#"
                End If

                If Not ComboBox20.Text = "" Then
                    Dim SplitString25() As String = Split(ComboBox20.Text, ",")
                    If SplitString25(0).Contains("J") Then
                        SplitString25(1) = SplitString25(1).Remove(SplitString25(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo2 = Haigo2 + "<>" + SplitString25(0) + "#" + SplitString25(1) + "#" + TextBox35.Text + "#" + TextBox36.Text + "#" & "#" & "#" & "#" & "#"
                End If
                If Not ComboBox21.Text = "" Then
                    Dim SplitString26() As String = Split(ComboBox21.Text, ",")
                    If SplitString26(0).Contains("J") Then
                        SplitString26(1) = SplitString26(1).Remove(SplitString26(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo2 = Haigo2 + "<>" + SplitString26(0) + "#" + SplitString26(1) + "#" + TextBox37.Text + "#" + TextBox38.Text + "#" & "#" & "#" & "#" & "#"
                End If
                If Not ComboBox22.Text = "" Then
                    Dim SplitString27() As String = Split(ComboBox22.Text, ",")
                    If SplitString27(0).Contains("J") Then
                        SplitString27(1) = SplitString27(1).Remove(SplitString27(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo2 = Haigo2 + "<>" + SplitString27(0) + "#" + SplitString27(1) + "#" + TextBox39.Text + "#" + TextBox40.Text + "#" & "#" & "#" & "#" & "#"
                End If
                If Not ComboBox23.Text = "" Then
                    Dim SplitString28() As String = Split(ComboBox23.Text, ",")
                    If SplitString28(0).Contains("J") Then
                        SplitString28(1) = SplitString28(1).Remove(SplitString28(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo2 = Haigo2 + "<>" + SplitString28(0) + "#" + SplitString28(1) + "#" + TextBox41.Text + "#" + TextBox42.Text + "#" & "#" & "#" & "#" & "#"
                End If
                If Not ComboBox24.Text = "" Then
                    Dim SplitString29() As String = Split(ComboBox24.Text, ",")
                    If SplitString29(0).Contains("J") Then
                        SplitString29(1) = SplitString29(1).Remove(SplitString29(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo2 = Haigo2 + "<>" + SplitString29(0) + "#" + SplitString29(1) + "#" + TextBox43.Text + "#" + TextBox44.Text + "#" & "#" & "#" & "#" & "#"
                End If

                If Not ComboBox25.Text = "" Then
                    Dim SplitString30() As String = Split(ComboBox25.Text, ",")
                    If SplitString30(0).Contains("J") Then
                        SplitString30(1) = SplitString30(1).Remove(SplitString30(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo2 = Haigo2 + "<>" + SplitString30(0) + "#" + SplitString30(1) + "#" + TextBox45.Text + "#" + TextBox46.Text + "#" & "#" & "#" & "#" & "#"
                End If
                If Not ComboBox26.Text = "" Then
                    Dim SplitString31() As String = Split(ComboBox26.Text, ",")
                    If SplitString31(0).Contains("J") Then
                        SplitString31(1) = SplitString31(1).Remove(SplitString31(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo2 = Haigo2 + "<>" + SplitString31(0) + "#" + SplitString31(1) + "#" + TextBox47.Text + "#" + TextBox48.Text + "#" & "#" & "#" & "#" & "#"
                End If
                If Not ComboBox27.Text = "" Then
                    Dim SplitString32() As String = Split(ComboBox27.Text, ",")
                    If SplitString32(0).Contains("J") Then
                        SplitString32(1) = SplitString32(1).Remove(SplitString32(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo2 = Haigo2 + "<>" + SplitString32(0) + "#" + SplitString32(1) + "#" + TextBox49.Text + "#" + TextBox50.Text + "#" & "#" & "#" & "#" & "#"
                End If

                ' Haigo2 is trimmed only when at least one row was added. An all-empty list is
                ' stored as an empty field.
                If Not Haigo2 = "" Then
                    If Haigo2.Substring(0, 2) = "<>" Then
                        Haigo2 = Haigo2.Remove(0, 2)
                    End If
                End If

                Haigo3 = ""

                ' Packaging rows always cut the last HouAddWord.Length characters from part 1,
                ' without testing part 0, and a part 1 shorter than that throws. Entries are
                ' code#name#count followed by six "#", which is nine parts when split on "#", the
                ' same count as the other two lists.
                If Not ComboBox31.Text = "" Then
                    Dim SplitString33() As String = Split(ComboBox31.Text, ",")
                    SplitString33(1) = SplitString33(1).Remove(SplitString33(1).Length - HouAddWord.Length, HouAddWord.Length)
                    Haigo3 = Haigo3 + SplitString33(0) + "#" + SplitString33(1) + "#" + TextBox65.Text + "#" + "#" & "#" & "#" & "#" & "#"
                End If
                If Not ComboBox32.Text = "" Then
                    Dim SplitString34() As String = Split(ComboBox32.Text, ",")
                    SplitString34(1) = SplitString34(1).Remove(SplitString34(1).Length - HouAddWord.Length, HouAddWord.Length)
                    Haigo3 = Haigo3 + "<>" + SplitString34(0) + "#" + SplitString34(1) + "#" + TextBox66.Text + "#" + "#" & "#" & "#" & "#" & "#"
                End If
                If Not ComboBox33.Text = "" Then
                    Dim SplitString35() As String = Split(ComboBox33.Text, ",")
                    SplitString35(1) = SplitString35(1).Remove(SplitString35(1).Length - HouAddWord.Length, HouAddWord.Length)
                    Haigo3 = Haigo3 + "<>" + SplitString35(0) + "#" + SplitString35(1) + "#" + TextBox67.Text + "#" + "#" & "#" & "#" & "#" & "#"
                End If
                If Not ComboBox34.Text = "" Then
                    Dim SplitString36() As String = Split(ComboBox34.Text, ",")
                    SplitString36(1) = SplitString36(1).Remove(SplitString36(1).Length - HouAddWord.Length, HouAddWord.Length)
                    Haigo3 = Haigo3 + "<>" + SplitString36(0) + "#" + SplitString36(1) + "#" + TextBox68.Text + "#" + "#" & "#" & "#" & "#" & "#"
                End If
                If Not ComboBox35.Text = "" Then
                    Dim SplitString37() As String = Split(ComboBox35.Text, ",")
                    SplitString37(1) = SplitString37(1).Remove(SplitString37(1).Length - HouAddWord.Length, HouAddWord.Length)
                    Haigo3 = Haigo3 + "<>" + SplitString37(0) + "#" + SplitString37(1) + "#" + TextBox69.Text + "#" + "#" & "#" & "#" & "#" & "#"
                End If

                ' This is the same leading "<>" trim as for Haigo and Haigo2, needed when the
                ' first packaging row is empty.
                If Not Haigo3 = "" Then
                    If Haigo3.Substring(0, 2) = "<>" Then
                        Haigo3 = Haigo3.Remove(0, 2)
                    End If
                End If
            Catch ex As Exception
                ' Errors from splitting or trimming combo texts end up here, before File2 is read
                ' a second time.
                MsgBox(ex.Message)
                Exit Sub
            End Try

            Try

                ' PERORG, written as field 12, records the unit chosen with the radio buttons.
                ' RadioButton1 gives "%", RadioButton2 gives "g", and neither gives an empty
                ' field.
                If RadioButton1.Checked = True Then
                    PERORG = "%"
                ElseIf RadioButton2.Checked = True Then
                    PERORG = "g"
                Else
                    PERORG = ""
                End If

                'ファイルを読み込む
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

            Try

                ' Second pass: every line is read into NewFileText, with the matching line replaced by the
                ' edited values.
                FileOpen(1, File2, OpenMode.Input)

                ' The second pass uses file number 1. Each line is split on ",", and field 0
                ' decides whether the line is rebuilt from the form or copied.
                While Not EOF(1)
                    StrBuff = LineInput(1)
                    Dim SearchBuff() As String = Split(StrBuff, ",")

                    ' Every line whose key equals TextBox21.Text is rebuilt from the form, so
                    ' duplicate keys would all receive the same edited values.
                    If SearchBuff(0) = TextBox21.Text Then


                        '修正したものであれば、
                        Dim ImgW As String
                        ' A non-empty TextBox25 holds the path of a new image, and then width,
                        ' height and extension come from TextBox22 to TextBox24. Otherwise the
                        ' stored fields 7 to 9 are kept. A matched line with fewer than ten fields
                        ' throws here, and the save stops before File2 is written.
                        If Not TextBox25.Text = "" Then
                            ImgW = TextBox22.Text
                        Else
                            ImgW = SearchBuff(7)
                        End If

                        Dim ImgH As String
                        If Not TextBox25.Text = "" Then
                            ImgH = TextBox23.Text
                        Else
                            ImgH = SearchBuff(8)
                        End If

                        Dim ImgExt As String
                        If Not TextBox25.Text = "" Then
                            ImgExt = TextBox24.Text
                        Else
                            ImgExt = SearchBuff(9)
                        End If

                        ' An empty PictureBox1 removes the stored image. The file named key plus
                        ' stored extension in Dir\ItemsImage goes to the recycle bin, and fields 7
                        ' to 9 are cleared. No dot is inserted, so the stored extension text is
                        ' appended as it is. If that file is not there, the fields keep their
                        ' values.
                        If PictureBox1.Image Is Nothing Then
                            If My.Computer.FileSystem.FileExists(Dir + "\ItemsImage\" + SearchBuff(0) + SearchBuff(9)) Then
                                ' SendToRecycleBin moves the file to the recycle bin instead of
                                ' deleting it outright. UICancelOption.DoNothing makes a cancelled
                                ' dialog return quietly instead of raising an exception.
                                My.Computer.FileSystem.DeleteFile(Dir + "\ItemsImage\" + SearchBuff(0) + SearchBuff(9), Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                                ImgW = ""
                                ImgH = ""
                                ImgExt = ""
                            End If
                        End If

                        ' With a new image, any file already at the target name is recycled first,
                        ' because My.Computer.FileSystem.CopyFile without the overwrite argument
                        ' throws when the destination exists. The image file changes happen during
                        ' this read pass, before File2 is rewritten.
                        If Not TextBox25.Text = "" Then
                            If My.Computer.FileSystem.FileExists(Dir + "\ItemsImage\" + SearchBuff(0) + TextBox24.Text) Then
                                My.Computer.FileSystem.DeleteFile(Dir + "\ItemsImage\" + SearchBuff(0) + TextBox24.Text, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                            End If

                            ' The source is the path in TextBox25 as typed. The target name joins
                            ' the key and TextBox24 with no separator, the same pattern used to
                            ' find the stored image above.
                            My.Computer.FileSystem.CopyFile(TextBox25.Text, Dir + "\ItemsImage\" + SearchBuff(0) + TextBox24.Text)

                        End If

                        ' The tax combo maps "10%" to 0.1 and "8%" to 0.08. Any other text leaves
                        ' PERDEC at 0 and PERSTR empty. PERSTR is the Decimal as text, for example
                        ' "0.1", and is stored as field 18.
                        Dim PERDEC As Decimal = 0
                        Dim PERSTR As String = ""
                        If ComboBox30.Text = "10%" Then
                            PERDEC = 0.1D
                            PERSTR = PERDEC
                        ElseIf ComboBox30.Text = "8%" Then
                            PERDEC = 0.08D
                            PERSTR = PERDEC
                        End If


                        ' OtherBasisPriceText converts the entered price to the other tax basis.
                        ' With Config1 "税抜き" or empty, the price is treated as tax-excluded: 1000
                        ' at 10% gives 1000 + 100 = 1100. With "税込み" it is treated as tax-included
                        ' and divided: 1100 at 10% gives 1100 / 1.1, about 1000. Any other Config1
                        ' leaves calculated at 0, which is stored as "0".
                        Dim calculated As Decimal = 0
                        Dim OtherBasisPriceText As String = ""
                        If Not TextBox26.Text = "" Then
                            If Config1 = "税抜き" Or Config1 = "" Then
                                calculated = TextBox26.Text + (TextBox26.Text * PERDEC)
                            ElseIf Config1 = "税込み" Then
                                ' When no recognised rate is set, PERDEC is 0, so both formulas
                                ' give back the price itself.
                                calculated = TextBox26.Text / (PERDEC + 1D)
                            End If
                            ' The Decimal goes through its default text conversion. The stored
                            ' digits are whatever the calculation produced, with no rounding step
                            ' here.
                            OtherBasisPriceText = calculated
                        Else
                            OtherBasisPriceText = ""
                        End If


                        Dim LabelTexts As String = ""

                        ' TextBox59 to TextBox64 get the same line-break conversion, in the same
                        ' vbCrLf, vbCr, vbLf order, before they are joined into LabelTexts.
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
                        TextBox64.Text = Replace(TextBox64.Text, vbLf, "<br>")

                        ' LabelTexts joins TextBox58 to TextBox64 with "<>" and ends with one more
                        ' "<>". Splitting it on "<>" gives eight parts, the last one empty.
                        LabelTexts = TextBox58.Text + "<>" + TextBox59.Text + "<>" + TextBox60.Text + "<>" + TextBox61.Text + "<>" + TextBox62.Text + "<>" + TextBox63.Text + "<>" + TextBox64.Text + "<>"

                        ' One record has 28 comma-separated fields: 0 key, 1 to 4 text boxes, 5
                        ' Haigo, 6 TextBox20, 7 to 9 setter values, 10 Haigo2, 11 price, 12
                        ' PERORG, 13 category, 14 and 15 text, 16 yield ratio, 17 OtherBasisPriceText, 18
                        ' PERSTR, 19 LabelTexts, 20 Haigo3, 21 to 26 empty and 27 the fixed
                        ' marker. The Else branch copies fields 0 to 26 of other lines and appends
                        ' the same marker, so both branches keep 28 fields. A stored line with
                        ' fewer than 27 fields throws there, lands in the Catch and stops the save
                        ' before File2 is written.
                        NewFileText = NewFileText + SearchBuff(0) + "," + TextBox1.Text + "," + TextBox2.Text + "," + TextBox3.Text + "," + TextBox4.Text + "," + Haigo + "," + TextBox20.Text + "," + ImgW + "," + ImgH + "," + ImgExt + "," + Haigo2 + "," + TextBox26.Text + "," + PERORG + "," + ComboBox29.Text + "," + TextBox55.Text + "," + TextBox56.Text + "," + TextBox57.Text + "," + OtherBasisPriceText + "," + PERSTR + "," + LabelTexts + "," + Haigo3 + "," & "," & "," & "," & "," & "," & ",削除厳禁" + vbCrLf
                    Else
                        '修正されていないものであれば
                        NewFileText = NewFileText + SearchBuff(0) + "," + SearchBuff(1) + "," + SearchBuff(2) + "," + SearchBuff(3) + "," + SearchBuff(4) + "," + SearchBuff(5) + "," + SearchBuff(6) + "," + SearchBuff(7) + "," + SearchBuff(8) + "," + SearchBuff(9) + "," + SearchBuff(10) + "," + SearchBuff(11) + "," + SearchBuff(12) + "," + SearchBuff(13) + "," + SearchBuff(14) + "," + SearchBuff(15) + "," + SearchBuff(16) + "," + SearchBuff(17) + "," + SearchBuff(18) + "," + SearchBuff(19) + "," + SearchBuff(20) + "," + SearchBuff(21) + "," + SearchBuff(22) + "," + SearchBuff(23) + "," + SearchBuff(24) + "," + SearchBuff(25) + "," + SearchBuff(26) + ",削除厳禁" + vbCrLf
                    End If
                End While

                ' After the loop, "<br>" is turned back into vbCrLf in the boxes so the form shows
                ' line breaks again. The strings already in NewFileText keep "<br>".
                TextBox3.Text = Replace(TextBox3.Text, "<br>", vbCrLf)
                TextBox4.Text = Replace(TextBox4.Text, "<br>", vbCrLf)
                TextBox55.Text = Replace(TextBox55.Text, "<br>", vbCrLf)
                TextBox56.Text = Replace(TextBox56.Text, "<br>", vbCrLf)

                TextBox59.Text = Replace(TextBox59.Text, "<br>", vbCrLf)
                TextBox60.Text = Replace(TextBox60.Text, "<br>", vbCrLf)
                TextBox61.Text = Replace(TextBox61.Text, "<br>", vbCrLf)
                TextBox62.Text = Replace(TextBox62.Text, "<br>", vbCrLf)
                TextBox63.Text = Replace(TextBox63.Text, "<br>", vbCrLf)
                TextBox64.Text = Replace(TextBox64.Text, "<br>", vbCrLf)

            Catch ex As Exception
                ' A read or field-index error in the rebuild leaves File2 as it was, since it is
                ' only opened for output after this block.
                MsgBox(ex.Message)
                Exit Sub
            Finally
                ' File 1 is closed in the Finally, on Exit Sub too, before the same path is
                ' reopened for output.
                FileClose(1)
            End Try

            Try
                ' Opening File2 for Output empties it at once. That is why this open waits until
                ' NewFileText holds every line. Any failure before this point exits with File2 unchanged.
                FileOpen(2, File2, OpenMode.Output)
                ' Print adds no line ending of its own. Each record in NewFileText already ends
                ' with vbCrLf, so the file ends with exactly one line break.
                Print(2, NewFileText)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            Finally
                ' Closing in the Finally releases file number 2 even when Print throws, so later
                ' clicks can open the file again.
                FileClose(2)
            End Try

            Try
                ' The success message comes only after File2 has been written and closed.
                MsgBox("修正しました。", MsgBoxStyle.Information, "お知らせ")
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

            Try

                ' KeyWords joins the key and the edited name with a comma. Commas in TextBox1 were
                ' made full-width earlier, so this is the only ASCII comma in the text.
                Dim KeyWords As String = TextBox21.Text + "," + TextBox1.Text

                ' ListBox3 and ListBox5 on the default Form1 instance are emptied before Item_Load
                ' is called.
                Form1.ListBox3.Items.Clear()
                Form1.ListBox5.Items.Clear()

                Item_Load()

                ' The selection is set by value after Item_Load, so it picks the ListBox1 entry
                ' whose text equals KeyWords.
                Form1.ListBox1.SelectedItem = KeyWords

            Catch ex As Exception
                ' A failure while refreshing Form1 is reported after File2 has already been saved,
                ' so the edit itself is kept.
                MsgBox(ex.Message)
                Exit Sub
            End Try

        End If

    End Sub

End Class
