Imports System.Text.RegularExpressions

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and shows the page for the product chosen in ListBox1. It reads File2 one line at a
    ''' time and looks for the record whose first field equals the ID at the start of the selected
    ''' entry. For that record it calls ItemKeisan, then turns the record and the shared StShow*,
    ''' Haigo*, Pkg* and List_jikagen_* values into HTML strings. It writes one page layout to File4
    ''' through file number 2 and points WebBrowser1 at it. The menu items checked at the time
    ''' decide which tables are computed and which layout is written.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' The status text is cleared first. Later steps set it to the progress message and then to
        ' the product message, or clear it again on the notice paths.
        ToolStripStatusLabel1.Text = ""
        ' BlnChk is a flag kept in a string. It stays empty until a record with the selected ID
        ' has been written out, and is then set to "yes". It is read only after the read loop has
        ' ended.
        Dim BlnChk As String = ""
        ' A SelectedItem of Nothing compares equal to "" here, so clearing the selection only
        ' clears the status text.
        If ListBox1.SelectedItem = "" Then
        Else
            ' The bar runs from 1 to 10 in steps of 1 and is advanced at fixed points below, not
            ' in proportion to the work done.
            ToolStripProgressBar1.Visible = True
            ' Minimum and Value are both 1, so the first PerformStep below moves the bar to 2 of
            ' 10. The step after the page is written brings it to 3, and the six steps after that
            ' bring it to 9, just before the bar is hidden.
            ToolStripProgressBar1.Minimum = 1
            ToolStripProgressBar1.Maximum = 10
            ToolStripProgressBar1.Value = 1
            ToolStripProgressBar1.Step = 1

            'ステータスストリップに文字列を表示する
            ToolStripProgressBar1.PerformStep()
            ' This text stays visible while the record is processed. At the end it is replaced by
            ' the product message, or cleared on the notice paths.
            ToolStripStatusLabel1.Text = "計算しています..."

            'ファイルの存在を確かめる
            If My.Computer.FileSystem.FileExists(File2) Then
                'ファイルをOpenする
                Try
                    ' File number 1 is the product file, opened for input; opening a number that
                    ' is already open raises an error, which the outer Catch reports. Each
                    ' LineInput call below reads one line of it without the line terminator.
                    FileOpen(1, File2, OpenMode.Input)

                    ' For an empty product file, the inner Finally hides the progress bar. Exit
                    ' Sub still passes through the outer Finally, which closes file 1.
                    If EOF(1) Then
                        Try
                            ' This is reached when the file exists but holds no lines at all, so
                            ' EOF is already true before the first read.
                            MsgBox("製品がひとつも登録されていません。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "お知らせ")

                            Exit Sub
                        Catch ex As Exception
                            MsgBox(ex.Message)
                            Exit Sub
                        Finally
                            '閉じる
                            ToolStripProgressBar1.Visible = False
                            ' The status is cleared here rather than after this Try, because both
                            ' the normal path and the Catch path above end with Exit Sub. They
                            ' never reach code placed after the block.
                            ToolStripStatusLabel1.Text = ""
                        End Try
                    End If

                    'ループ処理

                    While Not EOF(1)

                        ' The loop keeps reading after a match, so every line with the selected ID
                        ' is processed. BlnChk only records that at least one line matched.
                        StrBuff = LineInput(1)

                        ' Each record needs at least 21 fields, since indexes go up to 20. A
                        ' shorter line raises an index error, which the outer Catch reports as a
                        ' message. Split breaks on every comma, so no field can contain one.
                        Dim itemArray() As String = Split(StrBuff, ",")

                        ' The list entry starts with the product ID followed by a comma. Only that
                        ' first part is compared with field 0.
                        Dim listboxArray() As String = Split(ListBox1.SelectedItem, ",")

                        'IDが一致したら
                        If itemArray(0) = listboxArray(0) Then

                            'イメージの表示サイズ
                            Dim resize1 As Double = 0
                            Dim resize2 As Double = 0
                            Dim resize3 As Double = 0
                            ' resizeW and resizeH become the width and height attributes of the
                            ' IMG tag. Both stay 0 unless fields 7, 8 and 9 are all filled in.
                            Dim resizeW As Integer = 0
                            Dim resizeH As Integer = 0

                            ' Fields 7 and 8 are the image width and height, and field 9 is the
                            ' image file suffix. If any of the three is empty, both sizes stay 0.
                            If itemArray(7) <> "" And itemArray(8) <> "" And itemArray(9) <> "" Then
                                ' Images are fitted into a 290-pixel box using the smaller of the
                                ' two ratios, which keeps the aspect ratio. For example, 580 × 435
                                ' gives ratios 0.5 and 0.667; 0.5 is used, giving 290 × 217, since
                                ' Int drops the .5. Images within 290 on both sides keep their
                                ' stored size.
                                If itemArray(7) > 290 Or itemArray(8) > 290 Then
                                    ' The string fields are converted to numbers for the
                                    ' comparison and the division. A non-numeric width or height
                                    ' raises a conversion error, which the outer Catch reports.
                                    ' For a 400 × 200 image this gives 290 / 400 = 0.725 here and
                                    ' 290 / 200 = 1.45 on the next line.
                                    resize1 = 290 / itemArray(7)
                                    resize2 = 290 / itemArray(8)
                                    ' The smaller ratio is taken so that the longer side lands on
                                    ' 290 and the shorter side fits inside the box. For 400 × 200,
                                    ' 0.725 is chosen and the image becomes 290 × 145.
                                    If resize1 < resize2 Then
                                        resize3 = resize1
                                    Else
                                        resize3 = resize2
                                    End If
                                    ' Int drops the fraction rather than rounding, so each scaled
                                    ' side is the whole part of the product.
                                    resizeW = Int(itemArray(7) * resize3)
                                    resizeH = Int(itemArray(8) * resize3)
                                Else
                                    ' An image that already fits inside 290 × 290 keeps the size
                                    ' stored in the record. Assigning the field text to an Integer
                                    ' converts it, so a fractional value ends up as a whole
                                    ' number.
                                    resizeW = itemArray(7)
                                    resizeH = itemArray(8)
                                End If
                            End If
                            ' The code below reads HaigoAll, FillHaigoAll, StShowItemJuryo and the
                            ' StShow* strings after this call, so it has to stay ahead of the
                            ' price and output code.
                            ItemKeisan(StrBuff)

                            '税込み or 税抜き
                            Dim zeiWord As String = ""
                            Dim zeiuchi As String = ""
                            ' An empty Config1 is treated as 税抜き. zeiWord labels field 11 and
                            ' zeiuchi labels field 17, so the two price lines always carry
                            ' opposite tax labels.
                            If Config1 = "税抜き" Or Config1 = "" Then
                                zeiWord = " (税抜き)"
                                zeiuchi = " (税込み)"
                            ElseIf Config1 = "税込み" Then
                                ' For 税込み the labels swap: field 11 becomes the tax-included price
                                ' and field 17 the tax-excluded one. A non-empty Config1 that is
                                ' neither value matches no branch, so both labels stay empty and
                                ' the price lines carry no tax wording.
                                zeiWord = " (税込み)"
                                zeiuchi = " (税抜き)"
                            End If

                            ' ShokennKakaku is the first line of the sales price cell, built from
                            ' field 11. ShokennKakaku2 further down is the second line, built from
                            ' field 17. Both layouts that show prices print the two lines joined
                            ' by <br>.
                            Dim ShokennKakaku As String = ""
                            ' An empty field 11 shows 未入力. Otherwise the suffix states whether one
                            ' piece has a weight. It shows the weight when the dough amount is
                            ' nonzero, a filling-only note when only fillings have amounts, and a
                            ' no-piece note when neither does.
                            If itemArray(11) = "" Then
                                ShokennKakaku = "未入力"
                            ElseIf Convert.ToDouble(HaigoAll) <> 0 Then
                                ' The weight in brackets is StShowItemJuryo, read after the
                                ' ItemKeisan call. It is quoted only when field 6, the division
                                ' weight, is filled in, because without field 6 there is no weight
                                ' for one piece.
                                If itemArray(6) <> "" Then
                                    ' With field 11 = 150, zeiWord = " (税抜き)" and StShowItemJuryo
                                    ' = 60, this gives "150円 (税抜き)/1個 (重量60g)".
                                    ShokennKakaku = itemArray(11) & "円" & zeiWord & "/1個 (重量" & StShowItemJuryo & "g)"
                                Else
                                    ShokennKakaku = itemArray(11) & "円" & zeiWord & "/1個 (分割重量が未入力のため重量が定まりません)"
                                End If
                            ElseIf Convert.ToDouble(FillHaigoAll) <> 0 Then
                                ShokennKakaku = itemArray(11) & "円" & zeiWord & "/1個(フィリング等のみの数字です)"
                            Else
                                ShokennKakaku = itemArray(11) & "円" & zeiWord & "/1個(生地またはフィリング等、またはそれらの両方の配合量が0か、すべて削除されていて、１個の実体がありません)"
                            End If

                            Dim ShokennKakaku2 As String = ""
                            ' Field 17 is the price on the other tax basis and follows the same
                            ' rules as field 11, except that an empty value shows 未計算.
                            If itemArray(17) = "" Then
                                ' The second line takes the opposite tax label. With field 17 =
                                ' 162 and Config1 = 税抜き, it begins "162円 (税込み)/1個".
                                ShokennKakaku2 = "未計算"
                            ElseIf Convert.ToDouble(HaigoAll) <> 0 Then
                                If itemArray(6) <> "" Then
                                    ShokennKakaku2 = itemArray(17) & "円" & zeiuchi & "/1個 (重量" & StShowItemJuryo & "g)"
                                Else
                                    ShokennKakaku2 = itemArray(17) & "円" & zeiuchi & "/1個 (分割重量が未入力のため重量が定まりません)"
                                End If
                            ElseIf Convert.ToDouble(FillHaigoAll) <> 0 Then
                                ShokennKakaku2 = itemArray(17) & "円" & zeiuchi & "/1個(フィリング等のみの数字です)"
                            Else
                                ShokennKakaku2 = itemArray(17) & "円" & zeiuchi & "/1個(生地またはフィリング等、またはそれらの両方の配合量が0か、すべて削除されていて、１個の実体がありません)"
                            End If

                            ' bunkatsu is the 分割重量 cell of the cost table. Both the combined
                            ' layout and the old layout print it.
                            Dim bunkatsu As String = ""
                            If itemArray(6) <> "" Then
                                ' Field 6 is the division weight. A non-numeric value raises a
                                ' conversion error, which the outer Catch reports.
                                Dim d2 As Decimal = itemArray(6)

                                ' The rounding goes to two places with halves away from zero. For
                                ' example, 60.125 becomes 60.13, where banker's rounding would
                                ' give 60.12.
                                d2 = System.Math.Round(d2, 2, MidpointRounding.AwayFromZero)
                                ' Round keeps the scale the Decimal was parsed with, so "60.50"
                                ' stays 60.50. The round trip through Double and back to Decimal
                                ' drops the trailing zero, so the page shows "60.5g".
                                d2 = Double.Parse(d2)
                                d2 = Decimal.Parse(d2)
                                bunkatsu = d2 & "g"
                            Else
                                bunkatsu = "未入力"
                            End If

                            Dim picture_str As String = ""
                            ' The IMG tag is built only when field 9 holds a suffix. The combined
                            ' layout also checks field 9 before printing its photo table. The old
                            ' layout prints picture_str in every case, so 写真なし appears there when
                            ' there is no image.
                            If itemArray(9) <> "" Then
                                ' The image file is <Dir>\ItemsImage\ followed by the product ID
                                ' and then field 9. Field 9 must therefore hold everything after
                                ' the ID in the file name.
                                picture_str = "<IMG src=" & ControlChars.Quote & "file://" & Dir & "\ItemsImage\" & itemArray(0) & itemArray(9) & ControlChars.Quote & " width=" & resizeW & " height=" & resizeH & " border=0>"
                            Else
                                picture_str = "写真なし"
                            End If

                            Dim zeiritsu As String = ""

                            ' zeiritsu is appended to the 販売価格 label in both the combined and the
                            ' old layouts. The multiplication converts field 18 from text, so a
                            ' non-numeric rate raises an error, which the outer Catch reports.
                            If itemArray(18) <> "" Then
                                ' Field 18 holds the tax rate as a fraction, so 0.25 is shown as
                                ' "(税率25%)". When it is empty, the price row carries no rate text.
                                zeiritsu = "(税率" & itemArray(18) * 100 & "%)"
                            Else
                                zeiritsu = ""
                            End If

                            ' Field 19 holds the label items joined by "<>", with a separator
                            ' after each item. These branches append empty items until there are
                            ' seven separators. Split below then yields at least eight parts, so
                            ' SeihinSplit(0) through (6) always exist. For example, "a<>b<>" has
                            ' two separators and gets five more. A value without a trailing "<>",
                            ' or one that already has seven separators, matches none of the
                            ' patterns and is left as it is.
                            If itemArray(19) = "" Then
                                ' An empty field becomes seven bare separators, so every label
                                ' item is empty. The fallbacks for the manufacturer, the content
                                ' weight and the date then all apply.
                                itemArray(19) = "<><><><><><><>"

                            ElseIf Regex.IsMatch(itemArray(19), "^([^<>]*<>)$") Then

                                ' With one item, six separators are added, giving seven in total.
                                itemArray(19) = Regex.Replace(itemArray(19), "^([^<>]*<>)$", "$1<><><><><><>")

                            ElseIf Regex.IsMatch(itemArray(19), "^([^<>]*<>[^<>]*<>)$") Then

                                ' With two items, for example "a<>b<>", five separators are added.
                                itemArray(19) = Regex.Replace(itemArray(19), "^([^<>]*<>[^<>]*<>)$", "$1<><><><><>")

                            ElseIf Regex.IsMatch(itemArray(19), "^([^<>]*<>[^<>]*<>[^<>]*<>)$") Then

                                ' With three items, four separators are added.
                                itemArray(19) = Regex.Replace(itemArray(19), "^([^<>]*<>[^<>]*<>[^<>]*<>)$", "$1<><><><>")

                            ElseIf Regex.IsMatch(itemArray(19), "^([^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>)$") Then

                                ' With four items, three separators are added.
                                itemArray(19) = Regex.Replace(itemArray(19), "^([^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>)$", "$1<><><>")

                            ElseIf Regex.IsMatch(itemArray(19), "^([^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>)$") Then

                                ' With five items, two separators are added.
                                itemArray(19) = Regex.Replace(itemArray(19), "^([^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>)$", "$1<><>")

                            ElseIf Regex.IsMatch(itemArray(19), "^([^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>)$") Then

                                ' With six items, one separator is added.
                                itemArray(19) = Regex.Replace(itemArray(19), "^([^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>)$", "$1<>")

                            End If

                            ' With seven separators, Split returns eight parts, and the last one
                            ' is empty after the final "<>". Parts 0 to 3 are printed directly by
                            ' the label layout. Parts 4, 5 and 6 reach it through SeiSet,
                            ' ShihyoJuryo and ShihyoKigen.
                            Dim SeihinSplit As String() = Split(itemArray(19), "<>")

                            Dim SeiSet As String = ""
                            ' Config4 is the fallback manufacturer block. Its parts are separated
                            ' by "<>" in the same way as the label items in field 19.
                            Dim SeiSet_ary As String() = Split(Config4, "<>")
                            ' An empty manufacturer item falls back to the first three "<>" parts
                            ' of Config4, one per line. Config4 then needs at least two
                            ' separators; otherwise the index raises an error, which the outer
                            ' Catch reports as a message.
                            If SeihinSplit(4) = "" Then
                                ' The parts are joined with <br>, so they print as three lines
                                ' inside the 製造者 cell. A fourth or later part of Config4 is not
                                ' shown.
                                SeiSet = SeiSet_ary(0) & "<br>" & SeiSet_ary(1) & "<br>" & SeiSet_ary(2)
                            Else
                                ' A non-empty item is placed in the cell as it stands, so any
                                ' markup it contains is rendered as HTML.
                                SeiSet = SeihinSplit(4)
                            End If

                            ' These ten strings are filled only inside the nutrition block. They
                            ' are printed only by the label layout, which is chosen only while
                            ' 食品表示ラベル is checked. That same check also runs the nutrition block,
                            ' so the label gets computed values or 計算不可, never empty strings.
                            Dim CaloryTotal1 As String = ""
                            Dim TanpakuTotal1 As String = ""
                            Dim FatTotal1 As String = ""
                            Dim TansuiTotal1 As String = ""
                            Dim ShioTotal1 As String = ""
                            Dim CaloryTotal2 As String = ""
                            Dim TanpakuTotal2 As String = ""
                            Dim FatTotal2 As String = ""
                            Dim TansuiTotal2 As String = ""
                            Dim ShioTotal2 As String = ""
                            Dim JuryoTotal As String
                            ' A computed weight of 0 shows 計算不可. That text also becomes the
                            ' label's content weight unless the label has its own weight set.
                            If StShowItemJuryo <> 0 Then
                                JuryoTotal = StShowItemJuryo & "g"
                            Else
                                JuryoTotal = "計算不可"
                            End If
                            Dim ShihyoJuryo As String = ""
                            Dim ShihyoKigen As String = ""
                            ' Item 5 of the label overrides the computed content weight. An empty
                            ' item 6 prints a blank date line to be filled in by hand.
                            If SeihinSplit(5) <> "" Then
                                ' Item 5 is printed without an added unit. The computed weight in
                                ' JuryoTotal gets "g" appended, so a typed weight has to carry its
                                ' own unit to match.
                                ShihyoJuryo = SeihinSplit(5)
                            Else
                                ShihyoJuryo = JuryoTotal
                            End If
                            If SeihinSplit(6) <> "" Then
                                ShihyoKigen = SeihinSplit(6)
                            Else
                                ShihyoKigen = "＿＿＿年＿＿月＿＿日"
                            End If

                            ' KoumokuA and NutritionCalo2 stay empty unless one of the blocks
                            ' below runs. The breakdown layouts print them exactly as they are
                            ' when the page is written.
                            Dim KoumokuA As String = ""
                            Dim NutritionCalo2 As String = ""
                            Dim UchiwakeWords As String = ""
                            ' The cost rows are built only while this item is checked. The same
                            ' item also chooses the cost breakdown layout, as long as the combined
                            ' and old layouts are unchecked.
                            If レシピ原価内訳栄養ToolStripMenuItem.Checked Then
                                Dim NyuryokuZeiritsu As String = ""
                                ' The column labels follow Config1 like the price labels do, but
                                ' here every value other than 税抜き or empty is treated as 税込み.
                                If Config1 = "税抜き" Or Config1 = "" Then
                                    NyuryokuZeiritsu = "税抜価格"
                                    UchiwakeWords = "税込価格"
                                Else
                                    NyuryokuZeiritsu = "税込価格"
                                    UchiwakeWords = "税抜価格"
                                End If

                                KoumokuA = ""
                                ' The header has seven columns. Every data row and the total row
                                ' below also produce seven cells, which keeps the columns aligned.
                                KoumokuA = "<tr><th>材料名</th><th>" & NyuryokuZeiritsu & "(円/1g)</th><th>" & UchiwakeWords & "(円/1g)</th><th>" _
                                        & "使用量(g/1個)</th><th>" & NyuryokuZeiritsu & "(円/1個)</th><th>" & UchiwakeWords & "(円/1個)</th><th>説明文・備考</th></tr>"
                                Dim Nyuryoku1 As String = "" '入力税込み・税抜の１gあたりの価格（単体）
                                Dim Nyuryoku2 As String = ""
                                ' total1 and total2 hold one row's cost on the two tax bases.
                                ' total3 and total4 are running sums of the unrounded row costs,
                                ' and total5 is the running sum of grams per piece.
                                Dim total1 As Decimal = 0.0
                                Dim total2 As Decimal = 0.0
                                Dim genka1 As String = ""
                                Dim genka2 As String = ""
                                Dim juryo3 As Decimal = 0.0
                                ' juryo4 is the quantity cell. Because it is declared as String,
                                ' the initial 0 becomes "0", and each row overwrites it.
                                Dim juryo4 As String = 0
                                ' count1, count2 and count3 count the rows that lack a value
                                ' needed for the entered-basis cost, the other-basis cost and the
                                ' quantity column. Each counter is shared by the dough loop and
                                ' the filling loop.
                                Dim count1 As Integer = 0
                                Dim count2 As Integer = 0
                                Dim count3 As Integer = 0
                                Dim total3 As Decimal = 0.0
                                Dim total4 As Decimal = 0.0
                                Dim total5 As Decimal = 0.0
                                Dim nyuryokuT1 As String = ""
                                Dim nyuryokuT2 As String = ""
                                Dim nyuryokuT3 As String = ""
                                Dim juryo6 As String = ""

                                ' Each ListBox8 item is one comma-separated dough ingredient.
                                ' Field 2 is the name, 3 the price per gram on the entered tax
                                ' basis, 4 the price per gram on the other basis, 14 the grams per
                                ' piece and 15 the note, so each item needs at least 16 fields. A
                                ' non-numeric value puts '-' in its cells and increments a
                                ' counter. Any nonzero counter turns the matching total into '-'.
                                For Each haigo_temp As String In ListBox8.Items
                                    Dim haigoSplit As String() = Split(haigo_temp, ",")
                                    ' Row cost is price per gram × grams per piece: 0.5 yen/g × 40
                                    ' g = 20 yen.
                                    If IsNumeric(haigoSplit(3)) Then
                                        If IsNumeric(haigoSplit(14)) Then
                                            ' Both operands are field text, so the multiplication
                                            ' is done on converted numbers, and the result is
                                            ' stored in the Decimal total1.
                                            total1 = haigoSplit(3) * haigoSplit(14)
                                            total3 = total3 + total1
                                            ' The unrounded product goes into total3 before the
                                            ' row value is rounded. The total row is therefore the
                                            ' rounded sum of exact values, not the sum of the
                                            ' displayed cells. For example, three rows of 0.333
                                            ' yen each show 0.33, while the total shows 1.
                                            total1 = System.Math.Round(total1, 2, MidpointRounding.AwayFromZero)
                                            ' Round on a Decimal keeps its scale, so 0.25 × 40 =
                                            ' 10.00 would print with trailing zeros. Passing the
                                            ' value through Double drops them, and the cell shows
                                            ' 10.
                                            genka1 = Convert.ToDouble(total1)
                                            ' When the quantity is missing, the unit price is
                                            ' still shown. Only the row's per-piece cost becomes
                                            ' '-', and count1 makes the column total '-'.
                                            Nyuryoku1 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(3)), 2, MidpointRounding.AwayFromZero))
                                        Else
                                            genka1 = "-"
                                            Nyuryoku1 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(3)), 2, MidpointRounding.AwayFromZero))
                                            count1 = count1 + 1
                                        End If
                                    Else
                                        ' With no numeric price, the price cell and the cost cell
                                        ' both show '-', and count1 is raised once for the row.
                                        genka1 = "-"
                                        Nyuryoku1 = "-"
                                        count1 = count1 + 1
                                    End If

                                    ' The other-basis columns follow the same rules, using field
                                    ' 4, total2, total4 and count2.
                                    If IsNumeric(haigoSplit(4)) Then
                                        If IsNumeric(haigoSplit(14)) Then
                                            total2 = haigoSplit(4) * haigoSplit(14)
                                            total4 = total4 + total2
                                            total2 = System.Math.Round(total2, 2, MidpointRounding.AwayFromZero)
                                            genka2 = Convert.ToDouble(total2)
                                            Nyuryoku2 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(4)), 2, MidpointRounding.AwayFromZero))
                                        Else
                                            genka2 = "-"
                                            Nyuryoku2 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(4)), 2, MidpointRounding.AwayFromZero))
                                            count2 = count2 + 1
                                        End If
                                    Else
                                        genka2 = "-"
                                        Nyuryoku2 = "-"
                                        count2 = count2 + 1
                                    End If

                                    ' The quantity column is summed into total5 whether or not the
                                    ' prices are numeric. The weight total can therefore be shown
                                    ' while the cost totals are '-'.
                                    If IsNumeric(haigoSplit(14)) Then
                                        juryo3 = haigoSplit(14)
                                        total5 = total5 + juryo3
                                        juryo3 = System.Math.Round(juryo3, 2, MidpointRounding.AwayFromZero)
                                        juryo4 = Convert.ToDouble(juryo3)
                                    Else
                                        ' A missing quantity has already raised count1 and count2
                                        ' in the price checks above, and it raises count3 here.
                                        ' All three totals therefore become '-'.
                                        juryo4 = "-"
                                        count3 = count3 + 1

                                    End If

                                    ' In the cost table, a deleted dough ingredient is highlighted
                                    ' only when it carries the "(削除済)" mark and both of its unit
                                    ' prices are '-'. The nutrition table further down highlights
                                    ' on the mark alone.
                                    If haigoSplit(2).Contains("(削除済)") And Nyuryoku1 = "-" And Nyuryoku2 = "-" Then '削除済なら
                                        ' Yellow marks a deleted dough ingredient. Other dough
                                        ' rows have no colour, which matches the white 生地材料 entry
                                        ' in the legend of the cost breakdown page.
                                        KoumokuA = KoumokuA & "<tr bgcolor=yellow>" & "<td>" & haigoSplit(2) & "</td><td>" &
                                        Nyuryoku1 & "</td><td>" &
                                        Nyuryoku2 & "</td><td>" &
                                        juryo4 & "</td><td>" &
                                        genka1 & "</td><td>" &
                                        genka2 & "</td><td>" &
                                        haigoSplit(15) & "</td></tr>"

                                    Else
                                        KoumokuA = KoumokuA & "<tr>" & "<td>" & haigoSplit(2) & "</td><td>" &
                                        Nyuryoku1 & "</td><td>" &
                                        Nyuryoku2 & "</td><td>" &
                                        juryo4 & "</td><td>" &
                                        genka1 & "</td><td>" &
                                        genka2 & "</td><td>" &
                                        haigoSplit(15) & "</td></tr>"
                                    End If
                                Next

                                ' Filling rows add to the same totals and counters as the dough
                                ' rows, so one missing value in either list blanks the combined
                                ' total. Rows are pink, and deleted ones #cd853f, to match the
                                ' legend printed above the table.
                                For Each haigo_temp As String In ListBox10.Items
                                    ' Filling rows are split in the same way and need the same
                                    ' sixteen fields.
                                    Dim haigoSplit As String() = Split(haigo_temp, ",")

                                    If IsNumeric(haigoSplit(3)) Then

                                        ' Unlike the dough loop, this loop sets the per-gram price
                                        ' cell once, before the quantity check. The cells come out
                                        ' the same either way.
                                        Nyuryoku1 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(3)), 2, MidpointRounding.AwayFromZero))
                                        If IsNumeric(haigoSplit(14)) Then
                                            total1 = haigoSplit(3) * haigoSplit(14)
                                            total3 = total3 + total1
                                            total1 = System.Math.Round(total1, 2, MidpointRounding.AwayFromZero)
                                            genka1 = Convert.ToDouble(total1)
                                        Else
                                            genka1 = "-"
                                            count1 = count1 + 1
                                        End If
                                    Else
                                        genka1 = "-"
                                        Nyuryoku1 = "-"
                                        count1 = count1 + 1
                                    End If

                                    If IsNumeric(haigoSplit(4)) Then

                                        Nyuryoku2 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(4)), 2, MidpointRounding.AwayFromZero))
                                        If IsNumeric(haigoSplit(14)) Then
                                            total2 = haigoSplit(4) * haigoSplit(14)
                                            total4 = total4 + total2
                                            total2 = System.Math.Round(total2, 2, MidpointRounding.AwayFromZero)
                                            genka2 = Convert.ToDouble(total2)
                                        Else
                                            genka2 = "-"
                                            count2 = count2 + 1
                                        End If
                                    Else
                                        genka2 = "-"
                                        Nyuryoku2 = "-"
                                        count2 = count2 + 1
                                    End If

                                    If IsNumeric(haigoSplit(14)) Then
                                        juryo3 = haigoSplit(14)
                                        ' Filling grams go into total5 as well, so the weight
                                        ' total is dough and fillings together.
                                        total5 = total5 + juryo3
                                        juryo3 = System.Math.Round(juryo3, 2, MidpointRounding.AwayFromZero)
                                        juryo4 = Convert.ToDouble(juryo3)
                                    Else
                                        juryo4 = "-"
                                        count3 = count3 + 1
                                    End If

                                    If haigoSplit(2).Contains("(削除済)") And Nyuryoku1 = "-" And Nyuryoku2 = "-" Then '削除済なら
                                        KoumokuA = KoumokuA & "<tr bgcolor=#cd853f>" & "<td>" & haigoSplit(2) & "</td><td>" &
                                        Nyuryoku1 & "</td><td>" &
                                        Nyuryoku2 & "</td><td>" &
                                        juryo4 & "</td><td>" &
                                        genka1 & "</td><td>" &
                                        genka2 & "</td><td>" &
                                        haigoSplit(15) & "</td></tr>"
                                    Else
                                        KoumokuA = KoumokuA & "<tr bgcolor=pink>" & "<td>" & haigoSplit(2) & "</td><td>" &
                                        Nyuryoku1 & "</td><td>" &
                                        Nyuryoku2 & "</td><td>" &
                                        juryo4 & "</td><td>" &
                                        genka1 & "</td><td>" &
                                        genka2 & "</td><td>" &
                                        haigoSplit(15) & "</td></tr>"
                                    End If
                                Next

                                '仕上がり歩留まりを考慮した計算
                                If count1 = 0 Then
                                    ' This is reached only when every dough and filling row had a
                                    ' numeric price and quantity. A single '-' in the column shows
                                    ' '-' in the total instead of a partial sum.
                                    total3 = System.Math.Round(total3, 2, MidpointRounding.AwayFromZero)
                                    ' For example, row costs of 20 and 12.345 yen give total3 =
                                    ' 32.345, which is shown as 32.35.
                                    nyuryokuT1 = Convert.ToDouble(total3)
                                Else
                                    nyuryokuT1 = "-"
                                End If

                                If count2 = 0 Then
                                    total4 = System.Math.Round(total4, 2, MidpointRounding.AwayFromZero)
                                    nyuryokuT2 = Convert.ToDouble(total4)
                                Else
                                    nyuryokuT2 = "-"
                                End If

                                If count3 = 0 Then
                                    ' total5 is the raw weight of one piece. With 60 g of dough
                                    ' and 20 g of filling it is 80.
                                    total5 = System.Math.Round(total5, 2, MidpointRounding.AwayFromZero)
                                    nyuryokuT3 = Convert.ToDouble(total5)
                                    ' juryo6 is the total raw grams × yield / 100, the weight left
                                    ' after baking: 80 × 0.9 = 72. It is left empty whenever any
                                    ' row lacks a numeric quantity, because the raw total is then
                                    ' unknown.
                                    If itemArray(16) <> "" Then juryo6 = Convert.ToDouble(System.Math.Round(CDec(total5 * (itemArray(16) / 100)), 2, MidpointRounding.AwayFromZero))
                                Else
                                    nyuryokuT3 = "-"
                                    juryo6 = ""
                                End If

                                Dim juryo7 As String = ""
                                ' OrElse keeps an empty field 16 out of the numeric comparison,
                                ' where converting "" would raise an error. The comparison itself
                                ' is numeric, so "100.0" also counts as 100.
                                If itemArray(16) = "" OrElse itemArray(16) = 100 Then
                                    juryo7 = nyuryokuT3
                                Else
                                    ' When the yield is not 100, the total cell shows raw weight ⇒
                                    ' finished weight. For example, 80 g at 90% is written as "80
                                    ' ⇒ 72", with the ratio on a smaller line below.
                                    juryo7 = nyuryokuT3 & " &#8658; " & juryo6 & "<br><br><font  style='font-weight: normal;font-size: 10pt;'>仕上がり重量比" & itemArray(16) & "%</font>"
                                End If

                                ' The weight cell is nowrap, so a form such as "80 ⇒ 72" stays on
                                ' one line. The ratio still goes to its own line through the <br>
                                ' tags.
                                KoumokuA = KoumokuA & "<tr>" & "<th>合計</th><th>-</th><th>-</th><th nowrap>" & juryo7 & "</th><th>" & nyuryokuT1 & "</th><th>" & nyuryokuT2 & "</th><th>-</th></tr>"

                                If PkgDelTell <> "" Then
                                    ' The packaging rows follow the total row. Their amounts are
                                    ' never added to total3 or total4, so the total row covers
                                    ' dough and fillings only.
                                    KoumokuA = KoumokuA & PkgDelTell
                                End If
                                ' PkgShowPUchiwake holds the packaging detail rows. They are
                                ' appended after PkgDelTell, so any PkgDelTell rows come first,
                                ' directly under the total row.
                                If PkgShowPUchiwake <> "" Then
                                    KoumokuA = KoumokuA & PkgShowPUchiwake
                                End If
                                ' The packaging sum row is added only when there are packaging
                                ' detail rows to sum.
                                If PkgShowPUchiwake <> "" Then
                                    KoumokuA = KoumokuA & PkgShowPUchiwakeGoukei
                                End If

                            End If

                            ' This block runs after the cost block and resets KoumokuA. If the
                            ' cost menu item and a nutrition item are both checked, the nutrition
                            ' rows replace the cost rows. From here on, KoumokuA holds the
                            ' per-piece table and NutritionCalo2 the per-100 g table.
                            If レシピ栄養内訳ToolStripMenuItem.Checked Or 食品表示ラベルToolStripMenuItem.Checked Then
                                ' An empty yield is written back as "100", so each division by
                                ' itemArray(16) / 100 below divides by 1. The change stays in
                                ' itemArray, so every layout printed afterwards shows 100% as the
                                ' yield of such a record.
                                If itemArray(16) = "" Then itemArray(16) = "100"
                                KoumokuA = ""
                                NutritionCalo2 = ""
                                ' The per-piece table has twelve columns: the name, five per-gram
                                ' values, grams per piece and five per-piece amounts. Every data
                                ' row and the total row keep that count.
                                KoumokuA = "<tr><th>材料名</th><th>熱量(kcal/1g)</th><th>" &
                                "たんぱく質(g/1g)</th><th>脂質(g/1g)</th><th>" &
                                "炭水化物(g/1g)</th><th>食塩相当量(g/1g)</th><th>使用量(g/1個)</th><th>" &
                                "熱量(kcal/1個)</th><th>たんぱく質(g/1個)</th><th>脂質(g/1個)</th><th>" &
                                "炭水化物(g/1個)</th><th>食塩相当量(g/1個)</th></tr>"
                                ' The per-100 g table has the same five per-gram columns. Its gram
                                ' column holds kosuuG2, and its amount columns hold the shousai6
                                ' to shousai10 results.
                                NutritionCalo2 = "<tr><th>材料名</th><th>熱量(kcal/1g)</th><th>" &
                                "たんぱく質(g/1g)</th><th>脂質(g/1g)</th><th>" &
                                "炭水化物(g/1g)</th><th>食塩相当量(g/1g)</th><th>使用量(g/100g)</th><th>" &
                                "熱量(kcal/100g)</th><th>たんぱく質(g/100g)</th><th>脂質(g/100g)</th><th>" &
                                "炭水化物(g/100g)</th><th>食塩相当量(g/100g)</th></tr>"
                                ' These are cell strings, not numbers. In both loops, every branch
                                ' of every check assigns all of its cell strings, so no value
                                ' carries over from the previous row.
                                Dim Calory1 As String = 0
                                Dim Tanpaku1 As String = 0
                                Dim Shibo1 As String = 0
                                Dim Tansui1 As String = 0
                                Dim Shio1 As String = 0
                                ' shousai1 to shousai5 hold one row's per-piece amounts, and
                                ' shousai6 to shousai10 its per-100 g amounts. Each is added
                                ' unrounded to the matching goukei before it is rounded for
                                ' display.
                                Dim shousai1 As Decimal = 0.0
                                Dim shousai2 As Decimal = 0.0
                                Dim shousai3 As Decimal = 0.0
                                Dim shousai4 As Decimal = 0.0
                                Dim shousai5 As Decimal = 0.0
                                Dim shousai6 As Decimal = 0.0
                                Dim shousai7 As Decimal = 0.0
                                Dim shousai8 As Decimal = 0.0
                                Dim shousai9 As Decimal = 0.0
                                Dim shousai10 As Decimal = 0.0
                                ' Calory11 to Shio11 hold the per-piece cells, and Calory111 to
                                ' Shio111, declared next, hold the per-100 g cells. Calory1 to
                                ' Shio1 above are the per-gram cells that both tables share.
                                Dim Calory11 As String = 0
                                Dim Tanpaku11 As String = 0
                                Dim Shibo11 As String = 0
                                Dim Tansui11 As String = 0
                                Dim Shio11 As String = 0
                                Dim Calory111 As String = 0
                                Dim Tanpaku111 As String = 0
                                Dim Shibo111 As String = 0
                                Dim Tansui111 As String = 0
                                Dim Shio111 As String = 0
                                ' count4 to count8 flag missing values for the per-piece totals of
                                ' energy, protein, fat, carbohydrate and salt. count9 to count13
                                ' do the same for the five per-100 g totals.
                                Dim count4 As Integer = 0
                                Dim count5 As Integer = 0
                                Dim count6 As Integer = 0
                                Dim count7 As Integer = 0
                                Dim count8 As Integer = 0
                                Dim count9 As Integer = 0
                                Dim count10 As Integer = 0
                                Dim count11 As Integer = 0
                                Dim count12 As Integer = 0
                                Dim count13 As Integer = 0
                                ' juryou6, juryou7 and kosuuG hold one row's raw grams, its grams
                                ' per 100 g, and its grams per 100 g with the yield applied.
                                ' count14, count15 and count16 flag missing quantities for their
                                ' totals.
                                Dim juryou6 As Decimal = 0.0
                                Dim juryoStr1 As String = 0
                                Dim count14 As Integer = 0
                                Dim juryou7 As Decimal = 0.0
                                Dim juryoStr2 As String = 0
                                Dim count15 As Integer = 0
                                ' goukei1 to goukei5 sum the per-piece energy, protein, fat,
                                ' carbohydrate and salt. goukei6 sums raw grams, and goukei7 to
                                ' goukei11 sum the per-100 g nutrients. goukei12 and goukei13, the
                                ' latter declared further down, sum the per-100 g grams without
                                ' and with the yield.
                                Dim goukei1 As Decimal = 0.0
                                Dim goukei2 As Decimal = 0.0
                                Dim goukei3 As Decimal = 0.0
                                Dim goukei4 As Decimal = 0.0
                                Dim goukei5 As Decimal = 0.0
                                Dim goukei6 As Decimal = 0.0
                                Dim goukei7 As Decimal = 0.0
                                Dim goukei8 As Decimal = 0.0
                                Dim goukei9 As Decimal = 0.0
                                Dim goukei10 As Decimal = 0.0
                                Dim goukei11 As Decimal = 0.0
                                Dim goukei12 As Decimal = 0.0
                                ' goukeiStr1 to goukeiStr5 are the per-piece total cells, and
                                ' goukeiStrG1 to goukeiStrG5, declared next, are the per-100 g
                                ' total cells. Each is either a rounded number or '-'.
                                Dim goukeiStr1 As String = 0
                                Dim goukeiStr2 As String = 0
                                Dim goukeiStr3 As String = 0
                                Dim goukeiStr4 As String = 0
                                Dim goukeiStr5 As String = 0
                                Dim juryoT1 As String = ""
                                Dim goukeiStrG1 As String = 0
                                Dim goukeiStrG2 As String = 0
                                Dim goukeiStrG3 As String = 0
                                Dim goukeiStrG4 As String = 0
                                Dim goukeiStrG5 As String = 0
                                Dim juryoT2 As String = ""
                                Dim Shousai_juryo6 As String = 0
                                Dim kosuuG As Decimal = 0.0
                                Dim kosuuG2 As String = 0
                                Dim count16 As Integer = 0
                                Dim goukei13 As Decimal = 0.0
                                Dim juryoT3 As String = ""
                                Dim juryoT4 As String = ""
                                Dim juryou5 As Decimal = 0.0
                                ' shousaiJuryo1 and ShousaiJuryoS become the gram cells of the
                                ' per-piece and per-100 g total rows.
                                Dim shousaiJuryo1 As String
                                Dim ShousaiJuryoS As String
                                ' juryou5 has to be summed from the filling rows before the dough
                                ' loop runs. Every dough row's per-100 g figure divides by field 6
                                ' plus this total. Filling rows with a non-numeric quantity are
                                ' skipped here but still show as '-' in the loops below.
                                For Each haigo_temp As String In ListBox10.Items
                                    Dim haigoSplit As String() = Split(haigo_temp, ",")
                                    If IsNumeric(haigoSplit(14)) Then
                                        juryou5 = juryou5 + haigoSplit(14)
                                    End If
                                Next

                                ' Dough rows are processed first, so in both nutrition tables the
                                ' dough rows come before the filling rows.
                                For Each haigo_temp As String In ListBox8.Items
                                    Dim haigoSplit As String() = Split(haigo_temp, ",")

                                    ' The per-gram columns come from field 5 energy, 9 protein, 6
                                    ' fat, 10 carbohydrate and 8 salt, in the order of the headers
                                    ' above. Each nutrient has its own pair of counters, one per
                                    ' piece and one per 100 g. A missing value therefore blanks
                                    ' only that nutrient's totals.
                                    If IsNumeric(haigoSplit(5)) Then
                                        ' A per-piece amount needs both the nutrient value and the
                                        ' quantity. If either is missing, the per-piece cell and
                                        ' the per-100 g cell both become '-'.
                                        If IsNumeric(haigoSplit(14)) Then
                                            ' Per-piece nutrients use raw grams with no yield
                                            ' factor. The yield changes what one piece weighs, not
                                            ' how much of each nutrient it holds. Only the per-100
                                            ' g figures, shousai6 to shousai10, are divided by the
                                            ' yield.
                                            shousai1 = haigoSplit(5) * haigoSplit(14)
                                            ' goukei1 collects the unrounded amount, so the energy
                                            ' total is the rounded sum of exact values. For
                                            ' example, 30 g at 2 kcal/g adds 60.
                                            goukei1 = goukei1 + shousai1
                                            shousai1 = System.Math.Round(shousai1, 2, MidpointRounding.AwayFromZero)
                                            Calory11 = Convert.ToDouble(shousai1)
                                            ' The per-gram cell is the field rounded to two places
                                            ' and passed through Double to drop trailing zeros, so
                                            ' 2.50 is shown as 2.5.
                                            Calory1 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(5)), 2, MidpointRounding.AwayFromZero))
                                            ' The per-100 g share of one dough ingredient is its
                                            ' per-gram value × grams ÷ (yield / 100) × 100 ÷
                                            ' (field 6 + juryou5). With field 6 at 60 g, fillings
                                            ' at 20 g, an ingredient of 30 g at 2 kcal/g and a
                                            ' yield of 90, this is 30 ÷ 0.9 × 100 ÷ 80 = 41.67 g,
                                            ' or 83.33 kcal per 100 g. The divisor is field 6 plus
                                            ' the filling total, not the sum of the dough rows.
                                            ' The gram column without yield therefore totals 100
                                            ' only when the dough rows add up to field 6.
                                            shousai6 = haigoSplit(5) * (haigoSplit(14) / (itemArray(16) / 100) * (100 / (itemArray(6) + juryou5)))
                                            ' goukei7 collects each row's share of energy per 100
                                            ' g of finished product. In the example above, that
                                            ' one ingredient adds 83.33 kcal.
                                            goukei7 = goukei7 + shousai6
                                            shousai6 = System.Math.Round(shousai6, 2, MidpointRounding.AwayFromZero)
                                            Calory111 = Convert.ToDouble(shousai6)
                                        Else
                                            ' With no numeric quantity, the per-gram energy is
                                            ' still shown, but both amount cells are '-'. count4
                                            ' and count9 then make both energy totals '-'.
                                            Calory11 = "-"
                                            count4 = count4 + 1
                                            Calory111 = "-"
                                            count9 = count9 + 1
                                            Calory1 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(5)), 2, MidpointRounding.AwayFromZero))
                                        End If
                                    Else
                                        ' With no numeric energy value, all three energy cells of
                                        ' the row show '-'.
                                        Calory11 = "-"
                                        Calory111 = "-"
                                        count4 = count4 + 1
                                        count9 = count9 + 1
                                        Calory1 = "-"
                                    End If

                                    ' Protein follows the same pattern, using field 9 with
                                    ' goukei2, goukei8, count5 and count10.
                                    If IsNumeric(haigoSplit(9)) Then
                                        If IsNumeric(haigoSplit(14)) Then
                                            shousai2 = haigoSplit(9) * haigoSplit(14)
                                            goukei2 = goukei2 + shousai2
                                            shousai2 = System.Math.Round(shousai2, 2, MidpointRounding.AwayFromZero)
                                            Tanpaku11 = Convert.ToDouble(shousai2)
                                            Tanpaku1 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(9)), 2, MidpointRounding.AwayFromZero))
                                            shousai7 = haigoSplit(9) * (haigoSplit(14) / (itemArray(16) / 100) * (100 / (itemArray(6) + juryou5)))
                                            goukei8 = goukei8 + shousai7
                                            shousai7 = System.Math.Round(shousai7, 2, MidpointRounding.AwayFromZero)
                                            Tanpaku111 = Convert.ToDouble(shousai7)
                                        Else
                                            Tanpaku11 = "-"
                                            Tanpaku111 = "-"
                                            count5 = count5 + 1
                                            count10 = count10 + 1
                                            Tanpaku1 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(9)), 2, MidpointRounding.AwayFromZero))
                                        End If
                                    Else
                                        Tanpaku11 = "-"
                                        Tanpaku111 = "-"
                                        count5 = count5 + 1
                                        count10 = count10 + 1
                                        Tanpaku1 = "-"
                                    End If

                                    ' Fat uses field 6 of the ingredient, not field 6 of the
                                    ' product record, together with goukei3, goukei9, count6 and
                                    ' count11.
                                    If IsNumeric(haigoSplit(6)) Then
                                        If IsNumeric(haigoSplit(14)) Then
                                            shousai3 = haigoSplit(6) * haigoSplit(14)
                                            goukei3 = goukei3 + shousai3
                                            shousai3 = System.Math.Round(shousai3, 2, MidpointRounding.AwayFromZero)
                                            Shibo11 = Convert.ToDouble(shousai3)
                                            Shibo1 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(6)), 2, MidpointRounding.AwayFromZero))
                                            shousai8 = haigoSplit(6) * (haigoSplit(14) / (itemArray(16) / 100) * (100 / (itemArray(6) + juryou5)))
                                            goukei9 = goukei9 + shousai8
                                            shousai8 = System.Math.Round(shousai8, 2, MidpointRounding.AwayFromZero)
                                            Shibo111 = Convert.ToDouble(shousai8)
                                        Else
                                            Shibo11 = "-"
                                            Shibo111 = "-"
                                            count6 = count6 + 1
                                            count11 = count11 + 1
                                            Shibo1 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(6)), 2, MidpointRounding.AwayFromZero))
                                        End If

                                    Else
                                        Shibo11 = "-"
                                        Shibo111 = "-"
                                        count6 = count6 + 1
                                        count11 = count11 + 1
                                        Shibo1 = "-"
                                    End If

                                    ' Carbohydrate uses field 10 with goukei4, goukei10, count7
                                    ' and count12.
                                    If IsNumeric(haigoSplit(10)) Then
                                        If IsNumeric(haigoSplit(14)) Then
                                            shousai4 = haigoSplit(10) * haigoSplit(14)
                                            goukei4 = goukei4 + shousai4
                                            shousai4 = System.Math.Round(shousai4, 2, MidpointRounding.AwayFromZero)
                                            Tansui11 = Convert.ToDouble(shousai4)
                                            Tansui1 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(10)), 2, MidpointRounding.AwayFromZero))
                                            shousai9 = haigoSplit(10) * (haigoSplit(14) / (itemArray(16) / 100) * (100 / (itemArray(6) + juryou5)))
                                            goukei10 = goukei10 + shousai9
                                            shousai9 = System.Math.Round(shousai9, 2, MidpointRounding.AwayFromZero)
                                            Tansui111 = Convert.ToDouble(shousai9)
                                        Else
                                            Tansui11 = "-"
                                            Tansui1 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(10)), 2, MidpointRounding.AwayFromZero))
                                            count7 = count7 + 1
                                            Tansui111 = "-"
                                            count12 = count12 + 1
                                        End If
                                    Else
                                        Tansui11 = "-"
                                        Tansui1 = "-"
                                        count7 = count7 + 1
                                        Tansui111 = "-"
                                        count12 = count12 + 1
                                    End If

                                    ' Salt uses field 8 with goukei5, goukei11, count8 and
                                    ' count13. Each nutrient is checked on its own, so one row can
                                    ' add to the energy total and still leave the salt total as
                                    ' '-'.
                                    If IsNumeric(haigoSplit(8)) Then
                                        If IsNumeric(haigoSplit(14)) Then
                                            shousai5 = haigoSplit(8) * haigoSplit(14)
                                            goukei5 = goukei5 + shousai5
                                            shousai5 = System.Math.Round(shousai5, 2, MidpointRounding.AwayFromZero)
                                            Shio11 = Convert.ToDouble(shousai5)
                                            Shio1 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(8)), 2, MidpointRounding.AwayFromZero))
                                            shousai10 = haigoSplit(8) * (haigoSplit(14) / (itemArray(16) / 100) * (100 / (itemArray(6) + juryou5)))
                                            goukei11 = goukei11 + shousai10
                                            shousai10 = System.Math.Round(shousai10, 2, MidpointRounding.AwayFromZero)
                                            Shio111 = Convert.ToDouble(shousai10)
                                        Else
                                            Shio11 = "-"
                                            Shio1 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(8)), 2, MidpointRounding.AwayFromZero))
                                            count8 = count8 + 1
                                            Shio111 = "-"
                                            count13 = count13 + 1
                                        End If
                                    Else
                                        Shio11 = "-"
                                        Shio1 = "-"
                                        count8 = count8 + 1
                                        Shio111 = "-"
                                        count13 = count13 + 1
                                    End If

                                    ' The gram cells come last. A missing quantity raises count14,
                                    ' count15 and count16 together, so all three gram totals
                                    ' become '-'.
                                    If IsNumeric(haigoSplit(14)) Then
                                        juryou6 = haigoSplit(14)
                                        ' goukei6 sums raw grams for dough rows and filling rows
                                        ' alike, which gives the raw weight of one piece.
                                        goukei6 = goukei6 + juryou6
                                        juryou6 = System.Math.Round(juryou6, 2, MidpointRounding.AwayFromZero)
                                        juryoStr1 = Convert.ToDouble(juryou6)
                                        ' juryou7 is the ingredient's grams per 100 g before
                                        ' yield, and kosuuG is the same after yield. For 30 g out
                                        ' of 80 g raw per piece, juryou7 = 37.5 and kosuuG at a
                                        ' yield of 90 = 41.67. The yield divides here: 80 g raw
                                        ' becomes 72 g finished, so each 100 g of finished product
                                        ' takes more than 100 g of raw material.
                                        juryou7 = haigoSplit(14) * (100 / (itemArray(6) + juryou5))
                                        goukei12 = goukei12 + juryou7
                                        juryou7 = System.Math.Round(juryou7, 2, MidpointRounding.AwayFromZero)
                                        juryoStr2 = Convert.ToDouble(juryou7)
                                        '仕上がり重量比の増減も考慮する
                                        kosuuG = haigoSplit(14) / (itemArray(16) / 100) * (100 / (itemArray(6) + juryou5))
                                        goukei13 = goukei13 + kosuuG
                                        kosuuG = System.Math.Round(kosuuG, 2, MidpointRounding.AwayFromZero)
                                        kosuuG2 = Convert.ToDouble(kosuuG)
                                    Else
                                        juryoStr1 = "-"
                                        count14 = count14 + 1
                                        juryoStr2 = "-"
                                        count15 = count15 + 1
                                        kosuuG2 = "-"
                                        count16 = count16 + 1
                                    End If

                                    If itemArray(16) <> 100 Then
                                        Shousai_juryo6 = kosuuG2 & " &#8658; " & juryoStr2
                                    End If

                                    ' The per-piece and per-100 g tables must list the same rows
                                    ' in the same order, so both are extended inside one loop pass
                                    ' with the same highlight rule.
                                    If haigoSplit(2).Contains("(削除済)") Then '削除済なら
                                        KoumokuA = KoumokuA & "<tr bgcolor=yellow>" & "<td>" & haigoSplit(2) & "</td><td>" &
                                        Calory1 & "</td><td>" &
                                        Tanpaku1 & "</td><td>" &
                                        Shibo1 & "</td><td>" &
                                        Tansui1 & "</td><td>" &
                                        Shio1 & "</td><td>" &
                                        juryoStr1 & "</td><td>" &
                                        Calory11 & "</td><td>" &
                                        Tanpaku11 & "</td><td>" &
                                        Shibo11 & "</td><td>" &
                                        Tansui11 & "</td><td>" &
                                        Shio11 & "</td></tr>"
                                    Else
                                        KoumokuA = KoumokuA & "<tr>" & "<td>" & haigoSplit(2) & "</td><td>" &
                                        Calory1 & "</td><td>" &
                                        Tanpaku1 & "</td><td>" &
                                        Shibo1 & "</td><td>" &
                                        Tansui1 & "</td><td>" &
                                        Shio1 & "</td><td>" &
                                        juryoStr1 & "</td><td>" &
                                        Calory11 & "</td><td>" &
                                        Tanpaku11 & "</td><td>" &
                                        Shibo11 & "</td><td>" &
                                        Tansui11 & "</td><td>" &
                                        Shio11 & "</td></tr>"
                                    End If

                                    If haigoSplit(2).Contains("(削除済)") Then '削除済なら
                                        ' The per-100 g row repeats the per-gram cells, but puts
                                        ' kosuuG2 in the gram column and the shousai6 to shousai10
                                        ' results after it. The gram cell is nowrap.
                                        NutritionCalo2 = NutritionCalo2 & "<tr bgcolor=yellow>" & "<td>" & haigoSplit(2) & "</td><td>" &
                                        Calory1 & "</td><td>" &
                                        Tanpaku1 & "</td><td>" &
                                        Shibo1 & "</td><td>" &
                                        Tansui1 & "</td><td>" &
                                        Shio1 & "</td><td nowrap>" &
                                        kosuuG2 & "</td><td>" &
                                        Calory111 & "</td><td>" &
                                        Tanpaku111 & "</td><td>" &
                                        Shibo111 & "</td><td>" &
                                        Tansui111 & "</td><td>" &
                                        Shio111 & "</td></tr>"
                                    Else
                                        NutritionCalo2 = NutritionCalo2 & "<tr>" & "<td>" & haigoSplit(2) & "</td><td>" &
                                        Calory1 & "</td><td>" &
                                        Tanpaku1 & "</td><td>" &
                                        Shibo1 & "</td><td>" &
                                        Tansui1 & "</td><td>" &
                                        Shio1 & "</td><td nowrap>" &
                                        kosuuG2 & "</td><td>" &
                                        Calory111 & "</td><td>" &
                                        Tanpaku111 & "</td><td>" &
                                        Shibo111 & "</td><td>" &
                                        Tansui111 & "</td><td>" &
                                        Shio111 & "</td></tr>"
                                    End If
                                Next

                                ' The filling loop sets the per-gram cell before checking the
                                ' quantity, so a filling with no quantity still shows its per-gram
                                ' values while its amounts are '-'.
                                For Each haigo_temp As String In ListBox10.Items
                                    ' Filling rows use the same fields, sums and counters as dough
                                    ' rows, so each nutrient total covers dough and fillings
                                    ' together.
                                    Dim haigoSplit As String() = Split(haigo_temp, ",")
                                    If IsNumeric(haigoSplit(5)) Then
                                        Calory1 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(5)), 2, MidpointRounding.AwayFromZero))
                                        If IsNumeric(haigoSplit(14)) Then
                                            shousai1 = haigoSplit(5) * haigoSplit(14)
                                            goukei1 = goukei1 + shousai1
                                            shousai1 = System.Math.Round(shousai1, 2, MidpointRounding.AwayFromZero)
                                            Calory11 = Convert.ToDouble(shousai1)
                                            ' The per-100 g divisor is the same field 6 plus
                                            ' juryou5 used for dough, so filling rows are measured
                                            ' on the same scale as dough rows.
                                            shousai6 = haigoSplit(5) * (haigoSplit(14) / (itemArray(16) / 100) * (100 / (itemArray(6) + juryou5)))
                                            goukei7 = goukei7 + shousai6
                                            shousai6 = System.Math.Round(shousai6, 2, MidpointRounding.AwayFromZero)
                                            Calory111 = Convert.ToDouble(shousai6)
                                        Else
                                            Calory11 = "-"
                                            count4 = count4 + 1
                                            Calory111 = "-"
                                            count9 = count9 + 1
                                        End If

                                    Else
                                        Calory11 = "-"
                                        Calory1 = "-"
                                        count4 = count4 + 1
                                        Calory111 = "-"
                                        count9 = count9 + 1
                                    End If

                                    If IsNumeric(haigoSplit(9)) Then
                                        Tanpaku1 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(9)), 2, MidpointRounding.AwayFromZero))
                                        If IsNumeric(haigoSplit(14)) Then
                                            shousai2 = haigoSplit(9) * haigoSplit(14)
                                            goukei2 = goukei2 + shousai2
                                            shousai2 = System.Math.Round(shousai2, 2, MidpointRounding.AwayFromZero)
                                            Tanpaku11 = Convert.ToDouble(shousai2)
                                            shousai7 = haigoSplit(9) * (haigoSplit(14) / (itemArray(16) / 100) * (100 / (itemArray(6) + juryou5)))
                                            goukei8 = goukei8 + shousai7
                                            shousai7 = System.Math.Round(shousai7, 2, MidpointRounding.AwayFromZero)
                                            Tanpaku111 = Convert.ToDouble(shousai7)
                                        Else
                                            Tanpaku11 = "-"
                                            count5 = count5 + 1
                                            Tanpaku111 = "-"
                                            count10 = count10 + 1
                                        End If

                                    Else
                                        Tanpaku11 = "-"
                                        Tanpaku1 = "-"
                                        count5 = count5 + 1
                                        Tanpaku111 = "-"
                                        count10 = count10 + 1
                                    End If

                                    If IsNumeric(haigoSplit(6)) Then
                                        Shibo1 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(6)), 2, MidpointRounding.AwayFromZero))
                                        If IsNumeric(haigoSplit(14)) Then
                                            shousai3 = haigoSplit(6) * haigoSplit(14)
                                            goukei3 = goukei3 + shousai3
                                            shousai3 = System.Math.Round(shousai3, 2, MidpointRounding.AwayFromZero)
                                            Shibo11 = Convert.ToDouble(shousai3)
                                            shousai8 = haigoSplit(6) * (haigoSplit(14) / (itemArray(16) / 100) * (100 / (itemArray(6) + juryou5)))
                                            goukei9 = goukei9 + shousai8
                                            shousai8 = System.Math.Round(shousai8, 2, MidpointRounding.AwayFromZero)
                                            Shibo111 = Convert.ToDouble(shousai8)
                                        Else
                                            Shibo11 = "-"
                                            count6 = count6 + 1
                                            Shibo111 = "-"
                                            count11 = count11 + 1
                                        End If

                                    Else
                                        Shibo11 = "-"
                                        Shibo1 = "-"
                                        count6 = count6 + 1
                                        Shibo111 = "-"
                                        count11 = count11 + 1
                                    End If

                                    If IsNumeric(haigoSplit(10)) Then
                                        Tansui1 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(10)), 2, MidpointRounding.AwayFromZero))
                                        If IsNumeric(haigoSplit(14)) Then
                                            shousai4 = haigoSplit(10) * haigoSplit(14)
                                            goukei4 = goukei4 + shousai4
                                            shousai4 = System.Math.Round(shousai4, 2, MidpointRounding.AwayFromZero)
                                            Tansui11 = Convert.ToDouble(shousai4)
                                            shousai9 = haigoSplit(10) * (haigoSplit(14) / (itemArray(16) / 100) * (100 / (itemArray(6) + juryou5)))
                                            goukei10 = goukei10 + shousai9
                                            shousai9 = System.Math.Round(shousai9, 2, MidpointRounding.AwayFromZero)
                                            Tansui111 = Convert.ToDouble(shousai9)
                                        Else
                                            Tansui11 = "-"
                                            count7 = count7 + 1
                                            Tansui111 = "-"
                                            count12 = count12 + 1
                                        End If

                                    Else
                                        Tansui11 = "-"
                                        Tansui1 = "-"
                                        count7 = count7 + 1
                                        Tansui111 = "-"
                                        count12 = count12 + 1
                                    End If

                                    If IsNumeric(haigoSplit(8)) Then
                                        Shio1 = Convert.ToDouble(System.Math.Round(CDec(haigoSplit(8)), 2, MidpointRounding.AwayFromZero))
                                        If IsNumeric(haigoSplit(14)) Then
                                            shousai5 = haigoSplit(8) * haigoSplit(14)
                                            goukei5 = goukei5 + shousai5
                                            shousai5 = System.Math.Round(shousai5, 2, MidpointRounding.AwayFromZero)
                                            Shio11 = Convert.ToDouble(shousai5)
                                            shousai10 = haigoSplit(8) * (haigoSplit(14) / (itemArray(16) / 100) * (100 / (itemArray(6) + juryou5)))
                                            goukei11 = goukei11 + shousai10
                                            shousai10 = System.Math.Round(shousai10, 2, MidpointRounding.AwayFromZero)
                                            Shio111 = Convert.ToDouble(shousai10)
                                        Else
                                            Shio11 = "-"
                                            count8 = count8 + 1
                                            Shio111 = "-"
                                            count13 = count13 + 1
                                        End If

                                    Else
                                        Shio11 = "-"
                                        Shio1 = "-"
                                        count8 = count8 + 1
                                        Shio111 = "-"
                                        count13 = count13 + 1
                                    End If

                                    If IsNumeric(haigoSplit(14)) Then
                                        juryou6 = haigoSplit(14)
                                        goukei6 = goukei6 + juryou6
                                        juryou6 = System.Math.Round(juryou6, 2, MidpointRounding.AwayFromZero)
                                        juryoStr1 = Convert.ToDouble(juryou6)
                                        juryou7 = haigoSplit(14) * (100 / (itemArray(6) + juryou5))
                                        goukei12 = goukei12 + juryou7
                                        juryou7 = System.Math.Round(juryou7, 2, MidpointRounding.AwayFromZero)
                                        juryoStr2 = Convert.ToDouble(juryou7)
                                        kosuuG = haigoSplit(14) / (itemArray(16) / 100) * (100 / (itemArray(6) + juryou5))
                                        goukei13 = goukei13 + kosuuG
                                        kosuuG = System.Math.Round(kosuuG, 2, MidpointRounding.AwayFromZero)
                                        kosuuG2 = Convert.ToDouble(kosuuG)

                                    Else
                                        juryoStr1 = "-"
                                        count14 = count14 + 1
                                        juryoStr2 = "-"
                                        count15 = count15 + 1
                                        kosuuG2 = "-"
                                        count16 = count16 + 1
                                    End If

                                    If itemArray(16) <> 100 Then
                                        Shousai_juryo6 = kosuuG2 & " &#8658; " & juryoStr2
                                    End If

                                    If haigoSplit(2).Contains("(削除済)") Then '削除済なら
                                        ' Deleted filling rows use #cd853f, and other filling rows
                                        ' use pink. This matches the legend on the nutrition
                                        ' breakdown page.
                                        KoumokuA = KoumokuA & "<tr bgcolor=#cd853f>" & "<td>" & haigoSplit(2) & "</td><td>" &
                                        Calory1 & "</td><td>" &
                                        Tanpaku1 & "</td><td>" &
                                        Shibo1 & "</td><td>" &
                                        Tansui1 & "</td><td>" &
                                        Shio1 & "</td><td>" &
                                        juryoStr1 & "</td><td>" &
                                        Calory11 & "</td><td>" &
                                        Tanpaku11 & "</td><td>" &
                                        Shibo11 & "</td><td>" &
                                        Tansui11 & "</td><td>" &
                                        Shio11 & "</td></tr>"
                                    Else
                                        KoumokuA = KoumokuA & "<tr bgcolor=pink>" & "<td>" & haigoSplit(2) & "</td><td>" &
                                        Calory1 & "</td><td>" &
                                        Tanpaku1 & "</td><td>" &
                                        Shibo1 & "</td><td>" &
                                        Tansui1 & "</td><td>" &
                                        Shio1 & "</td><td>" &
                                        juryoStr1 & "</td><td>" &
                                        Calory11 & "</td><td>" &
                                        Tanpaku11 & "</td><td>" &
                                        Shibo11 & "</td><td>" &
                                        Tansui11 & "</td><td>" &
                                        Shio11 & "</td></tr>"
                                    End If

                                    If haigoSplit(2).Contains("(削除済)") Then '削除済なら
                                        ' The per-100 g table uses the same colours, so the two
                                        ' tables line up row for row.
                                        NutritionCalo2 = NutritionCalo2 & "<tr bgcolor=#cd853f>" & "<td>" & haigoSplit(2) & "</td><td>" &
                                        Calory1 & "</td><td>" &
                                        Tanpaku1 & "</td><td>" &
                                        Shibo1 & "</td><td>" &
                                        Tansui1 & "</td><td>" &
                                        Shio1 & "</td><td nowrap>" &
                                        kosuuG2 & "</td><td>" &
                                        Calory111 & "</td><td>" &
                                        Tanpaku111 & "</td><td>" &
                                        Shibo111 & "</td><td>" &
                                        Tansui111 & "</td><td>" &
                                        Shio111 & "</td></tr>"
                                    Else
                                        NutritionCalo2 = NutritionCalo2 & "<tr bgcolor=pink>" & "<td>" & haigoSplit(2) & "</td><td>" &
                                        Calory1 & "</td><td>" &
                                        Tanpaku1 & "</td><td>" &
                                        Shibo1 & "</td><td>" &
                                        Tansui1 & "</td><td>" &
                                        Shio1 & "</td><td nowrap>" &
                                        kosuuG2 & "</td><td>" &
                                        Calory111 & "</td><td>" &
                                        Tanpaku111 & "</td><td>" &
                                        Shibo111 & "</td><td>" &
                                        Tansui111 & "</td><td>" &
                                        Shio111 & "</td></tr>"
                                    End If
                                Next

                                ' A per-piece total is written only when no row lacked that
                                ' nutrient or its quantity. Otherwise the breakdown shows '-' and
                                ' the label shows 計算不可. The same rule holds for each pair of
                                ' totals below.
                                If count4 = 0 Then
                                    ' For example, rows of 60 kcal and 35.555 kcal give 95.555,
                                    ' which is shown as "95.56 kcal" on the label and as 95.56 in
                                    ' the table.
                                    goukei1 = System.Math.Round(goukei1, 2, MidpointRounding.AwayFromZero)
                                    goukeiStr1 = Convert.ToDouble(goukei1)
                                    CaloryTotal1 = goukeiStr1 & " kcal"
                                Else
                                    goukeiStr1 = "-"
                                    CaloryTotal1 = "計算不可"
                                End If

                                ' The total is rounded once, after the exact sum. For example, two
                                ' rows of 1.004 kcal show 1 and 1, but the total shows 2.01.
                                If count9 = 0 Then
                                    goukei7 = System.Math.Round(goukei7, 2, MidpointRounding.AwayFromZero)
                                    goukeiStrG1 = Convert.ToDouble(goukei7)
                                    CaloryTotal2 = goukeiStrG1 & " kcal"
                                Else
                                    goukeiStrG1 = "-"
                                    CaloryTotal2 = "計算不可"
                                End If

                                ' The protein totals, and the fat, carbohydrate and salt pairs
                                ' that follow, obey the same rules with their own counters.
                                If count5 = 0 Then
                                    goukei2 = System.Math.Round(goukei2, 2, MidpointRounding.AwayFromZero)
                                    goukeiStr2 = Convert.ToDouble(goukei2)
                                    TanpakuTotal1 = goukeiStr2 & " g"
                                Else
                                    goukeiStr2 = "-"
                                    TanpakuTotal1 = "計算不可"
                                End If

                                If count10 = 0 Then
                                    goukei8 = System.Math.Round(goukei8, 2, MidpointRounding.AwayFromZero)
                                    goukeiStrG2 = Convert.ToDouble(goukei8)
                                    TanpakuTotal2 = goukeiStrG2 & " g"
                                Else
                                    goukeiStrG2 = "-"
                                    TanpakuTotal2 = "計算不可"
                                End If

                                If count6 = 0 Then
                                    goukei3 = System.Math.Round(goukei3, 2, MidpointRounding.AwayFromZero)
                                    goukeiStr3 = Convert.ToDouble(goukei3)
                                    FatTotal1 = goukeiStr3 & " g"
                                Else
                                    goukeiStr3 = "-"
                                    FatTotal1 = "計算不可"
                                End If

                                If count11 = 0 Then
                                    goukei9 = System.Math.Round(goukei9, 2, MidpointRounding.AwayFromZero)
                                    goukeiStrG3 = Convert.ToDouble(goukei9)
                                    FatTotal2 = goukeiStrG3 & " g"
                                Else
                                    goukeiStrG3 = "-"
                                    FatTotal2 = "計算不可"
                                End If

                                If count7 = 0 Then
                                    goukei4 = System.Math.Round(goukei4, 2, MidpointRounding.AwayFromZero)
                                    goukeiStr4 = Convert.ToDouble(goukei4)
                                    TansuiTotal1 = goukeiStr4 & " g"
                                Else
                                    goukeiStr4 = "-"
                                    TansuiTotal1 = "計算不可"
                                End If

                                If count12 = 0 Then
                                    goukei10 = System.Math.Round(goukei10, 2, MidpointRounding.AwayFromZero)
                                    goukeiStrG4 = Convert.ToDouble(goukei10)
                                    TansuiTotal2 = goukeiStrG4 & " g"
                                Else
                                    goukeiStrG4 = "-"
                                    TansuiTotal2 = "計算不可"
                                End If

                                If count8 = 0 Then
                                    goukei5 = System.Math.Round(goukei5, 2, MidpointRounding.AwayFromZero)
                                    goukeiStr5 = Convert.ToDouble(goukei5)
                                    ShioTotal1 = goukeiStr5 & " g"
                                Else
                                    goukeiStr5 = "-"
                                    ShioTotal1 = "計算不可"
                                End If

                                If count13 = 0 Then
                                    goukei11 = System.Math.Round(goukei11, 2, MidpointRounding.AwayFromZero)
                                    goukeiStrG5 = Convert.ToDouble(goukei11)
                                    ShioTotal2 = goukeiStrG5 & " g"
                                Else
                                    goukeiStrG5 = "-"
                                    ShioTotal2 = "計算不可"
                                End If

                                ' goukei6 is the total raw grams per piece, and juryoT3 the same
                                ' weight after the yield.
                                If count14 = 0 Then
                                    ' For example, 60 g of dough plus 20 g of filling gives
                                    ' juryoT1 = 80.
                                    goukei6 = System.Math.Round(goukei6, 2, MidpointRounding.AwayFromZero)
                                    juryoT1 = Convert.ToDouble(goukei6)
                                    ' juryoT3 is the finished weight for the nutrition view, found
                                    ' the same way as juryo6 in the cost view: 80 g raw at a yield
                                    ' of 90 gives 72.
                                    juryoT3 = Convert.ToDouble(System.Math.Round(CDec(goukei6 * (itemArray(16) / 100)), 2, MidpointRounding.AwayFromZero))
                                Else
                                    juryoT1 = "-"
                                    juryoT3 = "-"
                                End If

                                If count14 = 0 Then
                                    goukei6 = System.Math.Round(goukei6, 2, MidpointRounding.AwayFromZero)
                                    juryoT1 = Convert.ToDouble(goukei6)
                                    juryoT3 = Convert.ToDouble(System.Math.Round(CDec(goukei6 * (itemArray(16) / 100)), 2, MidpointRounding.AwayFromZero))
                                Else
                                    juryoT1 = "-"
                                    juryoT3 = "-"
                                End If

                                ' juryoT2 is the total per-100 g grams without yield. The next
                                ' block gives juryoT4, the total with yield. Both become '-' as
                                ' soon as one row lacks a quantity.
                                If count15 = 0 Then
                                    goukei12 = System.Math.Round(goukei12, 2, MidpointRounding.AwayFromZero)
                                    juryoT2 = Convert.ToDouble(goukei12)
                                Else
                                    juryoT2 = "-"
                                End If

                                If count16 = 0 Then
                                    goukei13 = System.Math.Round(goukei13, 2, MidpointRounding.AwayFromZero)
                                    juryoT4 = Convert.ToDouble(goukei13)
                                Else
                                    juryoT4 = "-"
                                End If

                                shousaiJuryo1 = ""
                                ' Field 16 can no longer be empty here, because the start of this
                                ' block wrote "100" into it. At a yield of 100, only the raw total
                                ' is shown.
                                If itemArray(16) = 100 Or itemArray(16) = "" Then
                                    shousaiJuryo1 = juryoT1
                                Else
                                    ' The cell shows raw grams, then the ⇒ entity, then the
                                    ' finished grams, and then the ratio on a smaller line.
                                    shousaiJuryo1 = juryoT1 & " &#8658; " & juryoT3 & "<br><br><font  style='font-weight: normal;font-size: 10pt;'>仕上がり重量比" & itemArray(16) & "%</font>"
                                End If

                                ShousaiJuryoS = ""
                                If itemArray(16) <> 100 Then
                                    ' The arrow reads "grams with yield ⇒ grams without". With 80
                                    ' g raw per piece and a yield of 90, the totals show 111.11 ⇒
                                    ' 100: 111.11 g of raw material go into each 100 g of finished
                                    ' product.
                                    ShousaiJuryoS = juryoT4 & " &#8658; " & juryoT2 & "<br><br><font  style='font-weight: normal;font-size: 10pt;'>仕上がり重量比" & itemArray(16) & "%</font>"
                                Else
                                    ' At a yield of 100 the two gram totals are equal, so only
                                    ' juryoT2 is shown.
                                    ShousaiJuryoS = juryoT2
                                End If
                                ' The per-piece total row leaves the five per-gram columns as '-',
                                ' because a sum of per-gram values has no meaning.
                                KoumokuA = KoumokuA & "<tr><th>合計</th><th>-</th><th>-</th><th>-</th><th>-</th><th>-</th><th nowrap>" & shousaiJuryo1 & "</th><th>" &
                                goukeiStr1 & "</th><th>" &
                                goukeiStr2 & "</th><th>" &
                                goukeiStr3 & "</th><th>" &
                                goukeiStr4 & "</th><th>" &
                                goukeiStr5 & "</th></tr>"
                                ' The per-100 g total row uses the yield-adjusted gram total
                                ' together with the goukei7 to goukei11 sums.
                                NutritionCalo2 = NutritionCalo2 & "<tr><th>合計</th><th>-</th><th>-</th><th>-</th><th>-</th><th>-</th><th nowrap>" & ShousaiJuryoS & "</th><th>" &
                                goukeiStrG1 & "</th><th>" &
                                goukeiStrG2 & "</th><th>" &
                                goukeiStrG3 & "</th><th>" &
                                goukeiStrG4 & "</th><th>" &
                                goukeiStrG5 & "</th></tr>"
                            End If

                            ' Output mode recreates File4 on every selection. If no page menu item
                            ' below is checked, the file is left empty.
                            FileClose(2)
                            ' Output mode creates File4 or empties it. Because the file is
                            ' reopened for every matching record, a second line with the same ID
                            ' replaces the page written for the first.
                            FileOpen(2, File4, OpenMode.Output)
                            ' Only one page layout is written. Checks are tried in this order:
                            ' combined page, old format, cost breakdown, nutrition breakdown,
                            ' label.
                            If レシピ原価栄養ToolStripMenuItem.Checked Then
                                ' This combined page is the only layout that carries the tooltip
                                ' styles and the PkgDelTell2 notice.
                                PrintLine(2, "<HTML>")
                                PrintLine(2, "<HEAD>")
                                ' The declared charset has to match the encoding PrintLine writes
                                ' with. FileOpen writes in the system's default ANSI code page.
                                PrintLine(2, "<META http-equiv=" & ControlChars.Quote & "Content-Type" & ControlChars.Quote & " content=" & ControlChars.Quote & "text/html; charset=Shift_JIS" & ControlChars.Quote & ">")
                                ' The other META lines declare CSS as the style language, and the
                                ' X-UA-Compatible line asks the browser control for its newest
                                ' document mode.
                                PrintLine(2, "<META http-equiv=" & ControlChars.Quote & "Content-Style-Type" & ControlChars.Quote & " content=" & ControlChars.Quote & "text/css" & ControlChars.Quote & ">")
                                PrintLine(2, "<meta http-equiv=" & ControlChars.Quote & "X-UA-Compatible" & ControlChars.Quote & " content=" & ControlChars.Quote & "IE=edge" & ControlChars.Quote & ">")
                                PrintLine(2, "<TITLE>製品</TITLE>")
                                ' Defines the .tooltip, .tooltiptext and .arrow classes. The text
                                ' box and the arrow stay hidden and fade in over 0.5 s while the
                                ' pointer is over a .tooltip element. Space(28) and the other
                                ' padding only indent the written markup.
                                PrintLine(2, vbCrLf & vbCrLf &
                                        Space(28) & "<style>" & vbCrLf &
                                        "        .tooltip {" & vbCrLf &
                                        "            position: relative;" & vbCrLf &
                                        "            display: inline-block;" & vbCrLf &
                                        "            cursor: pointer;" & vbCrLf &
                                        "        }" & vbCrLf &
                                        vbCrLf &
                                        "        .tooltip .tooltiptext {" & vbCrLf &
                                        "            visibility: hidden;" & vbCrLf &
                                        "            width: 350px;" & vbCrLf &
                                        "            background-color: sienna;" & vbCrLf &
                                        "            color: #FFF;" & vbCrLf &
                                        "            text-align: left;" & vbCrLf &
                                        "            padding: 7px;" & vbCrLf &
                                        "            border-radius: 6px;" & vbCrLf &
                                        vbCrLf &
                                        "            /* 位置を調整 */" & vbCrLf &
                                        "            position: absolute;" & vbCrLf &
                                        "            z-index: 1;" & vbCrLf &
                                        "            bottom: 150%;" & vbCrLf &
                                        "            left: -50%;" & vbCrLf &
                                        "            margin-left: -100px;" & vbCrLf &
                                        vbCrLf &
                                        "            /* アニメーション */" & vbCrLf &
                                        "            opacity: 0;" & vbCrLf &
                                        "            transition: opacity 0.5s;" & vbCrLf &
                                        "        }" & vbCrLf &
                                        vbCrLf &
                                        "        .tooltip:hover .tooltiptext {" & vbCrLf &
                                        "            visibility: visible;" & vbCrLf &
                                        "            opacity: 1;" & vbCrLf &
                                        "        }" & vbCrLf &
                                        "        /* 矢印を大きく */" & vbCrLf &
                                        "        .tooltip .arrow {" & vbCrLf &
                                        "            position: absolute;" & vbCrLf &
                                        "            bottom: 70%;" & vbCrLf &
                                        "            left: 50%;" & vbCrLf &
                                        "            margin-left: -10px; /* 矢印の位置を調整 */" & vbCrLf &
                                        "            border-width: 15px; /* 矢印のサイズを増やす */" & vbCrLf &
                                        "            border-style: solid;" & vbCrLf &
                                        "            border-color: sienna transparent transparent transparent;" & vbCrLf &
                                        "            visibility: hidden;" & vbCrLf &
                                        "            opacity: 0;" & vbCrLf &
                                        "            transition: opacity 0.5s;" & vbCrLf &
                                        "        }" & vbCrLf &
                                        vbCrLf &
                                        "        .tooltip:hover .arrow {" & vbCrLf &
                                        "            visibility: visible;" & vbCrLf &
                                        "            opacity: 1;" & vbCrLf &
                                        "        }" & vbCrLf &
                                        "    </style>" & vbCrLf &
                                        "<script>" & vbCrLf &
                                        vbCrLf &
                                        vbCrLf &
                                        vbCrLf &
                                        "</script>" & vbCrLf)
                                PrintLine(2, "</HEAD>")
                                ' The body sets one font family for the whole page, and the other
                                ' layouts use the same BODY style.
                                PrintLine(2, "<BODY style=" & ControlChars.Quote & "font-family: 'メイリオ';" & ControlChars.Quote & ">")
                                ' IngCheck is the number of deleted ingredients used by this
                                ' product. Any nonzero value adds the yellow warning with that
                                ' count.
                                If IngCheck <> 0 Then
                                    PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0 Bgcolor=yellow><TBODY>")
                                    ' IngCheck is inserted as a count, so a value of 2 reads
                                    ' "…のうち、2個の原材料、自家製原材料が…".
                                    PrintLine(2, "<TR><TD>この製品に使用されている原材料、自家製原材料のうち、" & IngCheck & "個の原材料、自家製原材料が、削除されているので、" &
                                            "原価、熱量などが正確に計算できません。この製品の修正画面で、削除されている原材料・自家製原材料を削除するか、別の原材料・自家製原材料に入れ替えてください。</TD></TR>")
                                    PrintLine(2, "</TBODY></TABLE>")
                                End If
                                ' PkgDelTell2 is placed between TBODY tags without added row tags,
                                ' inside a yellow table like the deleted-ingredient warning.
                                If PkgDelTell2 <> "" Then
                                    PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0 Bgcolor=yellow><TBODY>")
                                    PrintLine(2, PkgDelTell2)
                                    PrintLine(2, "</TBODY></TABLE>")
                                End If

                                PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                                ' Field 1, the product name, is printed in large type. Field 3,
                                ' the description, follows in a centred table 70% wide.
                                PrintLine(2, "<TR><TD align=center><font size=+3>" & itemArray(1) & "</font></TD></TR>")
                                PrintLine(2, "</TBODY></TABLE>")
                                PrintLine(2, "<center><TABLE width=70% cellpadding=3 cellspacing=0><TBODY>")
                                PrintLine(2, "<TR><TD align=center>" & itemArray(3) & "</TD></TR>")
                                PrintLine(2, "</TBODY></TABLE></center>")
                                If itemArray(9) <> "" Then
                                    PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0 style=" & ControlChars.Quote & "border-width : 1px 1px 1px 1px;border-style : solid solid solid solid;border-color : black black black black;" & ControlChars.Quote & "><TBODY>")
                                    PrintLine(2, "<TR><TD align=center>" & picture_str & "</TD></TR>")
                                    PrintLine(2, "</TBODY></TABLE><BR>")
                                End If

                                PrintLine(2, "<TABLE width=100% cellpadding=6 cellspacing=0><TBODY>")
                                ' The grey bar shows field 13 as the category on the left, and
                                ' fields 0 and 16 on the right. Field 16 is printed as stored with
                                ' "%" added, so an empty yield shows only "%" unless the nutrition
                                ' block has set it to 100.
                                PrintLine(2, "<TR bgcolor=" & ControlChars.Quote & "#cccccc" & ControlChars.Quote & "><TD><B>分類：</B>" & itemArray(13) & "</TD><TD align=right><B>ID：</B>" & itemArray(0) & "／<B>仕上り重量比：</B>" & itemArray(16) & "%</TD></TR>")
                                PrintLine(2, "</TBODY></TABLE>")

                                PrintLine(2, "<TABLE width=100% cellpadding=6 cellspacing=0><TBODY>")
                                ' The page body is a two-column table. The left cell, opened here,
                                ' holds the recipe tables, the steps and the nested ingredients.
                                ' The right cell, opened further down, holds the cost and
                                ' nutrition tables.
                                PrintLine(2, "<TR><TD width=50% valign=top>")
                                ' HaigoShow is placed inside TBODY without added row tags, so it
                                ' supplies the rows of the dough table itself.
                                PrintLine(2, "<B>配合 ： </B><BR><TABLE width = 100% cellpadding=3 cellspacing=0 border=1 style='margin-top: 3px;'><TBODY>" & HaigoShow & "</TBODY></TABLE>")
                                ' Field 10 controls the filling table and field 20 the packaging
                                ' table. The dough table is always printed.
                                If itemArray(10) <> "" Then

                                    PrintLine(2, "<br><B>配合(フィリングなど)</B><TABLE width=100% cellpadding=3 cellspacing=0 border=1 style='margin-top: 3px;'><TBODY>" & Haigo2Show & "</TBODY></TABLE>")

                                End If

                                If itemArray(20) <> "" Then

                                    PrintLine(2, "<br><B>包材等 ： </B><TABLE width=100% cellpadding=3 cellspacing=0 border=1 style='margin-top: 3px;'><TBODY>" & PkgShow & "</TBODY></TABLE>")

                                End If

                                ' Fields 4, 14 and 15 are printed here even when they are empty.
                                ' The old layout prints field 15 only when it has text.
                                PrintLine(2, "<br><B>工程 ： </B><BR><TABLE width = 100% cellpadding=3 cellspacing=0 border=0><TBODY><TD>" & itemArray(4) & "</TD></TBODY></TABLE>")
                                PrintLine(2, "<br><B>製法の要点 ： </B><BR><TABLE width = 100% cellpadding=3 cellspacing=0 border=0><TBODY><TD>" & itemArray(14) & "</TD></TBODY></TABLE>")
                                PrintLine(2, "<br><B>備考 ： </B><BR><TABLE width = 100% cellpadding=3 cellspacing=0 border=0><TBODY><TD>" & itemArray(15) & "</TD></TBODY></TABLE>")
                                ' Nested homemade-ingredient tables are printed by depth, from
                                ' level 2 to 6, separated by rules. A non-empty level 7 list adds
                                ' only the 以下省略 note, not its contents. All of this appears only
                                ' while 表示ToolStripMenuItem2 is checked.
                                If List_jikagen_table1_2.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    PrintLine(2, "<br><br><br><br><br><br><b>自家製原材料の配合に含まれる自家製原材料(生地配合)：</b><br><br>")
                                End If
                                ' Each list entry is one prepared table, printed after a line
                                ' break. The heading above is printed only when the level 2 list
                                ' has entries, so deeper levels can appear without it.
                                If List_jikagen_table1_2.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    For Each tempresult As String In List_jikagen_table1_2
                                        PrintLine(2, "<br>" & tempresult)
                                    Next
                                End If
                                If List_jikagen_table1_3.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    ' A rule separates each deeper level from the level before it,
                                    ' and it is written only when that deeper level has entries.
                                    PrintLine(2, "<br><hr>")
                                End If
                                If List_jikagen_table1_3.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    For Each tempresult As String In List_jikagen_table1_3
                                        PrintLine(2, "<br>" & tempresult)
                                    Next
                                End If
                                If List_jikagen_table1_4.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    PrintLine(2, "<br><hr>")
                                End If

                                If List_jikagen_table1_4.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    For Each tempresult As String In List_jikagen_table1_4
                                        PrintLine(2, "<br>" & tempresult)
                                    Next
                                End If
                                If List_jikagen_table1_5.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    PrintLine(2, "<br><hr>")
                                End If
                                If List_jikagen_table1_5.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    For Each tempresult As String In List_jikagen_table1_5
                                        PrintLine(2, "<br>" & tempresult)
                                    Next
                                End If
                                If List_jikagen_table1_6.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    PrintLine(2, "<br><hr>")
                                End If
                                If List_jikagen_table1_6.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    For Each tempresult As String In List_jikagen_table1_6
                                        PrintLine(2, "<br>" & tempresult)
                                    Next
                                End If
                                If List_jikagen_table1_7.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    PrintLine(2, "<br>以下省略")
                                End If
                                ' The filling side follows the same depth rules as the dough side
                                ' above.
                                If List_jikagen_table2_2.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    PrintLine(2, "<br><br><br><br><br><br><b>自家製原材料の配合に含まれる自家製原材料(フィリング等配合)：</b><br><br>")
                                End If
                                If List_jikagen_table2_2.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    For Each tempresult As String In List_jikagen_table2_2
                                        PrintLine(2, "<br>" & tempresult)
                                    Next
                                End If
                                If List_jikagen_table2_3.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    PrintLine(2, "<br><hr>")
                                End If
                                If List_jikagen_table2_3.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    For Each tempresult As String In List_jikagen_table2_3
                                        PrintLine(2, "<br>" & tempresult)
                                    Next
                                End If
                                If List_jikagen_table2_4.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    PrintLine(2, "<br><hr>")
                                End If

                                If List_jikagen_table2_4.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    For Each tempresult As String In List_jikagen_table2_4
                                        PrintLine(2, "<br>" & tempresult)
                                    Next
                                End If
                                If List_jikagen_table2_5.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    PrintLine(2, "<br><hr>")
                                End If
                                If List_jikagen_table2_5.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    For Each tempresult As String In List_jikagen_table2_5
                                        PrintLine(2, "<br>" & tempresult)
                                    Next
                                End If
                                If List_jikagen_table2_6.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    PrintLine(2, "<br><hr>")
                                End If
                                If List_jikagen_table2_6.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    For Each tempresult As String In List_jikagen_table2_6
                                        PrintLine(2, "<br>" & tempresult)
                                    Next
                                End If
                                If List_jikagen_table2_7.Count > 0 And 表示ToolStripMenuItem2.Checked Then
                                    PrintLine(2, "<br>以下省略")
                                End If
                                ' This closes the left cell and opens the right one. valign=top
                                ' keeps both columns aligned at the top.
                                PrintLine(2, "</TD><TD valign=top>")
                                PrintLine(2, "<B>原価等 ： </B><BR>" & "<TABLE border=1 width=100% cellpadding=3 cellspacing=0><TBODY>")
                                ' Most rows pair a StShow value with its StShowDai2 value on two
                                ' lines joined by <br>. bunkatsu and the two price lines come from
                                ' this handler.
                                PrintLine(2, "<TR><TD>分割重量</TD><TD width=80%>" & bunkatsu & "</TD></TR>")
                                PrintLine(2, "<TR><TD>販売価格" & zeiritsu & "</TD><TD width=80%>" & ShokennKakaku & "<br>" & ShokennKakaku2 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>生地原価</TD><TD>" & StShowGenka1 & "<br>" & StShowGenka2 & "<br><br>" & StShowDai2Genka1 & "<br>" & StShowDai2Genka2 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>製品原価</TD><TD>" & StShowGenka22 & "<br>" & StShowDai2Genka22 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>製品原価率</TD><TD>" & StShowGenkaRitsu & "<br>" & StShowDai2GenkaRitsu & "</TD></TR>")
                                ' The packaging rows appear only in this layout. The cost table of
                                ' the old layout stops at 製品原価率.
                                PrintLine(2, "<TR><TD>包材等価格</TD><TD>" & StShowPkgP & "<br>" & StShowPkgP2 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>製品原価(包材等込み)</TD><TD>" & StShowPkgKomiGenka & "<br>" & StShowDai2PkgKomiGenka & "</TD></TR>")
                                PrintLine(2, "<TR><TD>製品原価率(包材等込み)</TD><TD>" & StShowPkgKomiGenkaRitsu & "<br>" & StShowPkgKomiDai2GenkaRitsu & "</TD></TR></TBODY></TABLE>")

                                ' Each 生地 row shows two values separated by two full-width spaces,
                                ' while each 製品 row shows one value.
                                PrintLine(2, "<BR><B>熱量・栄養成分 ： </B><BR>" & "<TABLE border=1 width=100% cellpadding=3 cellspacing=0><TBODY>")
                                PrintLine(2, "<TR><TD>生地熱量</TD><TD width=80%>" & StShowCalory1 & "　　" & StShowCalory2 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>生地脂質</TD><TD>" & StShowFat1 & "　　" & StShowFat2 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>生地食物繊維総量</TD><TD>" & StShowSeni1 & "　　" & StShowSeni2 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>生地食塩相当量</TD><TD>" & StShowShio1 & "　　" & StShowShio2 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>生地蛋白質量</TD><TD>" & StShowTanpaku1 & "　　" & StShowTanpaku2 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>生地炭水化物量</TD><TD>" & StShowTansui1 & "　　" & StShowTansui2 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>生地予備項目1量</TD><TD>" & StShowYobi11 & "　　" & StShowYobi12 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>生地予備項目2量</TD><TD>" & StShowYobi21 & "　　" & StShowYobi22 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>生地予備項目3量</TD><TD>" & StShowYobi31 & "　　" & StShowYobi32 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>製品熱量</TD><TD width=80%>" & StShowCalory22 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>製品脂質</TD><TD>" & StShowFat22 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>製品食物繊維総量</TD><TD>" & StShowSeni22 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>製品食塩相当量</TD><TD>" & StShowShio22 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>製品蛋白質量</TD><TD>" & StShowTanpaku22 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>製品炭水化物量</TD><TD>" & StShowTansui22 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>製品予備項目1量</TD><TD>" & StShowYobi122 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>製品予備項目2量</TD><TD>" & StShowYobi222 & "</TD></TR>")
                                PrintLine(2, "<TR><TD>製品予備項目3量</TD><TD>" & StShowYobi322 & "</TD></TR></TBODY></TABLE>")

                                PrintLine(2, "</TD></TR>")
                                PrintLine(2, "</TBODY></TABLE><BR>")

                                PrintLine(2, "<HR>")
                                PrintLine(2, "</BODY></HTML>")
                            ElseIf 製品データ旧ToolStripMenuItem.Checked Then '（旧形式）
                                PrintLine(2, "<HTML>")
                                PrintLine(2, "<HEAD>")
                                PrintLine(2, "<META http-equiv=" & ControlChars.Quote & " Content-Type" & ControlChars.Quote & " content=" & ControlChars.Quote & " text/html; charset=Shift_JIS" & ControlChars.Quote & ">")
                                PrintLine(2, "<META http-equiv=" & ControlChars.Quote & " Content-Style-Type" & ControlChars.Quote & " content=" & ControlChars.Quote & " text/css" & ControlChars.Quote & ">")
                                PrintLine(2, "<meta http-equiv=" & ControlChars.Quote & " X-UA-Compatible" & ControlChars.Quote & " content=" & ControlChars.Quote & " IE=edge" & ControlChars.Quote & ">")
                                PrintLine(2, "<TITLE>製品</TITLE>")
                                PrintLine(2, "</HEAD>")
                                PrintLine(2, "<BODY style=" & ControlChars.Quote & "font-family: 'メイリオ';" & ControlChars.Quote & ">")
                                ' The deleted-ingredient warning appears in every layout, with the
                                ' same text and the same yellow table.
                                If IngCheck <> 0 Then
                                    PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0 Bgcolor=yellow><TBODY>")
                                    PrintLine(2, "<TR><TD>この製品に使用されている原材料、自家製原材料のうち、" & IngCheck & "個の原材料、自家製原材料が、削除されているので、" &
                                            "原価、熱量などが正確に計算できません。この製品の修正画面で、削除されている原材料・自家製原材料を削除するか、別の原材料・自家製原材料に入れ替えてください。</TD></TR>")
                                    PrintLine(2, "</TBODY></TABLE>")
                                End If
                                ' The old layout is a grid. The outer table has a grey background,
                                ' and the inner table spaces its white rows 2 pixels apart, so the
                                ' grey shows through as lines between the cells.
                                PrintLine(2, "<TABLE width=100% cellpadding=0 cellspacing=0 bgcolor=#999999><TBODY><TR><TD>")
                                PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=2><TBODY><TR bgcolor=#ffffff>")
                                PrintLine(2, "<TD align=left width=50%><B>製品名／製品ID</B></TD><TD align=left width=50%><B>製品分類／仕上り重量比</B></TD>")
                                PrintLine(2, "</TR><TR bgcolor=#ffffff>")
                                ' Name and ID share one cell, and category and yield share
                                ' another, each pair separated by " ／ ".
                                PrintLine(2, "<TD valign=top>" & itemArray(1) & " ／ " & itemArray(0) & "</TD><TD valign=top>" & itemArray(13) & " ／ " & itemArray(16) & "%</TD>")
                                PrintLine(2, "</TR><TR bgcolor=#ffffff>")

                                PrintLine(2, "<TD align=left width=50%><B>製品写真</B></TD><TD align=left width=50%><B>製品説明</B></TD>")
                                PrintLine(2, "</TR><TR bgcolor=#ffffff>")
                                ' The description cell is left open so that the cost table can be
                                ' added inside it. It is closed after the optional table.
                                PrintLine(2, "<TD align=center valign=top>" & picture_str & "</TD><TD valign=top>" & itemArray(3))
                                ' In the old layout, the cost table appears only while
                                ' 表示ToolStripMenuItem is checked, and the nutrition table only
                                ' while 表示ToolStripMenuItem1 is checked.
                                If 表示ToolStripMenuItem.Checked Then
                                    PrintLine(2, "<TABLE border=1 width=100% cellpadding=3 cellspacing=0><TBODY>")
                                    PrintLine(2, "<TR><TD>分割重量</TD><TD width=80%>" & bunkatsu & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>販売価格" & zeiritsu & "</TD><TD width=80%>" & ShokennKakaku & "<br>" & ShokennKakaku2 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>生地原価</TD><TD>" & StShowGenka1 & "<br>" & StShowGenka2 & "<br><br>" & StShowDai2Genka1 & "<br>" & StShowDai2Genka2 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>製品原価</TD><TD>" & StShowGenka22 & "<br>" & StShowDai2Genka22 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>製品原価率</TD><TD>" & StShowGenkaRitsu & "<br>" & StShowDai2GenkaRitsu & "</TD></TR></TBODY></TABLE>")
                                    PrintLine(2, "<BR>")
                                End If
                                PrintLine(2, "</TD>")
                                PrintLine(2, "</TR><TR bgcolor=#ffffff>")
                                PrintLine(2, "<TD valign=top><B>配合</B></TD><TD valign=top><B>工程</B></TD>")
                                PrintLine(2, "</TR><TR bgcolor=#ffffff>")
                                ' The dough table and the optional filling table share the left
                                ' cell, and field 4 fills the cell beside them.
                                PrintLine(2, "<TD valign=top>" & "<TABLE width=100% cellpadding=3 cellspacing=0 border=1><TBODY>" & HaigoShow & "</TBODY></TABLE><BR>")
                                If itemArray(10) <> "" Then
                                    PrintLine(2, "<B>配合(フィリングなど)</B><TABLE width=100% cellpadding=3 cellspacing=0 border=1><TBODY>" & Haigo2Show & "</TBODY></TABLE>")
                                End If
                                PrintLine(2, "</TD><TD valign=top>" & itemArray(4) & "</TD></TR>")
                                PrintLine(2, "<TR bgcolor=#ffffff>")
                                PrintLine(2, "<TD valign=top><B>製法の要点</B></TD><TD valign=top><B>熱量、脂質など</B></TD>")
                                PrintLine(2, "</TR><TR bgcolor=#ffffff>")
                                ' The nutrition heading is printed in any case, but its cell stays
                                ' empty while 表示ToolStripMenuItem1 is unchecked.
                                PrintLine(2, "<TD valign=top>" & itemArray(14) & "</TD><TD valign=top>")
                                If 表示ToolStripMenuItem1.Checked Then
                                    PrintLine(2, "<TABLE border=1 width=100% cellpadding=3 cellspacing=0><TBODY>")
                                    PrintLine(2, "<TR><TD>生地熱量</TD><TD width=80%>" & StShowCalory1 & "　　" & StShowCalory2 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>生地脂質</TD><TD>" & StShowFat1 & "　　" & StShowFat2 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>生地食物繊維総量</TD><TD>" & StShowSeni1 & "　　" & StShowSeni2 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>生地食塩相当量</TD><TD>" & StShowShio1 & "　　" & StShowShio2 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>生地蛋白質量</TD><TD>" & StShowTanpaku1 & "　　" & StShowTanpaku2 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>生地炭水化物量</TD><TD>" & StShowTansui1 & "　　" & StShowTansui2 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>生地予備項目1量</TD><TD>" & StShowYobi11 & "　　" & StShowYobi12 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>生地予備項目2量</TD><TD>" & StShowYobi21 & "　　" & StShowYobi22 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>生地予備項目3量</TD><TD>" & StShowYobi31 & "　　" & StShowYobi32 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>製品熱量</TD><TD width=80%>" & StShowCalory22 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>製品脂質</TD><TD>" & StShowFat22 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>製品食物繊維総量</TD><TD>" & StShowSeni22 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>製品食塩相当量</TD><TD>" & StShowShio22 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>製品蛋白質量</TD><TD>" & StShowTanpaku22 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>製品炭水化物量</TD><TD>" & StShowTansui22 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>製品予備項目1量</TD><TD>" & StShowYobi122 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>製品予備項目2量</TD><TD>" & StShowYobi222 & "</TD></TR>")
                                    PrintLine(2, "<TR><TD>製品予備項目3量</TD><TD>" & StShowYobi322 & "</TD></TR></TBODY></TABLE>")
                                End If
                                PrintLine(2, "</TD></TR>")
                                ' The 備考 rows span both columns and are added only when field 15
                                ' has text.
                                If itemArray(15) <> "" Then
                                    PrintLine(2, "<TR bgcolor=#ffffff>")
                                    PrintLine(2, "<TD colspan=2><B>備考</B></TD>")
                                    PrintLine(2, "</TR><TR bgcolor=#ffffff>")
                                    PrintLine(2, "<TD colspan=2>" & itemArray(15) & "</TD>")
                                    PrintLine(2, "</TR>")
                                End If
                                ' These lines close the inner grid table first and then the outer
                                ' grey table.
                                PrintLine(2, "</TBODY></TABLE>")
                                PrintLine(2, "</TD></TR></TBODY></TABLE>")
                                PrintLine(2, "<HR>")
                                PrintLine(2, "</BODY></HTML>")
                            ElseIf レシピ原価内訳栄養ToolStripMenuItem.Checked Then '（原価の内訳）

                                ' The cost breakdown page is written only when the combined and
                                ' old layouts are both unchecked, since their checks come first.
                                PrintLine(2, "<html>")
                                PrintLine(2, "<head>")
                                PrintLine(2, "<meta http-equiv=" & ControlChars.Quote & " Content-Type" & ControlChars.Quote & " content=" & ControlChars.Quote & " text/html; charset=Shift_JIS" & ControlChars.Quote & ">")
                                PrintLine(2, "<meta http-equiv=" & ControlChars.Quote & " Content-Style-Type" & ControlChars.Quote & " content=" & ControlChars.Quote & " text/css" & ControlChars.Quote & ">")
                                PrintLine(2, "<meta http-equiv=" & ControlChars.Quote & " X-UA-Compatible" & ControlChars.Quote & " content=" & ControlChars.Quote & " IE=edge" & ControlChars.Quote & ">")
                                PrintLine(2, "<title>製品(原価の内訳)</title>")
                                ' The style draws 1-pixel collapsed borders on every table, cell
                                ' and header inside an element with id tbl-bdr. Both the legend
                                ' and the main table are wrapped in such a div.
                                PrintLine(2, vbCrLf & vbCrLf &
                                        Space(28) & "<style>" & vbCrLf &
                                        " #tbl-bdr table,#tbl-bdr td,#tbl-bdr th {" & vbCrLf &
                                        "    border-collapse: collapse;" & vbCrLf &
                                        "    border:1px solid #333;" & vbCrLf &
                                        "    padding: 5px;" & vbCrLf &
                                        "    }" & vbCrLf &
                                        "</style>")
                                PrintLine(2, "</head>")
                                PrintLine(2, "<body style=" & ControlChars.Quote & "font-family: 'メイリオ';" & ControlChars.Quote & ">")
                                If IngCheck <> 0 Then
                                    PrintLine(2, "<table width=100% cellpadding=3 cellspacing=0 Bgcolor=yellow><tbody>")
                                    PrintLine(2, "<tr><td>この製品に使用されている原材料、自家製原材料のうち、" & IngCheck & "個の原材料、自家製原材料が、削除されているので、" &
                                            "原価、熱量などが正確に計算できません。この製品の修正画面で、削除されている原材料・自家製原材料を削除するか、別の原材料・自家製原材料に入れ替えてください。</td></tr>")
                                    PrintLine(2, "</tbody></table>")
                                End If
                                ' The title line adds (原価の内訳) under the product name.
                                PrintLine(2, "<center><font size=+3>" & itemArray(1) & "</font><br>(原価の内訳)</center><br>")
                                PrintLine(2, "<TABLE width=100% cellpadding=6 cellspacing=0><TBODY>")
                                PrintLine(2, "<TR bgcolor=" & ControlChars.Quote & "#eeeeee" & ControlChars.Quote & "><TD><B>分類：</B>" & itemArray(13) & "</TD><TD align=right><B>ID：</B>" & itemArray(0) & "／<B>仕上り重量比：</B>" & itemArray(16) & "%</TD></TR>")
                                PrintLine(2, "</TBODY></TABLE><br>")
                                ' The legend colours must match the row colours used when building
                                ' KoumokuA: white for dough, pink for fillings and skyblue for
                                ' packaging.
                                PrintLine(2, vbCrLf & "<div id='tbl-bdr' style='margin-bottom: 10px;'>" & vbCrLf &
                                        Space(77) & "<table width='50%'>" & vbCrLf &
                                        Space(81) & "<tbody>" & vbCrLf &
                                        Space(85) & "<tr><td width=34%  bgcolor=#ffffff>生地材料</td><td width=33% bgcolor=pink>フィリング等材料</td><td width=33% bgcolor=skyblue>包材等材料</td></tr>" & vbCrLf &
                                        Space(81) & "</tbody>" & vbCrLf &
                                        Space(77) & "</table></div>")
                                ' The table is opened here and closed after KoumokuA, so KoumokuA
                                ' supplies only row markup.
                                PrintLine(2, vbCrLf & "<div id='tbl-bdr'><center style='margin-bottom: 3px;'>(1個分)</center>" & vbCrLf &
                                        Space(77) & "<table width='100%'>" & vbCrLf &
                                        Space(81) & "<tbody>")
                                PrintLine(2, KoumokuA)
                                PrintLine(2, vbCrLf & vbCrLf & vbCrLf & vbCrLf & "</tbody></table>" & vbCrLf &
                                        Space(73) & "</div>" & vbCrLf & vbCrLf & vbCrLf)
                                PrintLine(2, "</body></html>")
                            ElseIf レシピ栄養内訳ToolStripMenuItem.Checked Then '（栄養の内訳）
                                ' The nutrition breakdown is written only when the three layouts
                                ' above are unchecked. It prints two tables, one per piece and one
                                ' per 100 g.
                                PrintLine(2, "<html>")
                                PrintLine(2, "<head>")
                                PrintLine(2, "<meta http-equiv=" & ControlChars.Quote & " Content-Type" & ControlChars.Quote & " content=" & ControlChars.Quote & " text/html; charset=Shift_JIS" & ControlChars.Quote & ">")
                                PrintLine(2, "<meta http-equiv=" & ControlChars.Quote & " Content-Style-Type" & ControlChars.Quote & " content=" & ControlChars.Quote & " text/css" & ControlChars.Quote & ">")
                                PrintLine(2, "<meta http-equiv=" & ControlChars.Quote & " X-UA-Compatible" & ControlChars.Quote & " content=" & ControlChars.Quote & " IE=edge" & ControlChars.Quote & ">")
                                PrintLine(2, "<title>製品(栄養の内訳)</title>")
                                PrintLine(2, vbCrLf & vbCrLf &
                                        Space(28) & "<style>" & vbCrLf &
                                        " #tbl-bdr table,#tbl-bdr td,#tbl-bdr th {" & vbCrLf &
                                        "    border-collapse: collapse;" & vbCrLf &
                                        "    border:1px solid #333;" & vbCrLf &
                                        "    padding: 5px;" & vbCrLf &
                                        "    }" & vbCrLf &
                                        "</style>")
                                PrintLine(2, "</head>")
                                PrintLine(2, "<body style=" & ControlChars.Quote & "font-family: 'メイリオ';" & ControlChars.Quote & ">")
                                If IngCheck <> 0 Then
                                    PrintLine(2, "<table width=100% cellpadding=3 cellspacing=0 Bgcolor=yellow><tbody>")
                                    PrintLine(2, "<tr><td>この製品に使用されている原材料、自家製原材料のうち、" & IngCheck & "個の原材料、自家製原材料が、削除されているので、" &
                                            "原価、熱量などが正確に計算できません。この製品の修正画面で、削除されている原材料・自家製原材料を削除するか、別の原材料・自家製原材料に入れ替えてください。</td></tr>")
                                    PrintLine(2, "</tbody></table>")
                                End If
                                PrintLine(2, "<center><font size=+3>" & itemArray(1) & "</font><br>(栄養の内訳)</center><br>")
                                PrintLine(2, "<TABLE width=100% cellpadding=6 cellspacing=0><TBODY>")
                                PrintLine(2, "<TR bgcolor=" & ControlChars.Quote & "#eeeeee" & ControlChars.Quote & "><TD><B>分類：</B>" & itemArray(13) & "</TD><TD align=right><B>ID：</B>" & itemArray(0) & "／<B>仕上り重量比：</B>" & itemArray(16) & "%</TD></TR>")
                                PrintLine(2, "</TBODY></TABLE><br>")
                                ' This legend has no packaging entry, because the nutrition tables
                                ' contain only dough and filling rows.
                                PrintLine(2, vbCrLf & "<div id='tbl-bdr' style='margin-bottom: 10px;'>" & vbCrLf &
                                        Space(77) & "<table width='30%'>" & vbCrLf &
                                        Space(81) & "<tbody>" & vbCrLf &
                                        Space(85) & "<tr><td width=50%  bgcolor=#ffffff>生地材料</td><td width=50% bgcolor=pink>フィリング等材料</td></tr>" & vbCrLf &
                                        Space(81) & "</tbody>" & vbCrLf &
                                        Space(77) & "</table></div>")
                                PrintLine(2, vbCrLf & "<div id='tbl-bdr'><center style='margin-bottom: 3px;'>(製品1個分)</center>" & vbCrLf &
                                        Space(77) & "<table width='100%'>" & vbCrLf &
                                        Space(81) & "<tbody>")
                                ' Here KoumokuA holds the per-piece nutrition rows. The nutrition
                                ' block runs whenever this item is checked, and it resets KoumokuA
                                ' before filling it.
                                PrintLine(2, KoumokuA)
                                PrintLine(2, vbCrLf & vbCrLf & vbCrLf & vbCrLf & "</tbody></table>" & vbCrLf &
                                        Space(73) & "</div>" & vbCrLf &
                                        Space(73) & "<br><br><br>" & vbCrLf &
                                        Space(77) & "<div id='tbl-bdr'><center style='margin-bottom: 3px;'>(製品100g分)</center>" & vbCrLf &
                                        Space(81) & "<table width='100%'>" & vbCrLf &
                                        Space(85) & "<tbody>")
                                ' NutritionCalo2 fills the second table, per 100 g of product.
                                PrintLine(2, NutritionCalo2)
                                PrintLine(2, vbCrLf & vbCrLf & vbCrLf & vbCrLf & "</tbody></table>" & vbCrLf &
                                        Space(77) & "</div>" & vbCrLf & vbCrLf)
                                PrintLine(2, "</body></html>")

                            ElseIf 食品表示ラベルToolStripMenuItem.Checked Then '（表示ラベル）
                                ' The label layout is the last choice and is written only when all
                                ' four items above are unchecked.
                                PrintLine(2, "<html>")
                                PrintLine(2, "<head>")
                                PrintLine(2, "<meta http-equiv=" & ControlChars.Quote & " Content-Type" & ControlChars.Quote & " content=" & ControlChars.Quote & " text/html; charset=Shift_JIS" & ControlChars.Quote & ">")
                                PrintLine(2, "<meta http-equiv=" & ControlChars.Quote & " Content-Style-Type" & ControlChars.Quote & " content=" & ControlChars.Quote & " text/css" & ControlChars.Quote & ">")
                                PrintLine(2, "<meta http-equiv=" & ControlChars.Quote & " X-UA-Compatible" & ControlChars.Quote & " content=" & ControlChars.Quote & " IE=edge" & ControlChars.Quote & ">")
                                PrintLine(2, "<title>製品(表示ラベル)</title>")
                                PrintLine(2, "</head>")
                                PrintLine(2, "<body style=" & ControlChars.Quote & "font-family: 'メイリオ';" & ControlChars.Quote & ">")
                                If IngCheck <> 0 Then
                                    PrintLine(2, "<table width=100% cellpadding=3 cellspacing=0 Bgcolor=yellow><tbody>")
                                    PrintLine(2, "<tr><td>この製品に使用されている原材料、自家製原材料のうち、" & IngCheck & "個の原材料、自家製原材料が、削除されているので、" &
                                            "原価、熱量などが正確に計算できません。この製品の修正画面で、削除されている原材料・自家製原材料を削除するか、別の原材料・自家製原材料に入れ替えてください。</td></tr>")
                                    PrintLine(2, "</tbody></table>")
                                End If

                                PrintLine(2, "<center><font size=+3>" & itemArray(1) & "</font><br>(表示ラベル)</center><br>")
                                PrintLine(2, "<TABLE width=100% cellpadding=6 cellspacing=0><TBODY>")
                                PrintLine(2, "<TR bgcolor=" & ControlChars.Quote & "#eeeeee" & ControlChars.Quote & "><TD><B>分類：</B>" & itemArray(13) & "</TD><TD align=right><B>ID：</B>" & itemArray(0) & "／<B>仕上り重量比：</B>" & itemArray(16) & "%</TD></TR>")
                                PrintLine(2, "</TBODY></TABLE><br>")
                                ' The label is a bordered box half the page wide, with a
                                ' two-column table of headings and values inside.
                                PrintLine(2, "<center><table width=50% cellpadding=20 cellspacing=0 style=" & ControlChars.Quote & " border:solid 2px black;" & ControlChars.Quote & "><tbody><tr><td>")
                                PrintLine(2, "<table width=100% cellpadding=5 cellspacing=0><tbody>")
                                ' The label items are 0 name, 1 ingredients, 2 additives and 3
                                ' storage. The additives row is left out when item 2 is empty.
                                PrintLine(2, "<tr bgcolor=#ffffff><td width=25% valign=top style='text-align:justify;text-justify: inter-ideograph;'>" & "名称：" & "</td><td width=75%>" & SeihinSplit(0) & "</td></tr>")
                                ' Item 1 is the ingredient list, printed as written in the record,
                                ' including any markup.
                                PrintLine(2, "<tr bgcolor=#ffffff><td valign=top nowrap>" & "原材料名：" & "</td><td>" & SeihinSplit(1) & "</td></tr>")
                                If SeihinSplit(2) <> "" Then
                                    PrintLine(2, "<tr bgcolor=#ffffff><td valign=top>" & "添加物：" & "</td><td>" & SeihinSplit(2) & "</td></tr>")
                                End If
                                ' The content weight is item 5 when it is set, and otherwise the
                                ' computed weight or 計算不可.
                                PrintLine(2, "<tr bgcolor=#ffffff><td valign=top>" & "内容量：" & "</td><td>" & ShihyoJuryo & "</td></tr>")
                                PrintLine(2, "<tr bgcolor=#ffffff><td valign=top>" & "消費期限：" & "</td><td>" & ShihyoKigen & "</td></tr>")
                                ' Item 3 is the storage method. It is printed even when empty,
                                ' unlike the additives row.
                                PrintLine(2, "<tr bgcolor=#ffffff><td valign=top>" & "保存方法：" & "</td><td>" & SeihinSplit(3) & "</td></tr>")
                                ' SeiSet is item 4, or, when item 4 is empty, the first three
                                ' parts of Config4 on separate lines.
                                PrintLine(2, "<tr bgcolor=#ffffff><td valign=top>" & "製造者：" & "</td><td>" & SeiSet & "</td></tr>")
                                PrintLine(2, "</td></tr></tbody></table>")
                                PrintLine(2, "</td></tr></tbody></table></center>")
                                PrintLine(2, "<br><br>")
                                PrintLine(2, "<center><table width=50% cellpadding=20 cellspacing=0 style=" & ControlChars.Quote & " border:solid 2px black;" & ControlChars.Quote & "><tbody>")
                                ' A second box headed 栄養成分表示(1個当たり) holds the per-piece nutrition
                                ' values.
                                PrintLine(2, "<tr><td style=" & ControlChars.Quote & " border-bottom:solid 2px black;text-align: center;" & ControlChars.Quote & ">" & "栄養成分表示(1個当たり)" & "</td></tr>")
                                PrintLine(2, "<tr><td>")
                                PrintLine(2, "<table width=100% cellpadding=5 cellspacing=0><tbody>")
                                ' The per-piece label box uses the *Total1 strings. The per-100 g
                                ' box further down uses the *Total2 strings.
                                PrintLine(2, "<tr bgcolor=#ffffff><td width=25% valign=top nowrap>" & "エネルギー：" & "</td><td width=75%>" & CaloryTotal1 & "</td></tr>")
                                PrintLine(2, "<tr bgcolor=#ffffff><td valign=top>" & "たんぱく質：" & "</td><td>" & TanpakuTotal1 & "</td></tr>")
                                PrintLine(2, "<tr bgcolor=#ffffff><td valign=top>" & "脂質：" & "</td><td>" & FatTotal1 & "</td></tr>")
                                PrintLine(2, "<tr bgcolor=#ffffff><td valign=top>" & "炭水化物：" & "</td><td>" & TansuiTotal1 & "</td></tr>")
                                PrintLine(2, "<tr bgcolor=#ffffff><td valign=top nowrap>" & "食塩相当量：" & "</td><td>" & ShioTotal1 & "</td></tr>")
                                PrintLine(2, "</td></tr></tbody></table>")
                                PrintLine(2, "</td></tr></tbody></table></center>")
                                PrintLine(2, "<br><br>")
                                ' The third box repeats the five nutrients per 100 g of product.
                                PrintLine(2, "<center><table width=50% cellpadding=20 cellspacing=0 style=" & ControlChars.Quote & "border: solid 2px black;" & ControlChars.Quote & "><tbody>")
                                PrintLine(2, "<tr><td style=" & ControlChars.Quote & "border-bottom: solid 2px black;text-align: center;" & ControlChars.Quote & ">" & "栄養成分表示(100g当たり)" & "</td></tr>")
                                PrintLine(2, "<tr><td>")
                                PrintLine(2, "<table width=100% cellpadding=5 cellspacing=0><tbody>")
                                PrintLine(2, "<tr bgcolor=#ffffff><td width=25% valign=top nowrap>" & "エネルギー：" & "</td><td width=75%>" & CaloryTotal2 & "</td></tr>")
                                PrintLine(2, "<tr bgcolor=#ffffff><td valign=top>" & "たんぱく質：" & "</td><td>" & TanpakuTotal2 & "</td></tr>")
                                PrintLine(2, "<tr bgcolor=#ffffff><td valign=top>" & "脂質：" & "</td><td>" & FatTotal2 & "</td></tr>")
                                PrintLine(2, "<tr bgcolor=#ffffff><td valign=top>" & "炭水化物：" & "</td><td>" & TansuiTotal2 & "</td></tr>")
                                PrintLine(2, "<tr bgcolor=#ffffff><td valign=top nowrap>" & "食塩相当量：" & "</td><td>" & ShioTotal2 & "</td></tr>")
                                PrintLine(2, "</td></tr></tbody></table>")
                                PrintLine(2, "</td></tr></tbody></table></center>")
                                PrintLine(2, "</body></html>")
                            End If

                            ToolStripProgressBar1.PerformStep()
                            ' This shows the file just written above.
                            WebBrowser1.Navigate(File4)

                            ' Six more steps take the bar from 3 to 9 of 10 just before it is
                            ' hidden. They do not follow any separate piece of work.
                            ToolStripProgressBar1.PerformStep()
                            ToolStripProgressBar1.PerformStep()
                            ToolStripProgressBar1.PerformStep()
                            ToolStripProgressBar1.PerformStep()
                            ToolStripProgressBar1.PerformStep()
                            ToolStripProgressBar1.PerformStep()

                            ' The status line names the product from field 1.
                            ToolStripStatusLabel1.Text = itemArray(1) & "のページが表示されました"
                            ToolStripProgressBar1.Visible = False

                            BlnChk = "yes"

                        End If

                    End While

                    ' BlnChk is still empty only if the whole file was read without finding the
                    ' selected ID.
                    If BlnChk = "" Then
                        ' The progress bar and status text are reset here, because the per-record
                        ' code that normally hides them never ran.
                        MsgBox("製品IDが一致するものがありません。", MsgBoxStyle.OkOnly, "お知らせ")
                        ToolStripStatusLabel1.Text = ""
                        ToolStripProgressBar1.Visible = False
                    End If

                Catch ex As Exception
                    ' Any error raised while reading, converting or writing ends up here, and only
                    ' its message is shown. A record that fails before the Navigate call produces
                    ' no page view.
                    MsgBox(ex.Message)
                Finally
                    ' This runs on every exit path, including Exit Sub, so both file numbers are
                    ' released before the next selection.
                    FileClose(1)
                    ' Closing file number 2 here also completes the page written for the last
                    ' matching record.
                    FileClose(2)
                End Try

            Else
                ' This branch runs when File2 does not exist at all; a file that exists but is
                ' empty is handled inside the Try above.
                Try
                    ' This is reached when File2 does not exist. The progress bar shown above is
                    ' hidden in the Finally below.
                    MsgBox("製品がありません", MsgBoxStyle.OkOnly, "お知らせ")

                Catch ex As Exception
                    MsgBox(ex.Message)
                Finally
                    ToolStripStatusLabel1.Text = ""
                    ToolStripProgressBar1.Visible = False
                End Try
            End If
        End If
    End Sub

End Class
