Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Drawing.Printing
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.Windows.Forms.ComboBox
Imports System.Security.Permissions
Imports System.Data.Sql
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handles a new selection in ListBox2. The item text is split on commas and field 0 is the ID.
    ''' An ID without "J" (any case) is read as a raw ingredient from File and shown on File3. Any
    ''' other ID is read as a homemade ingredient from File6, with its recipe checked against both
    ''' files, and shown on File7. File7 uses one of three layouts, chosen by which menu item is
    ''' checked.
    ''' </summary>
    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox2.SelectedIndexChanged
        Try
            ' Config2 and Config3 start empty, so if Config1 holds any value other than the two
            ' handled below, both price lines on either page are printed with no tax label at all.
            Dim Config2 As String = ""
            Dim Config3 As String = ""
            ' An empty Config1 is treated like 税抜き. Config2 labels the stored price and Config3
            ' labels the converted price shown beneath it.
            If Config1 = "税抜き" Or Config1 = "" Then
                ' In tax-exclusive mode the stored price is labelled 税抜き and the converted price
                ' beneath it 税込み. The stored price is s5(2) on the raw page and s9(10) on the
                ' homemade page. Each label is an HTML fragment appended right after the number
                ' and unit, for example 120円<small>(税抜き)</small>.
                Config2 = "<small>(税抜き)</small>"
                Config3 = "<small>(税込み)</small>"
            ElseIf Config1 = "税込み" Then
                ' The labels swap when prices are stored tax-inclusive. That way the first price
                ' line always carries the mode that Config1 names, and the second line carries the
                ' other mode.
                Config2 = "<small>(税込み)</small>"
                Config3 = "<small>(税抜き)</small>"
            End If
            ' HaigoShow and List3 are form-level. They are cleared so recipe rows and missing IDs
            ' from the previous selection do not carry into this page.
            HaigoShow = ""
            ' List3 is filled only in the homemade branch, with the IDs of recipe entries that
            ' neither data file holds. Those IDs then decide which recipe rows are drawn yellow,
            ' so a stale entry would wrongly colour rows of the next recipe.
            List3.Clear()

            ' BlnChk stays empty until a record's ID matches the selection, and each match sets it
            ' to yes. After the scan, an empty value is the only thing that triggers the not-found
            ' message.
            Dim BlnChk As String = ""

            ' Field 0 of the list item is the ID. It is compared for exact equality with field 0
            ' of each file line.
            Dim SelectSplit() As String = Split(ListBox2.SelectedItem, ",")

            '計算開始

            Dim i4 As String = ""

            '原材料の計算

            If SelectSplit(0).IndexOf("J", StringComparison.OrdinalIgnoreCase) < 0 Then

                ' i4 carries the green marker text used when building homemade recipe rows. The
                ' raw branch never reads it, but it is reset here so both branches start from the
                ' same state.
                i4 = ""
                ' The status text is cleared before the no-selection test. A message left from the
                ' previous page therefore disappears even when the handler leaves at once.
                ToolStripStatusLabel1.Text = ""

                ' With no selection, SelectedItem is Nothing, which VB's = treats as equal to "".
                ' Split at the top has already turned that into one empty field, so the empty ID
                ' lands in this branch and the handler leaves here without reading any file.
                If ListBox2.SelectedItem = "" Then Exit Sub

                ' The bar runs from 1 to 5 in steps of 1. The two steps here take it to 3, the
                ' step after parsing takes it to 4, and the step after the page is written takes
                ' it to 5, the maximum. The homemade branch follows the same count.
                ToolStripProgressBar1.Visible = True
                ' Minimum and Maximum are set before Value, because assigning a Value outside the
                ' current Minimum..Maximum range throws. Setting Value back to 1 restarts the
                ' count for each selection, so every page load walks the same five positions.
                ToolStripProgressBar1.Minimum = 1
                ToolStripProgressBar1.Maximum = 5
                ToolStripProgressBar1.Value = 1
                ToolStripProgressBar1.Step = 1
                ' This text stays in place until a page is shown or a not-found message clears it.
                ' When an error is caught inside the file-reading Try, its Catch and Finally do
                ' not touch the status, so this text remains after the error message.
                ToolStripStatusLabel1.Text = "計算しています..."
                ToolStripProgressBar1.PerformStep()
                ToolStripProgressBar1.PerformStep()

                ' File is the raw-ingredient data file. When it does not exist, the Else below
                ' shows a message and nothing is written, so the browser keeps whatever page it
                ' showed before.
                If My.Computer.FileSystem.FileExists(File) = True Then
                    ' Everything that opens file numbers 1 and 2 runs inside this Try. Its Finally
                    ' closes both numbers on a normal finish, on Exit Sub and after an exception,
                    ' so the next selection can open them again.
                    Try

                        'ファイルオープン
                        FileOpen(1, File, OpenMode.Input)

                        ' For an empty file, Exit Sub still runs the inner Finally, which hides
                        ' the bar, and the outer Finally, which closes the file.
                        If EOF(1) Then
                            Try
                                ' The message box is modal, so the Finally below runs only after
                                ' the user closes it. The progress bar stays visible at step 3
                                ' while the message is open.
                                MsgBox("原材料がひとつも登録されていません。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "お知らせ")

                                Exit Sub

                            Catch ex As Exception
                                MsgBox(ex.Message)


                            Finally


                                ToolStripProgressBar1.Visible = False
                                ToolStripStatusLabel1.Text = ""
                            End Try
                        End If

                        ' The loop reads to the end of the file even after a match, and any line
                        ' whose field 0 equals the ID produces a page. Each line needs at least 33
                        ' comma fields, or the index error ends in the Catch below.
                        While EOF(1) = False
                            'ファイルを読み込み
                            strBuff = LineInput(1)
                            ' Raw layout, as this page uses it: 0 ID, 1 name, 2 price, 3 weight
                            ' for that price, 4/5 energy and its weight, 7/8 image size, 9 rest of
                            ' the image file name, 10 description, 11-16 and 18-27 nutrient
                            ' value/weight pairs, 17 category, 28 yield %, 29 price in the other
                            ' tax mode, 30 tax rate as a fraction, 31/32 edible-part prices.
                            Dim s5 As String() = Split(strBuff, ",")

                            ' Only field 0 is compared, so the name in field 1 plays no part in
                            ' choosing the record for the raw page. Lines whose ID differs are
                            ' skipped before any other field is read, so a short line only fails
                            ' if it matches. A blank line splits into a single empty field and
                            ' never matches unless the selected ID is itself empty.
                            If s5(0) = SelectSplit(0) Then

                                ' The size variables are declared inside the match block, so each
                                ' matching record starts from zero. resize1 and resize2 hold the
                                ' width and height scale factors, and resize3 holds the one
                                ' actually applied.
                                Dim resize1 As Double = 0
                                Dim resize2 As Double = 0
                                Dim resize3 As Double = 0
                                Dim resizeW As Int32 = 0
                                Dim resizeH As Int32 = 0

                                ' Size is only worked out when width, height and image name are
                                ' all present. Otherwise resizeW and resizeH stay 0 and are
                                ' written as 0.
                                If s5(7) <> "" And s5(8) <> "" And s5(9) <> "" Then
                                    ' The comparisons convert the text fields to numbers. The
                                    ' image is fitted inside a 280 × 280 box by the smaller of the
                                    ' two ratios, which keeps its shape. Example: 560 × 420 gives
                                    ' ratios 0.5 and 0.667, so 0.5 is used and the image is shown
                                    ' at 280 × 210. Int drops any fraction.
                                    If s5(7) > 280 Or s5(8) > 280 Then
                                        ' The width text is converted to Double for the division.
                                        ' If one side is 0 while the other exceeds 280, that
                                        ' side's ratio becomes infinity. The smaller, finite ratio
                                        ' from the other side is then applied, which leaves the
                                        ' zero side at 0. Example: 0 × 560 gives ratios infinity
                                        ' and 0.5, so the tag gets 0 × 280.
                                        resize1 = 280 / s5(7)
                                        resize2 = 280 / s5(8)

                                        ' When the two ratios are equal, as for a square image,
                                        ' resize2 is taken, and the result is the same either way.
                                        ' Example: 700 × 700 gives 0.4 for both, so the image is
                                        ' shown at 280 × 280.
                                        If resize1 < resize2 Then
                                            resize3 = resize1
                                        Else
                                            resize3 = resize2
                                        End If

                                        ' Int takes the floor of the scaled Double, so for these
                                        ' positive sizes it simply drops the fraction. Example:
                                        ' 600 × 400 gives ratios of about 0.467 and 0.7, so about
                                        ' 0.467 is used. The height then becomes about 186.67 and
                                        ' is written as 186.
                                        resizeW = Int(s5(7) * resize3)
                                        resizeH = Int(s5(8) * resize3)
                                    Else
                                        ' Sizes that already fit inside the box are copied
                                        ' unchanged. The text is converted to Int32 with VB's
                                        ' usual rounding, which sends halves to the even number,
                                        ' so a stored 150.5 becomes 150 and 151.5 becomes 152.
                                        resizeW = s5(7)
                                        resizeH = s5(8)
                                    End If

                                End If

                                If s5(2) <> "" Then
                                    ' Multiplying by 1 converts the text to a number and back, so
                                    ' "0120" shows as 120 and "150.0" as 150. Text that is not
                                    ' numeric throws, and the outer Catch shows the message.
                                    s5(2) = s5(2) * (1)
                                    ' From here on s5(2) holds display text, not a number. It is
                                    ' only printed on the page and is never used in arithmetic
                                    ' again.
                                    s5(2) += "円"
                                Else
                                    ' 未入力 marks a field that was left blank. The text fields that
                                    ' follow get the same treatment: a unit is appended when a
                                    ' value is present, and 未入力 is used when it is blank.
                                    s5(2) = "未入力"
                                End If

                                If s5(3) <> "" Then
                                    ' Weight fields get the half-width katakana unit ｸﾞﾗﾑ, and
                                    ' their number is not converted. Whatever text was stored, for
                                    ' example 100 or 100.0, is shown unchanged before the unit.
                                    s5(3) += "ｸﾞﾗﾑ"
                                Else
                                    s5(3) = "未入力"
                                End If

                                If s5(4) <> "" Then
                                    ' Energy is the only field in this group that takes kcal. Its
                                    ' basis weight in field 5 follows with ｸﾞﾗﾑ, and the page
                                    ' prints the pair as value/weight, for example
                                    ' 350kcal/100ｸﾞﾗﾑ.
                                    s5(4) += "kcal"
                                Else
                                    s5(4) = "未入力"
                                End If

                                If s5(5) <> "" Then
                                    s5(5) += "ｸﾞﾗﾑ"
                                Else
                                    s5(5) = "未入力"
                                End If

                                ' Fields 11 and 12 are the fat value and its basis weight. Both
                                ' are labelled in grams because the value is itself a mass, and
                                ' the page prints them as 11/12 under 脂質.
                                If s5(11) <> "" Then
                                    s5(11) += "ｸﾞﾗﾑ"
                                Else
                                    s5(11) = "未入力"
                                End If

                                If s5(12) <> "" Then
                                    s5(12) += "ｸﾞﾗﾑ"
                                Else
                                    s5(12) = "未入力"
                                End If

                                ' Fields 13 and 14 feed the 食物繊維総量 line, and fields 15 and 16 feed
                                ' the 食塩相当量 line. Each pair is printed as value/weight.
                                If s5(13) <> "" Then
                                    s5(13) += "ｸﾞﾗﾑ"
                                Else
                                    s5(13) = "未入力"
                                End If

                                If s5(14) <> "" Then
                                    s5(14) += "ｸﾞﾗﾑ"
                                Else
                                    s5(14) = "未入力"
                                End If

                                If s5(15) <> "" Then
                                    s5(15) += "ｸﾞﾗﾑ"
                                Else
                                    s5(15) = "未入力"
                                End If

                                If s5(16) <> "" Then
                                    s5(16) += "ｸﾞﾗﾑ"
                                Else
                                    s5(16) = "未入力"
                                End If

                                ' Field 17, the category, is skipped in this run of unit fields
                                ' and is printed as plain text in the grey header row. Fields 18
                                ' to 21 are the protein and carbohydrate pairs.
                                If s5(18) <> "" Then
                                    s5(18) += "ｸﾞﾗﾑ"
                                Else
                                    s5(18) = "未入力"
                                End If

                                If s5(19) <> "" Then
                                    s5(19) += "ｸﾞﾗﾑ"
                                Else
                                    s5(19) = "未入力"
                                End If

                                If s5(20) <> "" Then
                                    s5(20) += "ｸﾞﾗﾑ"
                                Else
                                    s5(20) = "未入力"
                                End If

                                If s5(21) <> "" Then
                                    s5(21) += "ｸﾞﾗﾑ"
                                Else
                                    s5(21) = "未入力"
                                End If

                                ' Fields 22 to 27 are the three spare items, 予備項目1 to 3. Each is a
                                ' value and basis-weight pair, formatted exactly like the
                                ' nutrients.
                                If s5(22) <> "" Then
                                    s5(22) += "ｸﾞﾗﾑ"
                                Else
                                    s5(22) = "未入力"
                                End If

                                If s5(23) <> "" Then
                                    s5(23) += "ｸﾞﾗﾑ"
                                Else
                                    s5(23) = "未入力"
                                End If

                                If s5(24) <> "" Then
                                    s5(24) += "ｸﾞﾗﾑ"
                                Else
                                    s5(24) = "未入力"
                                End If

                                If s5(25) <> "" Then
                                    s5(25) += "ｸﾞﾗﾑ"
                                Else
                                    s5(25) = "未入力"
                                End If

                                If s5(26) <> "" Then
                                    s5(26) += "ｸﾞﾗﾑ"
                                Else
                                    s5(26) = "未入力"
                                End If

                                If s5(27) <> "" Then
                                    s5(27) += "ｸﾞﾗﾑ"
                                Else
                                    s5(27) = "未入力"
                                End If


                                ' A blank yield is shown as 100. In this branch it is display
                                ' only.
                                If s5(28) = "" Then
                                    s5(28) = "100"
                                End If

                                ' s10 is reused for each price field. Assigning text to a Decimal
                                ' converts it with the current culture. Text that is not numeric
                                ' throws, and the Catch of this Try shows the message before File3
                                ' is opened, so no page is written for this record.
                                Dim s10 As Decimal

                                If s5(29) <> "" Then
                                    s10 = s5(29)
                                    ' The value is rounded to 2 places, halves away from zero, and
                                    ' the Double then Decimal round trip strips trailing zeros.
                                    ' Example: 123.456 becomes 123.46, and 120.50 becomes 120.5. A
                                    ' blank value shows 未計算 instead.
                                    s5(29) = Math.Round(s10, 2, MidpointRounding.AwayFromZero)
                                    s5(29) = Double.Parse(s5(29))
                                    s5(29) = Decimal.Parse(s5(29))
                                    s5(29) += "円"
                                Else
                                    s5(29) = "未計算"
                                End If


                                ' A blank tax rate falls back to 0.08 only within this local
                                ' array. Nothing here writes the array back to File, so the stored
                                ' field stays blank.
                                If s5(30) = "" Then
                                    s5(30) = "0.08"
                                End If

                                ' Fields 31 and 32 are the edible-part prices in the stored mode
                                ' and the other tax mode. They get the same rounding and the same
                                ' 未計算 fallback as field 29.
                                If s5(31) <> "" Then
                                    s10 = s5(31)
                                    s5(31) = Math.Round(s10, 2, MidpointRounding.AwayFromZero)
                                    s5(31) = Double.Parse(s5(31))
                                    s5(31) = Decimal.Parse(s5(31))
                                    s5(31) += "円"
                                Else
                                    s5(31) = "未計算"
                                End If

                                If s5(32) <> "" Then
                                    s10 = s5(32)
                                    s5(32) = Math.Round(s10, 2, MidpointRounding.AwayFromZero)
                                    s5(32) = Double.Parse(s5(32))
                                    s5(32) = Decimal.Parse(s5(32))
                                    s5(32) += "円"
                                Else
                                    s5(32) = "未計算"
                                End If

                                Dim Taxrate1 As Decimal

                                ' The rate is stored as a fraction and shown as a percentage.
                                ' Example: a stored 0.1 becomes 10, and the header reads 税率：10%. A
                                ' non-numeric rate throws here, before File3 is opened.
                                Taxrate1 = s5(30) * 100
                                ' This is the fourth step: all fields are formatted and the page
                                ' is about to be written.
                                ToolStripProgressBar1.PerformStep()

                                ' OpenMode.Output creates File3, or empties it if it already
                                ' exists, so each selection replaces the previous raw page. Number
                                ' 2 stays open until the Finally of this Try closes it.
                                FileOpen(2, File3, OpenMode.Output)
                                PrintLine(2, "<HTML>")
                                PrintLine(2, "<HEAD>")
                                ' The charset declaration tells the browser how to decode the
                                ' bytes, and the Japanese labels and field text below depend on
                                ' it.
                                PrintLine(2, "<META http-equiv=" + Chr(34) + "Content-Type" + Chr(34) + " content=" + Chr(34) + "text/html; charset=Shift_JIS" + Chr(34) + ">")
                                PrintLine(2, "<META http-equiv=" + Chr(34) + "Content-Style-Type" + Chr(34) + " content=" + Chr(34) + "text/css" + Chr(34) + ">")
                                ' The WebBrowser control renders in an old IE mode unless the page
                                ' asks for edge mode, and the table and CSS layout here rely on
                                ' the newer mode.
                                PrintLine(2, "<meta http-equiv=""X-UA-Compatible"" content=""IE=edge"">")
                                PrintLine(2, "<TITLE>原材料</TITLE>")
                                PrintLine(2, "</HEAD>")
                                ' Each part of the page is its own full-width table, so the
                                ' sections stack vertically in the order they are written.
                                PrintLine(2, "<BODY style=" + Chr(34) + "font-family: 'メイリオ';" + Chr(34) + ">")
                                PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                                ' Field text is inserted as it stands, with no HTML encoding, so
                                ' markup typed into a name or description takes effect in the
                                ' page.
                                PrintLine(2, "<TR><TD align=center><font size=+3>" + s5(1) + "</font></TD></TR>")
                                PrintLine(2, "</TBODY></TABLE>")
                                PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                                PrintLine(2, "<TR><TD align=center>" + s5(10) + "</TD></TR>")
                                PrintLine(2, "</TBODY></TABLE>")

                                ' The image table is written whenever field 9 is present, even if
                                ' the width or height field is blank. In that case the tag carries
                                ' width=0 height=0.
                                If s5(9) <> "" Then
                                    PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0 style=" + Chr(34) + "border-width : 1px 1px 1px 1px;border-style : solid solid solid solid;border-color : black black black black;" + Chr(34) + "><TBODY>")
                                    ' The image file is looked for in IngImage under Dir, named as
                                    ' the ID followed by field 9.
                                    PrintLine(2, "<TR><TD align=center><IMG src=" & Chr(34) & "file://" & Dir & "\IngImage\" & s5(0) & s5(9) & Chr(34) & " width=" & resizeW & " height=" & resizeH & " border=0></TD></TR>")
                                    PrintLine(2, "</TBODY></TABLE><BR>")
                                End If

                                PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                                ' The grey bar shows the category, the ID, the tax rate from field
                                ' 30 (already multiplied by 100) and the yield from field 28,
                                ' which reads 100 when it was blank.
                                PrintLine(2, "<TR bgcolor=" & Chr(34) & "#cccccc" & Chr(34) & "><TD><B>分類：</B>" & s5(17) & "</TD><TD align=right><B>ID：</B>" & s5(0) & "／<B>税率：</B>" & Taxrate1 & "%／<B>歩留まり：</B>" & s5(28) & "%</TD></TR>")
                                PrintLine(2, "</TBODY></TABLE>")
                                PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                                ' Both price cells show the stored-mode price first and the
                                ' other-mode price second, each per the weight in field 3.
                                ' Example: in tax-exclusive mode, a price of 120 and a weight of
                                ' 100 give 120円<small>(税抜き)</small>/100ｸﾞﾗﾑ on the first line.
                                ' Missing values show 未入力 or 未計算 in the same place.
                                PrintLine(2, "<TR><TD width=50%><B>価格：</B><BR>" + s5(2) + Config2 + "/" + s5(3) + "<br>" + s5(29) + Config3 + "/" + s5(3) + "</TD><TD><B>可食部価格：</B><BR>" + s5(31) + Config2 + "/" + s5(3) + "<br>" + s5(32) + Config3 + "/" + s5(3) + "</TD></TR>")
                                ' Each nutrient row shows two nutrients side by side as
                                ' value/basis weight. The third spare item, on the last row, has
                                ' an empty right-hand cell.
                                PrintLine(2, "<TR><TD width=50%><B>熱量：</B><BR>" + s5(4) + "/" + s5(5) + "</TD><TD><B>脂質：</B><BR>" + s5(11) + "/" + s5(12) + "</TD></TR>")
                                PrintLine(2, "<TR><TD width=50%><B>食物繊維総量：</B><BR>" + s5(13) + "/" + s5(14) + "</TD><TD><B>食塩相当量：</B><BR>" + s5(15) + "/" + s5(16) + "</TD></TR>")
                                PrintLine(2, "<TR><TD width=50%><B>たんぱく質：</B><BR>" + s5(18) + "/" + s5(19) + "</TD><TD><B>炭水化物：</B><BR>" + s5(20) + "/" + s5(21) + "</TD></TR>")
                                PrintLine(2, "<TR><TD width=50%><B>予備項目1：</B><BR>" + s5(22) + "/" + s5(23) + "</TD><TD><B>予備項目2：</B><BR>" + s5(24) + "/" + s5(25) + "</TD></TR>")
                                PrintLine(2, "<TR><TD width=50%><B>予備項目3：</B><BR>" + s5(26) + "/" + s5(27) + "</TD><TD></TD></TR>")
                                PrintLine(2, "</TBODY></TABLE><BR>")
                                PrintLine(2, "<HR>")
                                PrintLine(2, "</BODY></HTML>")

                                ' This fifth step reaches the bar's maximum of 5.
                                ToolStripProgressBar1.PerformStep()
                                ' Navigate only starts loading. The page is read after this
                                ' handler returns, by which time Finally has closed file number 2
                                ' and flushed what PrintLine wrote.
                                WebBrowser1.Navigate(File3)

                                ' The record name from field 1 goes into the status text, and the
                                ' bar is hidden because the work is finished.
                                ToolStripStatusLabel1.Text = s5(1) + "のページが表示されました"
                                ToolStripProgressBar1.Visible = False

                                ' Marks that at least one record matched. With no match, the
                                ' message below is shown instead of a page.
                                BlnChk = "yes"


                            End If

                        End While

                        ' This is reached after the whole file has been read without a match. The
                        ' bar is hidden here because no page was written.
                        If BlnChk = "" Then
                            MsgBox("原材料IDが一致するものがありません。", vbOKOnly, "お知らせ")
                            ToolStripStatusLabel1.Text = ""
                            ToolStripProgressBar1.Visible = False
                        End If

                    Catch ex As Exception
                        ' After an error here, the bar and the status text keep their last values,
                        ' because this Try's Finally only closes files. Exit Sub leaves once that
                        ' Finally has run.
                        MessageBox.Show(ex.Message)
                        Exit Sub


                    Finally
                        FileClose(1)
                        FileClose(2)

                    End Try

                Else
                    ' The Try is only there so Finally resets the status bar after Exit Sub.
                    Try

                        ' This is shown when the raw file does not exist. No page is drawn, and
                        ' the previous page stays in the browser.
                        MsgBox("原材料がありません", vbOKOnly, "お知らせ")

                        Exit Sub

                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub

                    Finally


                        ToolStripStatusLabel1.Text = ""
                        ToolStripProgressBar1.Visible = False
                    End Try

                End If


            Else


                ' The homemade branch starts the same way as the raw one. It clears the status,
                ' leaves if nothing is selected, then resets the bar and advances it to 3.
                ToolStripStatusLabel1.Text = ""

                If ListBox2.SelectedItem = "" Then Exit Sub

                ToolStripProgressBar1.Visible = True
                ToolStripProgressBar1.Minimum = 1
                ToolStripProgressBar1.Maximum = 5
                ToolStripProgressBar1.Value = 1
                ToolStripProgressBar1.Step = 1
                ToolStripStatusLabel1.Text = "計算しています..."
                ToolStripProgressBar1.PerformStep()
                ToolStripProgressBar1.PerformStep()

                ' Homemade pages need File6. File is optional here. If it is missing, s7 stays
                ' empty and no raw lines are read.
                If My.Computer.FileSystem.FileExists(File6) = True Then
                    ' s7 ends up holding the whole raw file, or stays empty when File does not
                    ' exist. In that case raw components are never found, so every raw recipe
                    ' entry counts as missing.
                    Dim s7 As String = ""

                    If My.Computer.FileSystem.FileExists(File) = True Then
                        Dim mReader As System.IO.StreamReader
                        ' The raw file is decoded as Shift_JIS and read in one call. It is then
                        ' closed before the same file is opened again as number 32 for each recipe
                        ' entry.
                        mReader = New System.IO.StreamReader(File, System.Text.Encoding.GetEncoding("shift_jis"))
                        s7 = mReader.ReadToEnd()
                        mReader.Close()
                    End If


                    ' This drops everything from the last CRLF on, so Split gives no trailing
                    ' empty element for a file that ends in a line break. Text after the last CRLF
                    ' is dropped too. Text with no CRLF is kept whole, and empty text (for example
                    ' File is missing and s7 is still "") gives no lines.
                    If s7.LastIndexOf(vbCrLf) >= 0 Then
                        s7 = s7.Substring(0, s7.LastIndexOf(vbCrLf))
                    End If
                    ' Both files are held in memory so the nested recipe checks do not reopen them
                    ' at every level.
                    Dim lines1() As String = If(s7 = "", New String() {}, Split(s7, vbCrLf))

                    ' s8 receives the whole homemade file, decoded as Shift_JIS like the raw file.
                    Dim s8 As String = ""

                    If My.Computer.FileSystem.FileExists(File6) = True Then
                        Dim mReader As System.IO.StreamReader
                        mReader = New System.IO.StreamReader(File6, System.Text.Encoding.GetEncoding("shift_jis"))
                        s8 = mReader.ReadToEnd()
                        mReader.Close()
                    End If


                    ' Same trimming as for the raw file, with the same rule: File6 must contain at
                    ' least one CRLF or Substring throws before the inner Try is entered.
                    s8 = s8.Substring(0, s8.LastIndexOf(vbCrLf))
                    ' lines2 is used twice: the loop below walks it to find the selected record,
                    ' and the level-2 to level-7 checks search it for components.
                    Dim lines2() As String = Split(s8, vbCrLf)


                    ' This Try covers the record search, all recipe checks and the page writing.
                    ' Its Finally closes numbers 1, 2, 32 and 33, so a failure anywhere inside
                    ' still releases the files opened by the recipe loop.
                    Try


                        If lines2.Count = 0 Then
                            MsgBox("自家製原材料がひとつも登録されていません。", vbOKOnly + vbInformation, "お知らせ")
                        End If

                        ' A blank line ends the scan. Records after it are never matched.
                        For Each sLine As String In lines2
                            If sLine = "" Then Exit For
                            ' Homemade layout, as this page uses it: 0 ID, 1 name, 3 description,
                            ' 4 process, 5 recipe, 6 notes, 7/8 image size, 9 image name suffix,
                            ' 10 price, 11 price weight, 12 unit added after amounts, 13 category,
                            ' 14 key points, 15-32 nutrient value/weight pairs, 33 finished-weight
                            ' ratio, 34 price in the other tax mode.
                            Dim s9 As String() = Split(sLine, ",")

                            ' As in the raw branch, only field 0 is compared. A matching homemade
                            ' record needs at least 35 comma fields, because field 34 is read
                            ' below.
                            If s9(0) = SelectSplit(0) Then


                                ' Image sizing repeats the raw branch's rule with fields 7 and 8:
                                ' fit the image inside 280 × 280 by the smaller ratio, or keep the
                                ' stored size when it already fits.
                                Dim resize1 As Double = 0
                                Dim resize2 As Double = 0
                                Dim resize3 As Double = 0
                                Dim resizeW As Int32 = 0
                                Dim resizeH As Int32 = 0

                                If s9(7) <> "" And s9(8) <> "" And s9(9) <> "" Then
                                    If s9(7) > 280 Or s9(8) > 280 Then
                                        resize1 = 280 / s9(7)
                                        resize2 = 280 / s9(8)

                                        If resize1 < resize2 Then
                                            resize3 = resize1
                                        Else
                                            resize3 = resize2
                                        End If

                                        resizeW = Int(s9(7) * resize3)
                                        resizeH = Int(s9(8) * resize3)
                                    Else
                                        resizeW = s9(7)
                                        resizeH = s9(8)
                                    End If

                                End If

                                Dim s10 As Decimal

                                If s9(10) <> "" Then
                                    s10 = s9(10)
                                    ' Same rounding as the raw branch. A blank computed price
                                    ' shows 計算不可, not 未入力.
                                    s9(10) = Math.Round(s10, 2, MidpointRounding.AwayFromZero)
                                    s9(10) = Double.Parse(s9(10))
                                    s9(10) = Decimal.Parse(s9(10))
                                    s9(10) += "円"
                                Else
                                    s9(10) = "計算不可"
                                End If

                                ' Field 34 is the price in the other tax mode. It is printed on
                                ' the second price line with Config3's label.
                                If s9(34) <> "" Then
                                    s10 = s9(34)
                                    s9(34) = Math.Round(s10, 2, MidpointRounding.AwayFromZero)
                                    s9(34) = Double.Parse(s9(34))
                                    s9(34) = Decimal.Parse(s9(34))
                                    s9(34) += "円"
                                Else
                                    s9(34) = "計算不可"
                                End If

                                ' Field 11 is the weight that both price lines refer to. Example:
                                ' 120円<small>(税抜き)</small>/1000ｸﾞﾗﾑ.
                                If s9(11) <> "" Then
                                    s9(11) += "ｸﾞﾗﾑ"
                                Else
                                    s9(11) = "未入力"
                                End If

                                ' Computed nutrition values are rounded the same way. Their paired
                                ' weight fields only get a unit or 未入力.
                                If s9(15) <> "" Then
                                    ' Example: a stored energy of 1234.567 is rounded to 1234.57
                                    ' and shown as 1234.57kcal. A stored 250.10 becomes 250.1kcal
                                    ' after the parse round trip.
                                    s10 = s9(15)
                                    s9(15) = Math.Round(s10, 2, MidpointRounding.AwayFromZero)
                                    s9(15) = Double.Parse(s9(15))
                                    s9(15) = Decimal.Parse(s9(15))
                                    s9(15) += "kcal"
                                Else
                                    s9(15) = "計算不可"
                                End If

                                If s9(16) <> "" Then
                                    s9(16) += "ｸﾞﾗﾑ"
                                Else
                                    s9(16) = "未入力"
                                End If

                                ' Fields 17 and 18 feed the 脂質 line. Fields 19/20 feed fiber,
                                ' 21/22 salt equivalent, 23/24 protein, 25/26 carbohydrate, and 27
                                ' to 32 the three spare items, all in the same value/weight form.
                                If s9(17) <> "" Then
                                    s10 = s9(17)
                                    s9(17) = Math.Round(s10, 2, MidpointRounding.AwayFromZero)
                                    s9(17) = Double.Parse(s9(17))
                                    s9(17) = Decimal.Parse(s9(17))
                                    s9(17) += "ｸﾞﾗﾑ"
                                Else
                                    s9(17) = "計算不可"
                                End If

                                If s9(18) <> "" Then
                                    s9(18) += "ｸﾞﾗﾑ"
                                Else
                                    s9(18) = "未入力"
                                End If

                                If s9(19) <> "" Then
                                    s10 = s9(19)
                                    s9(19) = Math.Round(s10, 2, MidpointRounding.AwayFromZero)
                                    s9(19) = Double.Parse(s9(19))
                                    s9(19) = Decimal.Parse(s9(19))
                                    s9(19) += "ｸﾞﾗﾑ"
                                Else
                                    s9(19) = "計算不可"
                                End If

                                If s9(20) <> "" Then
                                    s9(20) += "ｸﾞﾗﾑ"
                                Else
                                    s9(20) = "未入力"
                                End If

                                If s9(21) <> "" Then
                                    s10 = s9(21)
                                    s9(21) = Math.Round(s10, 2, MidpointRounding.AwayFromZero)
                                    s9(21) = Double.Parse(s9(21))
                                    s9(21) = Decimal.Parse(s9(21))
                                    s9(21) += "ｸﾞﾗﾑ"
                                Else
                                    s9(21) = "計算不可"
                                End If


                                If s9(22) <> "" Then
                                    s9(22) += "ｸﾞﾗﾑ"
                                Else
                                    s9(22) = "未入力"
                                End If

                                If s9(23) <> "" Then
                                    s10 = s9(23)
                                    s9(23) = Math.Round(s10, 2, MidpointRounding.AwayFromZero)
                                    s9(23) = Double.Parse(s9(23))
                                    s9(23) = Decimal.Parse(s9(23))
                                    s9(23) += "ｸﾞﾗﾑ"
                                Else
                                    s9(23) = "計算不可"
                                End If

                                If s9(24) <> "" Then
                                    s9(24) += "ｸﾞﾗﾑ"
                                Else
                                    s9(24) = "未入力"
                                End If

                                If s9(25) <> "" Then
                                    s10 = s9(25)
                                    s9(25) = Math.Round(s10, 2, MidpointRounding.AwayFromZero)
                                    s9(25) = Double.Parse(s9(25))
                                    s9(25) = Decimal.Parse(s9(25))
                                    s9(25) += "ｸﾞﾗﾑ"
                                Else
                                    s9(25) = "計算不可"
                                End If

                                If s9(26) <> "" Then
                                    s9(26) += "ｸﾞﾗﾑ"
                                Else
                                    s9(26) = "未入力"
                                End If

                                If s9(27) <> "" Then
                                    s10 = s9(27)
                                    s9(27) = Math.Round(s10, 2, MidpointRounding.AwayFromZero)
                                    s9(27) = Double.Parse(s9(27))
                                    s9(27) = Decimal.Parse(s9(27))
                                    s9(27) += "ｸﾞﾗﾑ"
                                Else
                                    s9(27) = "計算不可"
                                End If

                                If s9(28) <> "" Then
                                    s9(28) += "ｸﾞﾗﾑ"
                                Else
                                    s9(28) = "未入力"
                                End If

                                If s9(29) <> "" Then
                                    s10 = s9(29)
                                    s9(29) = Math.Round(s10, 2, MidpointRounding.AwayFromZero)
                                    s9(29) = Double.Parse(s9(29))
                                    s9(29) = Decimal.Parse(s9(29))
                                    s9(29) += "ｸﾞﾗﾑ"
                                Else
                                    s9(29) = "計算不可"
                                End If

                                If s9(30) <> "" Then
                                    s9(30) += "ｸﾞﾗﾑ"
                                Else
                                    s9(30) = "未入力"
                                End If

                                If s9(31) <> "" Then
                                    s10 = s9(31)
                                    s9(31) = Math.Round(s10, 2, MidpointRounding.AwayFromZero)
                                    s9(31) = Double.Parse(s9(31))
                                    s9(31) = Decimal.Parse(s9(31))
                                    s9(31) += "ｸﾞﾗﾑ"
                                Else
                                    s9(31) = "計算不可"
                                End If

                                If s9(32) <> "" Then
                                    s9(32) += "ｸﾞﾗﾑ"
                                Else
                                    s9(32) = "未入力"
                                End If


                                ' The recipe field holds "<>"-separated entries, each made of
                                ' "#"-separated parts.
                                Dim Hakou As String() = Split(s9(5), "<>")

                                ' Tax1 is the current entry's rate in percent. Total1 accumulates
                                ' the amount column of every top-level entry for the 合計 row.
                                Dim Tax1 As Decimal = 0
                                Dim Total1 As Decimal = 0
                                ' IngCheck counts top-level entries that were not found. Any
                                ' nonzero value shows the yellow warning at the top of the page.
                                IngCheck = 0


                                ' Each pass handles one top-level entry. It checks the entry
                                ' against both files, walks nested recipes for deeper gaps, adds
                                ' the amount to Total1 and appends the entry's row to HaigoShow.
                                For Each Hakou2 As String In Hakou


                                    ' All nested counters are reset for each top-level entry. That
                                    ' way i4 only marks the entry whose own sub-tree has a missing
                                    ' component.
                                    Tax1 = 0
                                    PreIngCheck = 0
                                    PreIngCheck_2 = 0
                                    PreIngCheck_3 = 0
                                    PreIngCheck_4 = 0
                                    PreIngCheck_5 = 0
                                    PreIngCheck_6 = 0
                                    PreIngCheck_7 = 0
                                    IngCheck_2 = 0
                                    IngCheck_3 = 0
                                    IngCheck_4 = 0
                                    IngCheck_5 = 0
                                    IngCheck_6 = 0
                                    IngCheck_7 = 0

                                    ' Each recipe entry is ID#name#amount#heading. Every entry
                                    ' needs at least four "#" parts, because s11(1) and s11(3) are
                                    ' read unconditionally. VB's And does not short-circuit, so
                                    ' s11(1) is read even when the IDs differ. An empty recipe
                                    ' field still yields one empty entry, and that entry fails
                                    ' here.
                                    Dim s11 As String() = Split(Hakou2, "#")

                                    If My.Computer.FileSystem.FileExists(File) = True Then
                                        ' File is reopened for every recipe entry, and numbers 32
                                        ' and 33 are closed at the end of each pass. FileOpen on a
                                        ' number that is still open raises an error, so the close
                                        ' must stay inside the loop. A match needs both ID and
                                        ' name to be equal, so an ingredient renamed after being
                                        ' added to the recipe counts as not found.
                                        FileOpen(32, File, OpenMode.Input)
                                        ' The whole raw file is read for every entry. A duplicated
                                        ' raw line counts twice in PreIngCheck, which changes
                                        ' nothing, because only zero is tested later.
                                        Do Until EOF(32)
                                            ''ファイルを読み込み
                                            IngStrBuff = LineInput(32)
                                            Dim ss1 As String() = Split(IngStrBuff, ",")
                                            ' Every line of File needs at least two comma fields,
                                            ' because ss1(1) is read for each line. A matching
                                            ' line also needs at least 31 fields so that ss1(30)
                                            ' can be read.
                                            If ss1(0) = s11(0) And ss1(1) = s11(1) Then
                                                ' PreIngCheck counts matches across both files for
                                                ' this entry. An entry found in both files is still
                                                ' simply present, because only a count of zero marks
                                                ' it as missing.
                                                PreIngCheck = PreIngCheck + 1
                                                If ss1(30) = "" Then
                                                    ss1(30) = "0.08"
                                                End If
                                                ' Tax1 is reset for each entry and is only
                                                ' assigned on a raw match. An entry without one
                                                ' shows 0. A blank rate
                                                ' field is read as 0.08, which shows as 8.
                                                Tax1 = ss1(30) * 100
                                            End If
                                        Loop
                                    End If

                                    If My.Computer.FileSystem.FileExists(File6) = True Then
                                        ' The homemade file is scanned the same way as number 33.
                                        ' Every line needs at least two comma fields, and a
                                        ' matching homemade line needs at least six for its recipe
                                        ' in field 5.
                                        FileOpen(33, File6, OpenMode.Input)
                                        Do Until EOF(33)
                                            ''ファイルを読み込み
                                            IngStrBuff = LineInput(33)
                                            Dim ss2 As String() = Split(IngStrBuff, ",")
                                            If ss2(0) = s11(0) And ss2(1) = s11(1) Then
                                                PreIngCheck = PreIngCheck + 1
                                                ' This test is case-sensitive, unlike the
                                                ' OrdinalIgnoreCase test that chose the homemade
                                                ' branch. Only IDs with an upper-case J have their
                                                ' own recipe walked.
                                                If ss2(0).Contains("J") Then

                                                    ' Field 5 of the matched homemade record is that
                                                    ' record's own recipe, in the same <> and # format
                                                    ' as the selected record's recipe.
                                                    Dim Hakou7 As String() = Split(ss2(5), "<>")

                                                    ' This is the level-2 walk. IngCheck_2 is reset only
                                                    ' once per top-level entry, so it sums the missing
                                                    ' sub-entries across the whole recipe of this
                                                    ' component.
                                                    For Each Hakou8 As String In Hakou7
                                                        ' Existence check for the second level. Each
                                                        ' sub-entry is looked up by ID and name in the
                                                        ' in-memory raw lines, then in the homemade lines.
                                                        ' If neither holds it, IngCheck_2 is incremented.
                                                        ' The same pattern repeats down to level 7. Level 7
                                                        ' entries are only looked up and not expanded, so
                                                        ' anything nested deeper is never checked.
                                                        PreIngCheck_2 = 0
                                                        Dim s12 As String() = Split(Hakou8, "#")
                                                        ' lines1 is empty when File is missing, and then
                                                        ' only homemade components can be found at this
                                                        ' level.
                                                        For Each lineT2 As String In lines1
                                                            Dim sT2 As String() = Split(lineT2, ",")
                                                            If s12(0) = sT2(0) And s12(1) = sT2(1) Then
                                                                PreIngCheck_2 = PreIngCheck_2 + 1
                                                            End If
                                                        Next

                                                        ' Each line of lines2 must have at least two comma
                                                        ' fields here, since sT2(1) is read for every line,
                                                        ' including a blank one.
                                                        For Each lineT2 As String In lines2
                                                            Dim sT2 As String() = Split(lineT2, ",")
                                                            If s12(0) = sT2(0) And s12(1) = sT2(1) Then
                                                                PreIngCheck_2 = PreIngCheck_2 + 1

                                                                ' The ID tested is the sub-entry's own, which equals
                                                                ' sT2(0) at this point. The walk therefore descends
                                                                ' only into homemade components whose IDs contain an
                                                                ' upper-case J.
                                                                If s12(0).Contains("J") Then
                                                                    Dim Hakou9 As String() = Split(sT2(5), "<>")
                                                                    For Each Hakou10 As String In Hakou9
                                                                        ' Level 3 repeats level 2 with s13 and sT3. Levels 4
                                                                        ' to 7 below follow the same shape, each with the
                                                                        ' next index.
                                                                        PreIngCheck_3 = 0
                                                                        Dim s13 As String() = Split(Hakou10, "#")
                                                                        For Each lineT3 As String In lines1
                                                                            Dim sT3 As String() = Split(lineT3, ",")
                                                                            If s13(0) = sT3(0) And s13(1) = sT3(1) Then
                                                                                PreIngCheck_3 = PreIngCheck_3 + 1
                                                                            End If
                                                                        Next
                                                                        For Each lineT3 As String In lines2
                                                                            Dim sT3 As String() = Split(lineT3, ",")
                                                                            If s13(0) = sT3(0) And s13(1) = sT3(1) Then
                                                                                PreIngCheck_3 = PreIngCheck_3 + 1

                                                                                If s13(0).Contains("J") Then
                                                                                    Dim Hakou11 As String() = Split(sT3(5), "<>")
                                                                                    For Each Hakou12 As String In Hakou11
                                                                                        PreIngCheck_4 = 0
                                                                                        Dim s14 As String() = Split(Hakou12, "#")
                                                                                        For Each lineT4 As String In lines1
                                                                                            Dim sT4 As String() = Split(lineT4, ",")
                                                                                            If s14(0) = sT4(0) And s14(1) = sT4(1) Then
                                                                                                PreIngCheck_4 = PreIngCheck_4 + 1
                                                                                            End If
                                                                                        Next
                                                                                        For Each lineT4 As String In lines2
                                                                                            Dim sT4 As String() = Split(lineT4, ",")
                                                                                            If s14(0) = sT4(0) And s14(1) = sT4(1) Then
                                                                                                PreIngCheck_4 = PreIngCheck_4 + 1

                                                                                                If s14(0).Contains("J") Then
                                                                                                    Dim Hakou13 As String() = Split(sT4(5), "<>")
                                                                                                    For Each Hakou14 As String In Hakou13
                                                                                                        PreIngCheck_5 = 0
                                                                                                        Dim s15 As String() = Split(Hakou14, "#")
                                                                                                        For Each lineT5 As String In lines1
                                                                                                            Dim sT5 As String() = Split(lineT5, ",")
                                                                                                            If s15(0) = sT5(0) And s15(1) = sT5(1) Then
                                                                                                                PreIngCheck_5 = PreIngCheck_5 + 1
                                                                                                            End If
                                                                                                        Next
                                                                                                        For Each lineT5 As String In lines2
                                                                                                            Dim sT5 As String() = Split(lineT5, ",")
                                                                                                            If s15(0) = sT5(0) And s15(1) = sT5(1) Then
                                                                                                                PreIngCheck_5 = PreIngCheck_5 + 1

                                                                                                                If s15(0).Contains("J") Then
                                                                                                                    Dim Hakou15 As String() = Split(sT5(5), "<>")
                                                                                                                    For Each Hakou16 As String In Hakou15
                                                                                                                        PreIngCheck_6 = 0
                                                                                                                        Dim s16 As String() = Split(Hakou16, "#")
                                                                                                                        For Each lineT6 As String In lines1
                                                                                                                            Dim sT6 As String() = Split(lineT6, ",")
                                                                                                                            If s16(0) = sT6(0) And s16(1) = sT6(1) Then
                                                                                                                                PreIngCheck_6 = PreIngCheck_6 + 1
                                                                                                                            End If
                                                                                                                        Next
                                                                                                                        For Each lineT6 As String In lines2
                                                                                                                            Dim sT6 As String() = Split(lineT6, ",")
                                                                                                                            If s16(0) = sT6(0) And s16(1) = sT6(1) Then
                                                                                                                                PreIngCheck_6 = PreIngCheck_6 + 1

                                                                                                                                If s16(0).Contains("J") Then
                                                                                                                                    Dim Hakou17 As String() = Split(sT6(5), "<>")
                                                                                                                                    For Each Hakou18 As String In Hakou17
                                                                                                                                        PreIngCheck_7 = 0
                                                                                                                                        Dim s17 As String() = Split(Hakou18, "#")
                                                                                                                                        For Each lineT7 As String In lines1
                                                                                                                                            Dim sT7 As String() = Split(lineT7, ",")
                                                                                                                                            If s17(0) = sT7(0) And s17(1) = sT7(1) Then
                                                                                                                                                PreIngCheck_7 = PreIngCheck_7 + 1
                                                                                                                                            End If
                                                                                                                                        Next
                                                                                                                                        For Each lineT7 As String In lines2
                                                                                                                                            Dim sT7 As String() = Split(lineT7, ",")
                                                                                                                                            If s17(0) = sT7(0) And s17(1) = sT7(1) Then
                                                                                                                                                PreIngCheck_7 = PreIngCheck_7 + 1
                                                                                                                                            End If
                                                                                                                                        Next
                                                                                                                                        ' At level 7 a missing component still counts, but a
                                                                                                                                        ' component that is found is not expanded any
                                                                                                                                        ' further.
                                                                                                                                        If PreIngCheck_7 = 0 Then
                                                                                                                                            IngCheck_7 = IngCheck_7 + 1
                                                                                                                                        End If
                                                                                                                                    Next
                                                                                                                                End If
                                                                                                                            End If
                                                                                                                        Next
                                                                                                                        If PreIngCheck_6 = 0 Then
                                                                                                                            IngCheck_6 = IngCheck_6 + 1
                                                                                                                        End If
                                                                                                                    Next
                                                                                                                End If
                                                                                                            End If
                                                                                                        Next
                                                                                                        If PreIngCheck_5 = 0 Then
                                                                                                            IngCheck_5 = IngCheck_5 + 1
                                                                                                        End If
                                                                                                    Next
                                                                                                End If
                                                                                            End If
                                                                                        Next
                                                                                        If PreIngCheck_4 = 0 Then
                                                                                            IngCheck_4 = IngCheck_4 + 1
                                                                                        End If
                                                                                    Next
                                                                                End If
                                                                            End If
                                                                        Next
                                                                        If PreIngCheck_3 = 0 Then
                                                                            IngCheck_3 = IngCheck_3 + 1
                                                                        End If
                                                                    Next
                                                                End If
                                                            End If
                                                        Next
                                                        ' A level-2 sub-entry found in neither array raises
                                                        ' IngCheck_2 once. Gaps further down its own tree go
                                                        ' to the deeper counters instead.
                                                        If PreIngCheck_2 = 0 Then
                                                            IngCheck_2 = IngCheck_2 + 1
                                                        End If
                                                    Next

                                                End If
                                            End If
                                        Loop
                                    End If

                                    ' A top-level entry found in neither file counts toward
                                    ' IngCheck, which drives the warning banner. Its ID goes into
                                    ' List3 only once, even if it appears in several entries.
                                    If PreIngCheck = 0 Then
                                        ' Example: a recipe with two entries for the same deleted
                                        ' ID gives IngCheck 2, so the banner says 2. List3 holds
                                        ' that ID only once, and both rows are still drawn yellow.
                                        IngCheck = IngCheck + 1
                                        If List3.Contains(s11(0)) = False Then
                                            List3.Add(s11(0))
                                        End If
                                    End If

                                    ' Amounts are added as they stand. A non-numeric amount
                                    ' throws, and the Catch shows the message.
                                    Total1 = Total1 + s11(2)

                                    ' Example: an entry that is itself found, but whose nested
                                    ' recipe has one missing component at level 3, gets IngCheck_3
                                    ' = 1, so its row shows the green (配下に削除あり) marker. i4 is
                                    ' recomputed for every entry, so the marker never carries over
                                    ' to the next row.
                                    If IngCheck_2 > 0 Or IngCheck_2 > 0 Or IngCheck_3 > 0 Or IngCheck_4 > 0 Or IngCheck_5 > 0 Or IngCheck_6 > 0 Or IngCheck_7 > 0 Then
                                        i4 = "<font color=green>(配下に削除あり)</font>"
                                    Else
                                        i4 = ""
                                    End If

                                    ' A non-empty fourth part adds a heading row before the entry.
                                    If s11(3) <> "" Then
                                        HaigoShow = HaigoShow + "<TR><TD colspan=2><B>[" + s11(3) + "]</B></TD></TR>"
                                    End If

                                    Dim i1 As String = ""
                                    Dim i2 As String = ""

                                    ' Homemade entries get the [自家製] tag and no tax note. Raw
                                    ' entries get the tax rate.
                                    If s11(0).Contains("J") Then
                                        i1 = "[自家製]"
                                    Else
                                        ' Example: a raw entry whose rate field is 0.1 gives Tax1
                                        ' = 10, and its row text reads name
                                        ' <small>(税率10%)</small>.
                                        i2 = " <small>(税率" & Tax1 & "%)</small>"
                                    End If

                                    ' drawnYellow is a string flag holding yes or no. It lets the
                                    ' plain row be written only when no List3 ID matched this
                                    ' entry.
                                    Dim drawnYellow As String = "no"

                                    ' An entry whose ID is in List3 is drawn yellow. It always
                                    ' shows a tax note and never shows the i4 marker. Because
                                    ' List3 is keyed by ID only, an entry that was found but
                                    ' shares its ID with a missing entry is drawn yellow as well.
                                    For Each ti As String In List3
                                        If ti = s11(0) Then
                                            ' The yellow row always carries the tax note. A
                                            ' missing entry matched no raw line, so Tax1 is still
                                            ' 0, and the note reads (税率0%), even next to the [自家製]
                                            ' tag.
                                            HaigoShow = HaigoShow & "<TR bgcolor=yellow><TD width=50%>" & s11(1) & i1 & " <small>(税率" & Tax1 & "%)</small></TD><TD>" & s11(2) & s9(12) & "</TD></TR>"
                                            drawnYellow = "yes"
                                        End If
                                    Next

                                    If drawnYellow = "no" Then
                                        ' The plain row puts the name, the [自家製] tag or the tax
                                        ' note, and the green marker together in one cell. The
                                        ' amount and the unit from s9(12) go in the other cell.
                                        ' Example: name <small>(税率8%)</small> beside 50g when
                                        ' s9(12) is g.
                                        HaigoShow = HaigoShow + "<TR><TD width=50%>" + s11(1) + i1 + i2 + i4 + "</TD><TD>" + s11(2) + s9(12) + "</TD></TR>"
                                    End If

                                    ' Both numbers are closed for every entry so the FileOpen
                                    ' calls on the next pass succeed.
                                    FileClose(32)
                                    FileClose(33)
                                Next

                                ' ingredientAmount and AmountCaption are filled only when the
                                ' ratio differs from 100. At 100 the caption stays empty, and the
                                ' total row shows just Total1 and the unit.
                                Dim ingredientAmount As Decimal = 0
                                Dim AmountCaption As String = ""

                                ' s9(33) is the finished-weight ratio in percent, compared and
                                ' used as a number, so it must be numeric. Example: ingredients
                                ' totalling 1200 at a ratio of 80 give 1200 × 0.8 = 960 after
                                ' cooking.
                                If s9(33) <> 100 Then
                                    ' s9(33) / 100 turns the ratio text into a Double fraction. A
                                    ' ratio stored as 100.0 compares equal to 100 above, so it
                                    ' takes the no-caption path.
                                    ingredientAmount = Total1 * (s9(33) / 100)
                                    ingredientAmount = Math.Round(ingredientAmount, 2, MidpointRounding.AwayFromZero)
                                    ' The Double.Parse and Decimal.Parse round trip removes the
                                    ' trailing zeros left by rounding, so 960.00 is shown as 960.
                                    ingredientAmount = Double.Parse(ingredientAmount)
                                    ingredientAmount = Decimal.Parse(ingredientAmount)
                                    ' Example: Total1 1200, unit g and ratio 80 give the caption "
                                    ' ⇒ 960g<br>仕上がり重量比:80%", placed after 1200g in the 合計 cell.
                                    AmountCaption = " &#8658; " & ingredientAmount & s9(12) & "<br>仕上がり重量比:" & s9(33) & "%"
                                End If

                                ' The total row closes HaigoShow and is added once, after all
                                ' entries. Its amount includes every entry, including those drawn
                                ' yellow.
                                HaigoShow = HaigoShow & "<TR><TH width=50%>合計</TH><TH valign=top>" & Total1 & s9(12) & AmountCaption & "</TH></TR>"

                                ' This runs before the breakdown sections, which read their rows
                                ' from ListBox8.Items. Its results are not used directly in this
                                ' handler.
                                JikaGenKeisan(s9(5), s9(33))

                                ' error1 and error2 collect the header, item rows and total row of
                                ' the 1000 g and 100 g tables for whichever breakdown item is
                                ' checked. error3 is the header label for the tax mode that
                                ' Config1 does not name.
                                Dim error1 As String = ""
                                Dim error2 As String = ""
                                Dim error3 As String = ""

                                ' The cost tables are built whenever this item is checked. The
                                ' writing step below still prefers the data page when that item is
                                ' checked too.
                                If 原価の内訳ToolStripMenuItem.Checked = True Then

                                    Dim TaxText As String = ""

                                    ' Unlike the label code at the top, any Config1 value other
                                    ' than 税抜き or blank is treated here as tax-inclusive.
                                    If Config1 = "税抜き" Or Config1 = "" Then
                                        TaxText = "税抜価格"
                                        error3 = "税込価格"
                                    Else
                                        TaxText = "税込価格"
                                        error3 = "税抜価格"
                                    End If

                                    error1 = ""
                                    ' Each row has seven columns: name, both per-gram prices,
                                    ' usage, both costs, and the note. The 1000 g header differs
                                    ' from the 100 g header only in its units.
                                    error1 = "<tr><th>材料名</th><th>" + TaxText + "(円/1g)</th><th>" + error3 + "(円/1g)</th><th>使用量(g/1000g)</th><th>" + TaxText + "(円/1000g)</th><th>" + error3 + "(円/1000g)</th><th>説明文・備考</th></tr>"
                                    error2 = "<tr><th>材料名</th><th>" + TaxText + "(円/1g)</th><th>" + error3 + "(円/1g)</th><th>使用量(g/100g)</th><th>" + TaxText + "(円/100g)</th><th>" + error3 + "(円/100g)</th><th>説明文・備考</th></tr>"

                                    ' The cost variables are grouped by column. error38 and
                                    ' error39 are the two per-gram prices as shown. error4/error5
                                    ' are the per-1000 g costs in the two modes, and error8/error9
                                    ' the per-100 g costs. error19, error20, error25 and error26
                                    ' sum these unrounded, and error6, error7, error10 and error11
                                    ' hold the cell text.
                                    Dim error38 As String = ""
                                    Dim error39 As String = ""
                                    Dim error4 As Decimal = 0
                                    Dim error5 As Decimal = 0
                                    Dim error6 As String = ""
                                    Dim error7 As String = ""
                                    Dim error8 As Decimal = 0
                                    Dim error9 As Decimal = 0
                                    Dim error10 As String = ""
                                    Dim error11 As String = ""
                                    Dim error12 As Decimal = 0
                                    Dim error13 As String = 0
                                    ' error18, error41, c11 and c12 count rows whose amount is not
                                    ' numeric, and any nonzero count turns the matching usage
                                    ' total into -. error14 to error17 do the same for the four
                                    ' cost totals.
                                    Dim error18 As Int32 = 0
                                    ' error40, error31 and error33 are the usage per 100 g, the
                                    ' usage scaled by the ratio, and the scaled usage per 100 g.
                                    ' error27, error35 and error46 sum them, and error24, error22
                                    ' and error34 hold their text.
                                    Dim error40 As Decimal = 0
                                    Dim error24 As String = 0
                                    Dim error41 As Int32 = 0
                                    Dim error14 As Int32 = 0
                                    Dim error15 As Int32 = 0
                                    Dim error16 As Int32 = 0
                                    Dim error17 As Int32 = 0
                                    Dim error19 As Decimal = 0
                                    Dim error20 As Decimal = 0
                                    Dim error21 As Decimal = 0
                                    Dim error28 As String = ""
                                    Dim error29 As String = ""
                                    Dim error30 As String = ""
                                    Dim error25 As Decimal = 0
                                    Dim error26 As Decimal = 0
                                    Dim error27 As Decimal = 0
                                    Dim error42 As String = ""
                                    Dim error43 As String = ""
                                    Dim error44 As String = ""
                                    Dim error31 As Decimal = 0
                                    Dim error22 As String = 0
                                    Dim error33 As Decimal = 0
                                    Dim error34 As String = 0
                                    Dim error35 As Decimal = 0
                                    Dim error45 As String = ""
                                    Dim error46 As Decimal = 0
                                    Dim error47 As String = ""
                                    Dim c11 As Int32 = 0
                                    Dim c12 As Int32 = 0

                                    ' Each ListBox8 item is comma text. This table reads field 2
                                    ' as the name, 3 and 4 as the per-gram prices, 14 as the
                                    ' amount used and 15 as the note, so every item needs at least
                                    ' 16 fields.
                                    For Each lineT3 As String In ListBox8.Items
                                        Dim sT3 As String() = Split(lineT3, ",")


                                        ' IsNumeric decides, cell by cell, whether a value is
                                        ' shown or replaced by -. A bad field blanks only its own
                                        ' cells and the totals that depend on it.
                                        If IsNumeric(sT3(3)) = True Then

                                            If IsNumeric(sT3(14)) = True Then

                                                ' sT3(14) is the amount used per 1000 g before the
                                                ' ratio is applied. Dividing by ratio/100 scales it
                                                ' to 1000 g of finished product. Example: 250 g at a
                                                ' ratio of 80 becomes 312.5 g, and at 0.4 円/g that
                                                ' costs 125 円. The 100 g column divides by 10 first:
                                                ' 31.25 g and 12.5 円. A ratio of 0 produces a value
                                                ' that cannot become a Decimal, and the handler's
                                                ' Catch shows the message.
                                                error4 = sT3(3) * (sT3(14) / (s9(33) / 100))
                                                ' Totals add up the unrounded values and are rounded
                                                ' once at the end. Two rows of 0.125 each show as
                                                ' 0.13, but their total shows as 0.25.
                                                error19 = error19 + error4
                                                error4 = Math.Round(error4, 2, MidpointRounding.AwayFromZero)
                                                ' Converting the rounded Decimal to Double and
                                                ' storing it in a String drops trailing zeros, so
                                                ' 125.00 shows as 125 and 12.50 as 12.5.
                                                error6 = Convert.ToDouble(error4)

                                                ' The per-100 g cost divides the amount by 10 before
                                                ' scaling. Example: 0.4 円/g, 250 g and a ratio of
                                                ' 100 give 100 円 for 1000 g and 10 円 for 100 g.
                                                error8 = sT3(3) * (sT3(14) / 10 / (s9(33) / 100))
                                                error25 = error25 + error8
                                                error8 = Math.Round(error8, 2, MidpointRounding.AwayFromZero)
                                                error10 = Convert.ToDouble(error8)

                                                ' The per-gram price is rounded to two places for
                                                ' display only, while the cost above used the
                                                ' unrounded field. Example: 0.456 shows as 0.46, but
                                                ' the cost still multiplies by 0.456.
                                                error38 = Convert.ToDouble(Math.Round(CDec(sT3(3)), 2, MidpointRounding.AwayFromZero))
                                            Else

                                                error6 = "-"

                                                error10 = "-"

                                                ' When the price is numeric but the amount is not,
                                                ' the price cell still shows a value while both cost
                                                ' cells show -.
                                                error38 = Convert.ToDouble(Math.Round(CDec(sT3(3)), 2, MidpointRounding.AwayFromZero))

                                                ' A row without a numeric usage amount turns both
                                                ' price totals into "-". The per-gram price is still
                                                ' shown rounded.
                                                error14 = error14 + 1

                                                error16 = error16 + 1
                                            End If

                                        Else

                                            error6 = "-"

                                            error10 = "-"

                                            error38 = "-"

                                            ' A row without a numeric per-gram price shows "-" in
                                            ' every price cell and blanks the matching totals.
                                            error14 = error14 + 1

                                            error16 = error16 + 1
                                        End If

                                        ' The second price column repeats the same steps with
                                        ' field 4, the price in the other tax mode, and uses its
                                        ' own counters error15 and error17.
                                        If IsNumeric(sT3(4)) = True Then

                                            If IsNumeric(sT3(14)) = True Then

                                                error5 = sT3(4) * (sT3(14) / (s9(33) / 100))
                                                error20 = error20 + error5
                                                error5 = Math.Round(error5, 2, MidpointRounding.AwayFromZero)
                                                error7 = Convert.ToDouble(error5)

                                                error9 = sT3(4) * (sT3(14) / 10 / (s9(33) / 100))
                                                error26 = error26 + error9
                                                error9 = Math.Round(error9, 2, MidpointRounding.AwayFromZero)
                                                error11 = Convert.ToDouble(error9)

                                                error39 = Convert.ToDouble(Math.Round(CDec(sT3(4)), 2, MidpointRounding.AwayFromZero))
                                            Else

                                                error7 = "-"

                                                error11 = "-"

                                                error39 = Convert.ToDouble(Math.Round(CDec(sT3(4)), 2, MidpointRounding.AwayFromZero))

                                                error15 = error15 + 1

                                                error17 = error17 + 1
                                            End If

                                        Else

                                            error7 = "-"

                                            error11 = "-"

                                            error39 = "-"

                                            error15 = error15 + 1

                                            error17 = error17 + 1
                                        End If

                                        ' Usage is computed four ways: the raw amount per 1000 g,
                                        ' a tenth of it per 100 g, and both again divided by
                                        ' ratio/100. Only the scaled forms appear in row cells.
                                        ' The raw sums appear after the arrow in the total row.
                                        If IsNumeric(sT3(14)) = True Then


                                            ' error12 and error21 are the raw amounts. error31 and
                                            ' error35 are the same amounts scaled by the ratio.
                                            error12 = sT3(14)
                                            error21 = error21 + error12
                                            error12 = Math.Round(error12, 2, MidpointRounding.AwayFromZero)

                                            error13 = Convert.ToDouble(error12)

                                            ' Example: 250 g per 1000 g is 25 g per 100 g.
                                            error40 = sT3(14) / 10
                                            error27 = error27 + error40
                                            error40 = Math.Round(error40, 2, MidpointRounding.AwayFromZero)
                                            error24 = Convert.ToDouble(error40)

                                            ' Example: 250 at a ratio of 80 becomes 312.5, and
                                            ' 31.25 in the 100 g table.
                                            error31 = sT3(14) / (s9(33) / 100)
                                            error35 = error35 + error31
                                            error31 = Math.Round(error31, 2, MidpointRounding.AwayFromZero)
                                            error22 = Convert.ToDouble(error31)

                                            error33 = sT3(14) / 10 / (s9(33) / 100)
                                            error46 = error46 + error33
                                            error33 = Math.Round(error33, 2, MidpointRounding.AwayFromZero)
                                            error34 = Convert.ToDouble(error33)
                                        Else

                                            error13 = "-"

                                            error24 = "-"

                                            error22 = "-"

                                            error34 = "-"

                                            ' All four usage counters rise together, so all four
                                            ' usage totals turn into - at once.
                                            error18 = error18 + 1
                                            error41 = error41 + 1
                                            c11 = c11 + 1
                                            c12 = c12 + 1

                                        End If


                                        ' A row is drawn yellow only when its name contains (削除済)
                                        ' and neither per-gram price is numeric. The nutrition
                                        ' table uses the name test alone.
                                        If sT3(2).Contains("(削除済)") = True And error38 = "-" And error39 = "-" Then
                                            error1 += "<tr bgcolor=yellow><td>" + sT3(2) + "</td><td>" + error38 + "</td><td>" + error39 + "</td><td nowrap>" + error22 + "</td><td>" + error6 + "</td><td>" + error7 + "</td><td>" + sT3(15) + "</td></tr>"
                                            error2 += "<tr bgcolor=yellow><td>" + sT3(2) + "</td><td>" + error38 + "</td><td>" + error39 + "</td><td nowrap>" + error34 + "</td><td>" + error6 + "</td><td>" + error7 + "</td><td>" + sT3(15) + "</td></tr>"
                                        Else
                                            ' A plain row pairs each table with its own scale:
                                            ' error1 takes the 1000 g usage and costs, and error2
                                            ' the 100 g ones. The note from field 15 is copied
                                            ' into both.
                                            error1 += "<tr><td>" + sT3(2) + "</td><td>" + error38 + "</td><td>" + error39 + "</td><td>" + error22 + "</td><td>" + error6 + "</td><td>" + error7 + "</td><td>" + sT3(15) + "</td></tr>"
                                            error2 += "<tr><td>" + sT3(2) + "</td><td>" + error38 + "</td><td>" + error39 + "</td><td>" + error34 + "</td><td>" + error10 + "</td><td>" + error11 + "</td><td>" + sT3(15) + "</td></tr>"
                                        End If

                                    Next

                                    ' Each total is rounded once from its unrounded sum, or shown
                                    ' as - when any row lacked the needed numbers. Example: two
                                    ' rows of 10.004 each show as 10, but their total shows as
                                    ' 20.01.
                                    If error14 = 0 Then
                                        error19 = Math.Round(error19, 2, MidpointRounding.AwayFromZero)
                                        error28 = Convert.ToDouble(error19)
                                    Else
                                        error28 = "-"
                                    End If
                                    If error15 = 0 Then
                                        error20 = Math.Round(error20, 2, MidpointRounding.AwayFromZero)
                                        error29 = Convert.ToDouble(error20)
                                    Else
                                        error29 = "-"
                                    End If
                                    If error16 = 0 Then
                                        error25 = Math.Round(error25, 2, MidpointRounding.AwayFromZero)
                                        error42 = Convert.ToDouble(error25)
                                    Else
                                        error42 = "-"
                                    End If
                                    If error17 = 0 Then
                                        error26 = Math.Round(error26, 2, MidpointRounding.AwayFromZero)
                                        error43 = Convert.ToDouble(error26)
                                    Else
                                        error43 = "-"
                                    End If

                                    ' The usage totals follow the same rule, each with its own
                                    ' counter.
                                    If error18 = 0 Then
                                        error21 = Math.Round(error21, 2, MidpointRounding.AwayFromZero)
                                        error30 = Convert.ToDouble(error21)
                                    Else
                                        error30 = "-"
                                    End If

                                    If error41 = 0 Then
                                        error27 = Math.Round(error27, 2, MidpointRounding.AwayFromZero)
                                        error44 = Convert.ToDouble(error27)
                                    Else
                                        error44 = "-"
                                    End If

                                    If c11 = 0 Then
                                        error35 = Math.Round(error35, 2, MidpointRounding.AwayFromZero)
                                        error45 = Convert.ToDouble(error35)
                                    Else
                                        error45 = "-"
                                    End If

                                    If c12 = 0 Then
                                        error46 = Math.Round(error46, 2, MidpointRounding.AwayFromZero)
                                        error47 = Convert.ToDouble(error46)
                                    Else
                                        error47 = "-"
                                    End If

                                    ' d8 and d9 are the usage cells of the two total rows.
                                    Dim d8 As String = ""
                                    Dim d9 As String = ""

                                    ' When the ratio is not 100, the usage total is shown as the
                                    ' scaled sum, an arrow, then the raw sum. Example: 1250 ⇒ 1000
                                    ' at 80 %. At exactly 100 only the raw sum is shown.
                                    If s9(33) <> 100 Then
                                        d8 = error45 + " &#8658; " + error30 + "<br><br><font  style='font-weight: normal;font-size: 10pt;'>仕上がり重量比" + s9(33) + "%</font>"
                                        d9 = error47 + " &#8658; " + error44 + "<br><br><font  style='font-weight: normal;font-size: 10pt;'>仕上がり重量比" + s9(33) + "%</font>"

                                    Else
                                        d8 = error30
                                        d9 = error44
                                    End If
                                    ' The total row shows - in the per-gram and note columns,
                                    ' since those values are not summed.
                                    error1 += "<tr><th>合計</th><th>-</th><th>-</th><th nowrap>" + d8 + "</th><th>" + error28 + "</th><th>" + error29 + "</th><th>-</th></tr>"
                                    error2 += "<tr><th>合計</th><th>-</th><th>-</th><th nowrap>" + d9 + "</th><th>" + error42 + "</th><th>" + error43 + "</th><th>-</th></tr>"

                                End If


                                ' The nutrition tables reassign error1 and error2, which replaces
                                ' any cost rows built above when both items are checked.
                                If 栄養の内訳ToolStripMenuItem.Checked = True Then
                                    error1 = ""
                                    ' Each row has twelve columns: name, five per-gram nutrients,
                                    ' usage, then the same five nutrients for the amount used.
                                    error1 = "<tr><th>材料名</th><th>熱量(kcal/1g)</th><th>たんぱく質(g/1g)</th><th>脂質(g/1g)</th><th>炭水化物(g/1g)</th><th>食塩相当量(g/1g)</th><th>使用量(g/1000g)</th><th>熱量(kcal/1000g)</th><th>たんぱく質(g/1000g)</th><th>脂質(g/1000g)</th><th>炭水化物(g/1000g)</th><th>食塩相当量(g/1000g)</th></tr>"
                                    error2 = "<tr><th>材料名</th><th>熱量(kcal/1g)</th><th>たんぱく質(g/1g)</th><th>脂質(g/1g)</th><th>炭水化物(g/1g)</th><th>食塩相当量(g/1g)</th><th>使用量(g/100g)</th><th>熱量(kcal/100g)</th><th>たんぱく質(g/100g)</th><th>脂質(g/100g)</th><th>炭水化物(g/100g)</th><th>食塩相当量(g/100g)</th></tr>"

                                    ' The nutrition variables use a suffix per nutrient: _2 energy
                                    ' from field 5, _3 protein from field 9, _4 fat from field 6,
                                    ' _5 carbohydrate from field 10 and _6 salt equivalent from
                                    ' field 8. error4_x is the per-gram cell.
                                    Dim error4_2 As String = 0
                                    Dim error4_3 As String = 0
                                    Dim error4_4 As String = 0
                                    Dim error4_5 As String = 0
                                    Dim error4_6 As String = 0

                                    ' error19_x and error20_x are the per-1000 g and per-100 g
                                    ' amounts, and error22_x and error23_x sum them unrounded.
                                    ' error6_x and error7_x hold the cell text, and error9_x and
                                    ' error10_x the total text. error13_x and error14_x count the
                                    ' rows that blank each total.
                                    Dim error19_2 As Decimal = 0
                                    Dim error19_3 As Decimal = 0
                                    Dim error19_4 As Decimal = 0
                                    Dim error19_5 As Decimal = 0
                                    Dim error19_6 As Decimal = 0
                                    Dim error6_2 As String = 0
                                    Dim error6_3 As String = 0
                                    Dim error6_4 As String = 0
                                    Dim error6_5 As String = 0
                                    Dim error6_6 As String = 0
                                    Dim error13_2 As Int32 = 0
                                    Dim error13_3 As Int32 = 0
                                    Dim error13_4 As Int32 = 0
                                    Dim error13_5 As Int32 = 0
                                    Dim error13_6 As Int32 = 0


                                    Dim error20_2 As Decimal = 0
                                    Dim error20_3 As Decimal = 0
                                    Dim error20_4 As Decimal = 0
                                    Dim error20_5 As Decimal = 0
                                    Dim error20_6 As Decimal = 0
                                    Dim error7_2 As String = 0
                                    Dim error7_3 As String = 0
                                    Dim error7_4 As String = 0
                                    Dim error7_5 As String = 0
                                    Dim error7_6 As String = 0
                                    Dim error14_2 As Int32 = 0
                                    Dim error14_3 As Int32 = 0
                                    Dim error14_4 As Int32 = 0
                                    Dim error14_5 As Int32 = 0
                                    Dim error14_6 As Int32 = 0

                                    ' error21_2, error21_3, error25_2 and error25_3 are the four
                                    ' usage forms, and error24_2 to error24_5 sum them. error11_4
                                    ' and error11_5 are the usage cells. error11_2, error11_3,
                                    ' error11_6 and error11_7 are the usage totals, and error15_x
                                    ' and error16_x count non-numeric amounts.
                                    Dim error21_2 As Decimal = 0
                                    Dim error8_2 As String = 0
                                    Dim error15_2 As Int32 = 0
                                    Dim error21_3 As Decimal = 0
                                    Dim error8_3 As String = 0
                                    Dim error15_3 As Int32 = 0

                                    Dim error22_2 As Decimal = 0
                                    Dim error22_3 As Decimal = 0
                                    Dim error22_4 As Decimal = 0
                                    Dim error22_5 As Decimal = 0
                                    Dim error22_6 As Decimal = 0
                                    Dim error9_2 As String = 0
                                    Dim error9_3 As String = 0
                                    Dim error9_4 As String = 0
                                    Dim error9_5 As String = 0
                                    Dim error9_6 As String = 0

                                    Dim error23_2 As Decimal = 0
                                    Dim error23_3 As Decimal = 0
                                    Dim error23_4 As Decimal = 0
                                    Dim error23_5 As Decimal = 0
                                    Dim error23_6 As Decimal = 0
                                    Dim error10_2 As String = 0
                                    Dim error10_3 As String = 0
                                    Dim error10_4 As String = 0
                                    Dim error10_5 As String = 0
                                    Dim error10_6 As String = 0

                                    Dim error24_2 As Decimal = 0
                                    Dim error11_2 As String = ""
                                    Dim error24_3 As Decimal = 0
                                    Dim error11_3 As String = ""
                                    Dim error25_2 As Decimal = 0
                                    Dim error11_4 As String = 0
                                    Dim error25_3 As Decimal = 0
                                    Dim error11_5 As String = 0
                                    Dim error24_4 As Decimal = 0
                                    Dim error11_6 As String = ""
                                    Dim error24_5 As Decimal = 0
                                    Dim error11_7 As String = ""
                                    Dim error16_2 As Int32 = 0
                                    Dim error16_3 As Int32 = 0


                                    ' This loop reads fields 2, 5, 6, 8, 9, 10 and 14 of each
                                    ' ListBox8 item.
                                    For Each lineT3 As String In ListBox8.Items
                                        Dim sT3 As String() = Split(lineT3, ",")


                                        ' Column sources for the nutrition table are sT3(5) for
                                        ' kcal, sT3(9) protein, sT3(6) fat, sT3(10) carbohydrate
                                        ' and sT3(8) salt equivalent, all per gram. A row that
                                        ' lacks the value or the amount shows "-" and turns that
                                        ' nutrient's total into "-".
                                        If IsNumeric(sT3(5)) = True Then

                                            If IsNumeric(sT3(14)) = True Then

                                                ' The 1000 g and 100 g forms differ only by the
                                                ' division by 10. The brackets sit differently from
                                                ' the cost table, but the value is the same apart
                                                ' from floating-point rounding.
                                                error19_2 = sT3(5) * (sT3(14) / (s9(33) / 100))
                                                error22_2 = error22_2 + error19_2
                                                error19_2 = Math.Round(error19_2, 2, MidpointRounding.AwayFromZero)
                                                error6_2 = Convert.ToDouble(error19_2)

                                                ' The same scaling as the cost table. Example: 2
                                                ' kcal/g, 250 g and a ratio of 80 give 625 kcal per
                                                ' 1000 g, or 62.5 kcal per 100 g.
                                                error20_2 = sT3(5) * (sT3(14) / 10) / (s9(33) / 100)
                                                error23_2 = error23_2 + error20_2
                                                error20_2 = Math.Round(error20_2, 2, MidpointRounding.AwayFromZero)
                                                error7_2 = Convert.ToDouble(error20_2)

                                                ' The per-gram value is rounded to two places for
                                                ' display. Example: 3.876 kcal/g shows as 3.88.
                                                error4_2 = Convert.ToDouble(Math.Round(CDec(sT3(5)), 2, MidpointRounding.AwayFromZero))
                                            Else

                                                error6_2 = "-"

                                                error7_2 = "-"

                                                error4_2 = Convert.ToDouble(Math.Round(CDec(sT3(5)), 2, MidpointRounding.AwayFromZero))

                                                error13_2 = error13_2 + 1

                                                error14_2 = error14_2 + 1
                                            End If

                                        Else

                                            error6_2 = "-"

                                            error7_2 = "-"

                                            error4_2 = "-"

                                            error13_2 = error13_2 + 1

                                            error14_2 = error14_2 + 1
                                        End If

                                        ' Protein, from field 9, follows the same steps as energy
                                        ' with the _3 variables.
                                        If IsNumeric(sT3(9)) = True Then

                                            If IsNumeric(sT3(14)) = True Then

                                                error19_3 = sT3(9) * (sT3(14) / (s9(33) / 100))
                                                error22_3 = error22_3 + error19_3
                                                error19_3 = Math.Round(error19_3, 2, MidpointRounding.AwayFromZero)
                                                error6_3 = Convert.ToDouble(error19_3)

                                                error20_3 = sT3(9) * (sT3(14) / 10) / (s9(33) / 100)
                                                error23_3 = error23_3 + error20_3
                                                error20_3 = Math.Round(error20_3, 2, MidpointRounding.AwayFromZero)
                                                error7_3 = Convert.ToDouble(error20_3)

                                                error4_3 = Convert.ToDouble(Math.Round(CDec(sT3(9)), 2, MidpointRounding.AwayFromZero))
                                            Else

                                                error6_3 = "-"

                                                error7_3 = "-"

                                                error4_3 = Convert.ToDouble(Math.Round(CDec(sT3(9)), 2, MidpointRounding.AwayFromZero))

                                                error13_3 = error13_3 + 1

                                                error14_3 = error14_3 + 1
                                            End If

                                        Else

                                            error6_3 = "-"

                                            error7_3 = "-"

                                            error4_3 = "-"

                                            error13_3 = error13_3 + 1

                                            error14_3 = error14_3 + 1
                                        End If

                                        ' Fat, from field 6, follows the same steps with the _4
                                        ' variables.
                                        If IsNumeric(sT3(6)) = True Then

                                            If IsNumeric(sT3(14)) = True Then

                                                error19_4 = sT3(6) * (sT3(14) / (s9(33) / 100))
                                                error22_4 = error22_4 + error19_4
                                                error19_4 = Math.Round(error19_4, 2, MidpointRounding.AwayFromZero)
                                                error6_4 = Convert.ToDouble(error19_4)

                                                error20_4 = sT3(6) * (sT3(14) / 10) / (s9(33) / 100)
                                                error23_4 = error23_4 + error20_4
                                                error20_4 = Math.Round(error20_4, 2, MidpointRounding.AwayFromZero)
                                                error7_4 = Convert.ToDouble(error20_4)

                                                error4_4 = Convert.ToDouble(Math.Round(CDec(sT3(6)), 2, MidpointRounding.AwayFromZero))
                                            Else

                                                error6_4 = "-"

                                                error7_4 = "-"

                                                error4_4 = Convert.ToDouble(Math.Round(CDec(sT3(6)), 2, MidpointRounding.AwayFromZero))

                                                error13_4 = error13_4 + 1

                                                error14_4 = error14_4 + 1
                                            End If

                                        Else

                                            error6_4 = "-"

                                            error7_4 = "-"

                                            error4_4 = "-"

                                            error13_4 = error13_4 + 1

                                            error14_4 = error14_4 + 1
                                        End If

                                        ' Carbohydrate, from field 10, follows the same steps with
                                        ' the _5 variables.
                                        If IsNumeric(sT3(10)) = True Then

                                            If IsNumeric(sT3(14)) = True Then

                                                error19_5 = sT3(10) * (sT3(14) / (s9(33) / 100))
                                                error22_5 = error22_5 + error19_5
                                                error19_5 = Math.Round(error19_5, 2, MidpointRounding.AwayFromZero)
                                                error6_5 = Convert.ToDouble(error19_5)

                                                error20_5 = sT3(10) * (sT3(14) / 10) / (s9(33) / 100)
                                                error23_5 = error23_5 + error20_5
                                                error20_5 = Math.Round(error20_5, 2, MidpointRounding.AwayFromZero)
                                                error7_5 = Convert.ToDouble(error20_5)

                                                error4_5 = Convert.ToDouble(Math.Round(CDec(sT3(10)), 2, MidpointRounding.AwayFromZero))
                                            Else

                                                error6_5 = "-"

                                                error7_5 = "-"

                                                error4_5 = Convert.ToDouble(Math.Round(CDec(sT3(10)), 2, MidpointRounding.AwayFromZero))

                                                error13_5 = error13_5 + 1

                                                error14_5 = error14_5 + 1
                                            End If

                                        Else

                                            error6_5 = "-"

                                            error7_5 = "-"

                                            error4_5 = "-"

                                            error13_5 = error13_5 + 1

                                            error14_5 = error14_5 + 1
                                        End If

                                        ' Salt equivalent, from field 8, follows the same steps
                                        ' with the _6 variables.
                                        If IsNumeric(sT3(8)) = True Then

                                            If IsNumeric(sT3(14)) = True Then

                                                error19_6 = sT3(8) * (sT3(14) / (s9(33) / 100))
                                                error22_6 = error22_6 + error19_6
                                                error19_6 = Math.Round(error19_6, 2, MidpointRounding.AwayFromZero)
                                                error6_6 = Convert.ToDouble(error19_6)

                                                error20_6 = sT3(8) * (sT3(14) / 10) / (s9(33) / 100)
                                                error23_6 = error23_6 + error20_6
                                                error20_6 = Math.Round(error20_6, 2, MidpointRounding.AwayFromZero)
                                                error7_6 = Convert.ToDouble(error20_6)

                                                error4_6 = Convert.ToDouble(Math.Round(CDec(sT3(8)), 2, MidpointRounding.AwayFromZero))
                                            Else

                                                error6_6 = "-"

                                                error7_6 = "-"

                                                error4_6 = Convert.ToDouble(Math.Round(CDec(sT3(8)), 2, MidpointRounding.AwayFromZero))

                                                error13_6 = error13_6 + 1

                                                error14_6 = error14_6 + 1
                                            End If

                                        Else

                                            error6_6 = "-"

                                            error7_6 = "-"

                                            error4_6 = "-"

                                            error13_6 = error13_6 + 1

                                            error14_6 = error14_6 + 1
                                        End If

                                        ' Usage is computed as in the cost table. Only error11_4
                                        ' and error11_5 go into the rows.
                                        If IsNumeric(sT3(14)) = True Then

                                            error21_2 = sT3(14)
                                            error24_2 = error24_2 + error21_2
                                            error21_2 = Math.Round(error21_2, 2, MidpointRounding.AwayFromZero)

                                            error8_2 = Convert.ToDouble(error21_2)

                                            error21_3 = sT3(14) / 10
                                            error24_3 = error24_3 + error21_3
                                            error21_3 = Math.Round(error21_3, 2, MidpointRounding.AwayFromZero)
                                            error8_3 = Convert.ToDouble(error21_3)

                                            error25_2 = sT3(14) / (s9(33) / 100)
                                            error24_4 = error24_4 + error25_2
                                            error25_2 = Math.Round(error25_2, 2, MidpointRounding.AwayFromZero)
                                            error11_4 = Convert.ToDouble(error25_2)

                                            error25_3 = sT3(14) / 10 / (s9(33) / 100)
                                            error24_5 = error24_5 + error25_3
                                            error25_3 = Math.Round(error25_3, 2, MidpointRounding.AwayFromZero)
                                            error11_5 = Convert.ToDouble(error25_3)
                                        Else

                                            error8_2 = "-"

                                            error8_3 = "-"

                                            error11_4 = "-"

                                            error11_5 = "-"

                                            error15_2 = error15_2 + 1
                                            error15_3 = error15_3 + 1
                                            error16_2 = error16_2 + 1
                                            error16_3 = error16_3 + 1

                                        End If

                                        If sT3(2).Contains("(削除済)") Then


                                            ' Yellow and plain rows carry the same cells, and only
                                            ' the background differs.
                                            error1 += "<tr bgcolor=yellow><td>" + sT3(2) + "</td><td>" + error4_2 + "</td><td>" + error4_3 + "</td><td>" + error4_4 + "</td><td>" + error4_5 + "</td><td>" + error4_6 + "</td><td nowrap>" + error11_4 + "</td><td>" + error6_2 + "</td><td>" + error6_3 + "</td><td>" + error6_4 + "</td><td>" + error6_5 + "</td><td>" + error6_6 + "</td></tr>"
                                            error2 += "<tr bgcolor=yellow><td>" + sT3(2) + "</td><td>" + error4_2 + "</td><td>" + error4_3 + "</td><td>" + error4_4 + "</td><td>" + error4_5 + "</td><td>" + error4_6 + "</td><td nowrap>" + error11_5 + "</td><td>" + error7_2 + "</td><td>" + error7_3 + "</td><td>" + error7_4 + "</td><td>" + error7_5 + "</td><td>" + error7_6 + "</td></tr>"
                                        Else


                                            error1 += "<tr><td>" + sT3(2) + "</td><td>" + error4_2 + "</td><td>" + error4_3 + "</td><td>" + error4_4 + "</td><td>" + error4_5 + "</td><td>" + error4_6 + "</td><td nowrap>" + error11_4 + "</td><td>" + error6_2 + "</td><td>" + error6_3 + "</td><td>" + error6_4 + "</td><td>" + error6_5 + "</td><td>" + error6_6 + "</td></tr>"
                                            error2 += "<tr><td>" + sT3(2) + "</td><td>" + error4_2 + "</td><td>" + error4_3 + "</td><td>" + error4_4 + "</td><td>" + error4_5 + "</td><td>" + error4_6 + "</td><td nowrap>" + error11_5 + "</td><td>" + error7_2 + "</td><td>" + error7_3 + "</td><td>" + error7_4 + "</td><td>" + error7_5 + "</td><td>" + error7_6 + "</td></tr>"
                                        End If


                                    Next

                                    ' Each nutrient total is rounded from its unrounded sum, or
                                    ' shown as - when any row lacked a numeric value or amount.
                                    If error13_2 = 0 Then
                                        error22_2 = Math.Round(error22_2, 2, MidpointRounding.AwayFromZero)
                                        error9_2 = Convert.ToDouble(error22_2)
                                    Else
                                        error9_2 = "-"
                                    End If

                                    If error14_2 = 0 Then
                                        error23_2 = Math.Round(error23_2, 2, MidpointRounding.AwayFromZero)
                                        error10_2 = Convert.ToDouble(error23_2)
                                    Else
                                        error10_2 = "-"
                                    End If

                                    If error13_3 = 0 Then
                                        error22_3 = Math.Round(error22_3, 2, MidpointRounding.AwayFromZero)
                                        error9_3 = Convert.ToDouble(error22_3)
                                    Else
                                        error9_3 = "-"
                                    End If

                                    If error14_3 = 0 Then
                                        error23_3 = Math.Round(error23_3, 2, MidpointRounding.AwayFromZero)
                                        error10_3 = Convert.ToDouble(error23_3)
                                    Else
                                        error10_3 = "-"
                                    End If

                                    If error13_4 = 0 Then
                                        error22_4 = Math.Round(error22_4, 2, MidpointRounding.AwayFromZero)
                                        error9_4 = Convert.ToDouble(error22_4)
                                    Else
                                        error9_4 = "-"
                                    End If

                                    If error14_4 = 0 Then
                                        error23_4 = Math.Round(error23_4, 2, MidpointRounding.AwayFromZero)
                                        error10_4 = Convert.ToDouble(error23_4)
                                    Else
                                        error10_4 = "-"
                                    End If

                                    If error13_5 = 0 Then
                                        error22_5 = Math.Round(error22_5, 2, MidpointRounding.AwayFromZero)
                                        error9_5 = Convert.ToDouble(error22_5)
                                    Else
                                        error9_5 = "-"
                                    End If

                                    If error14_5 = 0 Then
                                        error23_5 = Math.Round(error23_5, 2, MidpointRounding.AwayFromZero)
                                        error10_5 = Convert.ToDouble(error23_5)
                                    Else
                                        error10_5 = "-"
                                    End If

                                    If error13_6 = 0 Then
                                        error22_6 = Math.Round(error22_6, 2, MidpointRounding.AwayFromZero)
                                        error9_6 = Convert.ToDouble(error22_6)
                                    Else
                                        error9_6 = "-"
                                    End If

                                    If error14_6 = 0 Then
                                        error23_6 = Math.Round(error23_6, 2, MidpointRounding.AwayFromZero)
                                        error10_6 = Convert.ToDouble(error23_6)
                                    Else
                                        error10_6 = "-"
                                    End If

                                    ' error11_2 and error11_3 are the raw usage sums. error11_6
                                    ' and error11_7 are the ratio-scaled sums placed before the
                                    ' arrow (&#8658;) in the total rows below.
                                    If error15_2 = 0 Then
                                        error24_2 = Math.Round(error24_2, 2, MidpointRounding.AwayFromZero)
                                        error11_2 = Convert.ToDouble(error24_2)
                                    Else
                                        error11_2 = "-"
                                    End If

                                    If error15_3 = 0 Then
                                        error24_3 = Math.Round(error24_3, 2, MidpointRounding.AwayFromZero)
                                        error11_3 = Convert.ToDouble(error24_3)
                                    Else
                                        error11_3 = "-"
                                    End If

                                    If error16_2 = 0 Then
                                        error24_4 = Math.Round(error24_4, 2, MidpointRounding.AwayFromZero)
                                        error11_6 = Convert.ToDouble(error24_4)
                                    Else
                                        error11_6 = "-"
                                    End If

                                    If error16_3 = 0 Then
                                        error24_5 = Math.Round(error24_5, 2, MidpointRounding.AwayFromZero)
                                        error11_7 = Convert.ToDouble(error24_5)
                                    Else
                                        error11_7 = "-"
                                    End If

                                    Dim d10 As String = ""
                                    Dim d11 As String = ""

                                    ' As in the cost table, when the ratio is not 100 the usage
                                    ' total shows scaled sum ⇒ raw sum, with the ratio beneath.
                                    If s9(33) <> 100 Then
                                        d10 = error11_6 + " &#8658; " + error11_2 + "<br><br><font  style='font-weight: normal;font-size: 10pt;'>仕上がり重量比" + s9(33) + "%</font>"
                                        d11 = error11_7 + " &#8658; " + error11_3 + "<br><br><font  style='font-weight: normal;font-size: 10pt;'>仕上がり重量比" + s9(33) + "%</font>"
                                    Else
                                        d10 = error11_2
                                        d11 = error11_3
                                    End If


                                    ' The five per-gram columns show - in the total row.
                                    error1 += "<tr><th>合計</th><th>-</th><th>-</th><th>-</th><th>-</th><th>-</th><th nowrap>" + d10 + "</th><th>" + error9_2 + "</th><th>" + error9_3 + "</th><th>" + error9_4 + "</th><th>" + error9_5 + "</th><th>" + error9_6 + "</th></tr>"
                                    error2 += "<tr><th>合計</th><th>-</th><th>-</th><th>-</th><th>-</th><th>-</th><th nowrap>" + d11 + "</th><th>" + error10_2 + "</th><th>" + error10_3 + "</th><th>" + error10_4 + "</th><th>" + error10_5 + "</th><th>" + error10_6 + "</th></tr>"

                                End If

                                ' This is the fourth step: both breakdowns are built and the page
                                ' is about to be written.
                                ToolStripProgressBar1.PerformStep()

                                'ファイルオープン
                                FileOpen(2, File7, OpenMode.Output)

                                ' Only one layout is written. The data page wins over the cost
                                ' breakdown, and the cost breakdown wins over the nutrition
                                ' breakdown. If none of the three is checked, File7 is still
                                ' opened and shown with nothing written to it.
                                If 自家製原材料データToolStripMenuItem.Checked = True Then
                                    ' The data page uses the same head as the raw page, apart from
                                    ' its title.
                                    PrintLine(2, "<HTML>")
                                    PrintLine(2, "<HEAD>")
                                    PrintLine(2, "<META http-equiv=" + Chr(34) + "Content-Type" + Chr(34) + " content=" + Chr(34) + "text/html; charset=Shift_JIS" + Chr(34) + ">")
                                    PrintLine(2, "<META http-equiv=" + Chr(34) + "Content-Style-Type" + Chr(34) + " content=" + Chr(34) + "text/css" + Chr(34) + ">")
                                    PrintLine(2, "<meta http-equiv=""X-UA-Compatible"" content=""IE=edge"">")
                                    PrintLine(2, "<TITLE>自家製原材料</TITLE>")
                                    PrintLine(2, "</HEAD>")
                                    PrintLine(2, "<BODY style=" + Chr(34) + "font-family: 'メイリオ';" + Chr(34) + ">")

                                    ' The warning uses the count of top-level missing entries
                                    ' only. Deeper gaps show up only as the green marker on their
                                    ' entry.
                                    If IngCheck <> 0 Then
                                        ' The banner appears above the title, so a recipe with
                                        ' missing entries is flagged at the top of the page.
                                        ' IngCheck counts entries, so duplicates of one missing ID
                                        ' count more than once.
                                        PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0 Bgcolor=yellow><TBODY>")
                                        PrintLine(2, "<TR><TD>この自家製原材料に使用されている原材料または自家製原材料のうち、" & IngCheck & "個の原材料または自家製原材料が、削除されているので、原価、熱量などが正確に計算できません。この自家製原材料の修正画面で、削除されている原材料または自家製原材料を削除するか、別の原材料または自家製原材料に入れ替えてください。</TD></TR>")
                                        PrintLine(2, "</TBODY></TABLE>")
                                    End If

                                    PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                                    ' JikaAddWord is placed right after the name, inside the large
                                    ' title font.
                                    PrintLine(2, "<TR><TD align=center><font size=+3>" + s9(1) + JikaAddWord + "</font></TD></TR>")
                                    PrintLine(2, "</TBODY></TABLE>")
                                    PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                                    ' Field 3 is the homemade description, unlike the raw layout,
                                    ' where the description is field 10.
                                    PrintLine(2, "<TR><TD align=center>" + s9(3) + "</TD></TR>")
                                    PrintLine(2, "</TBODY></TABLE>")

                                    If s9(9) <> "" Then
                                        PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0 style=" + Chr(34) + "border-width : 1px 1px 1px 1px;border-style : solid solid solid solid;border-color : black black black black;" + Chr(34) + "><TBODY>")
                                        ' resizeW and resizeH come from s9(7) and s9(8), computed
                                        ' the same way as in the raw branch.
                                        PrintLine(2, "<TR><TD align=center><IMG src=" & Chr(34) & "file://" & Dir & "\IngImage\" & s9(0) & s9(9) & Chr(34) & " width=" & resizeW & " height=" & resizeH & " border=0></TD></TR>")
                                        PrintLine(2, "</TBODY></TABLE><BR>")
                                    End If

                                    PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                                    ' The grey bar shows the category from field 13 and the
                                    ' finished-weight ratio from field 33 as stored, without
                                    ' rounding.
                                    PrintLine(2, "<TR bgcolor=" + Chr(34) + "#cccccc" + Chr(34) + "><TD><B>分類：</B>" + s9(13) + "</TD><TD align=right><B>ID：</B>" + s9(0) + "／<B>仕上り重量比：</B>" + s9(33) + "%</TD></TR>")
                                    PrintLine(2, "</TBODY></TABLE>")
                                    PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                                    PrintLine(2, "<TR><TD width=50% valign=top>")
                                    ' HaigoShow already holds the heading, entry and total rows
                                    ' built in the recipe loop.
                                    PrintLine(2, "<B>配合：</B><BR><TABLE width=100% cellpadding=3 cellspacing=0 border=1 style='margin-top: 3px;'><TBODY>" + HaigoShow + "</TBODY></TABLE>")
                                    ' Fields 4, 14 and 6 are printed as stored under their
                                    ' headings, with no splitting or formatting.
                                    PrintLine(2, "<br><br><B>工程 ：  </B><BR>" + s9(4))
                                    PrintLine(2, "<br><br><B>製法の要点 ： </B><BR>" + s9(14))
                                    PrintLine(2, "<br><br><B>備考 ： </B><BR>" + s9(6))
                                    PrintLine(2, "</TD><TD valign=top>")
                                    ' Both price lines are per s9(11), the same weight as the
                                    ' stored price.
                                    PrintLine(2, "<B>価格 ： </B><BR>" + s9(10) + Config2 + "/" + s9(11) + "<br>" + s9(34) + Config3 + "/" + s9(11))
                                    ' Each nutrient line prints value/weight with the units or
                                    ' fallback text set earlier, for example 1234.57kcal/100ｸﾞﾗﾑ
                                    ' or 計算不可/未入力.
                                    PrintLine(2, "<br><br><B>熱量 ： </B><BR>" + s9(15) + "/" + s9(16))
                                    PrintLine(2, "<br><br><B>脂質 ： </B><BR>" + s9(17) + "/" + s9(18))
                                    PrintLine(2, "<br><br><B>食物繊維総量：</B><BR>" + s9(19) + "/" + s9(20))
                                    PrintLine(2, "<br><br><B> 食塩相当量 ：  </B><BR>" + s9(21) + "/" + s9(22))
                                    PrintLine(2, "<br><br><B>たんぱく質：</B><BR>" + s9(23) + "/" + s9(24))
                                    PrintLine(2, "<br><br><B>炭水化物 ： </B><BR>" + s9(25) + "/" + s9(26))
                                    PrintLine(2, "<br><br><B>予備項目1：</B><BR>" + s9(27) + "/" + s9(28))
                                    PrintLine(2, "<br><br><B>予備項目2 ： </B><BR>" + s9(29) + "/" + s9(30))
                                    PrintLine(2, "<br><br><B>予備項目3：</B><BR>" + s9(31) + "/" + s9(32))
                                    PrintLine(2, "</TD></TR>")
                                    PrintLine(2, "</TBODY></TABLE>")
                                    PrintLine(2, "<HR>")
                                    PrintLine(2, "</BODY></HTML>")
                                ElseIf 原価の内訳ToolStripMenuItem.Checked = True Then

                                    ' The cost page writes lowercase tags but repeats the data
                                    ' page's charset and browser-mode declarations.
                                    PrintLine(2, "<html>")
                                    PrintLine(2, "<head>")
                                    PrintLine(2, "<meta http-equiv=" + Chr(34) + "Content-Type" + Chr(34) + " content=" + Chr(34) + "text/html; charset=Shift_JIS" + Chr(34) + ">")
                                    PrintLine(2, "<meta http-equiv=" + Chr(34) + "Content-Style-Type" + Chr(34) + " content=" + Chr(34) + "text/css" + Chr(34) + ">")
                                    PrintLine(2, "<meta http-equiv=""X-UA-Compatible"" content=""IE=edge"">")
                                    PrintLine(2, "<title>自家製原材料(原価の内訳)</title>")
                                    ' This style block draws 1 px collapsed borders on the tables
                                    ' and cells inside each tbl-bdr div, and the outer header
                                    ' tables are left unbordered.
                                    PrintLine(2, "

                            <style>
 #tbl-bdr table,#tbl-bdr td,#tbl-bdr th {
    border-collapse: collapse;
    border:1px solid #333;
    padding: 5px;
    }
</style>")
                                    PrintLine(2, "</head>")
                                    PrintLine(2, "<body style=" + Chr(34) + "font-family: 'メイリオ';" + Chr(34) + ">")

                                    ' The banner uses the same condition as the data page, but its
                                    ' wording speaks of a product.
                                    If IngCheck <> 0 Then
                                        PrintLine(2, "<table width=100% cellpadding=3 cellspacing=0 Bgcolor=yellow><tbody>")
                                        PrintLine(2, "<tr><td>この製品に使用されている原材料、自家製原材料のうち、" & IngCheck & "個の原材料、自家製原材料が、削除されているので、原価、熱量などが正確に計算できません。この製品の修正画面で、削除されている原材料・自家製原材料を削除するか、別の原材料・自家製原材料に入れ替えてください。</td></tr>")
                                        PrintLine(2, "</tbody></table>")
                                    End If

                                    ' The title carries a (原価の内訳) subtitle under the name.
                                    PrintLine(2, "<center><font size=+3>" + s9(1) + JikaAddWord + "</font><br>(原価の内訳)</center><br>")
                                    PrintLine(2, "<TABLE width=100% cellpadding=6 cellspacing=0><TBODY>")
                                    PrintLine(2, "<TR bgcolor=" + Chr(34) + "#eeeeee" + Chr(34) + "><TD><B>分類：</B>" + s9(13) + "</TD><TD align=right><B>ID：</B>" + s9(0) + "／<B>仕上り重量比：</B>" + s9(33) + "%</TD></TR>")
                                    PrintLine(2, "</TBODY></TABLE><br>")

                                    ' Two tables follow, for 1000 g and 100 g of finished product.
                                    ' Each is wrapped in a tbl-bdr div so the style rule applies
                                    ' to it.
                                    PrintLine(2, "
<div id='tbl-bdr'><center style='margin-bottom: 3px;'>(1000g分)</center>
<table width='100%'>
  <tbody>")

                                    ' error1 already contains the header row, the item rows and
                                    ' the total row, so it is written in one call.
                                    PrintLine(2, error1)

                                    PrintLine(2, "



</tbody></table>
</div>
<br><br>

")

                                    PrintLine(2, "
<div id='tbl-bdr'><center style='margin-bottom: 3px;'>(100g分)</center>
<table width='100%'>
  <tbody>")

                                    ' error2 is the 100 g table, built in the same pass as error1.
                                    PrintLine(2, error2)

                                    PrintLine(2, "



</tbody></table>
</div>


")
                                    PrintLine(2, "</body></html>")

                                ElseIf 栄養の内訳ToolStripMenuItem.Checked = True Then
                                    ' The nutrition page has the same structure as the cost page,
                                    ' with its own title and subtitle.
                                    PrintLine(2, "<html>")
                                    PrintLine(2, "<head>")
                                    PrintLine(2, "<meta http-equiv=" + Chr(34) + "Content-Type" + Chr(34) + " content=" + Chr(34) + "text/html; charset=Shift_JIS" + Chr(34) + ">")
                                    PrintLine(2, "<meta http-equiv=" + Chr(34) + "Content-Style-Type" + Chr(34) + " content=" + Chr(34) + "text/css" + Chr(34) + ">")
                                    PrintLine(2, "<meta http-equiv=""X-UA-Compatible"" content=""IE=edge"">")
                                    PrintLine(2, "<title>自家製原材料(栄養の内訳)</title>")
                                    PrintLine(2, "

                            <style>
 #tbl-bdr table,#tbl-bdr td,#tbl-bdr th {
    border-collapse: collapse;
    border:1px solid #333;
    padding: 5px;
    }
</style>")
                                    PrintLine(2, "</head>")
                                    PrintLine(2, "<body style=" + Chr(34) + "font-family: 'メイリオ';" + Chr(34) + ">")

                                    If IngCheck <> 0 Then
                                        PrintLine(2, "<table width=100% cellpadding=3 cellspacing=0 Bgcolor=yellow><tbody>")
                                        PrintLine(2, "<tr><td>この製品に使用されている原材料、自家製原材料のうち、" & IngCheck & "個の原材料、自家製原材料が、削除されているので、原価、熱量などが正確に計算できません。この製品の修正画面で、削除されている原材料・自家製原材料を削除するか、別の原材料・自家製原材料に入れ替えてください。</td></tr>")
                                        PrintLine(2, "</tbody></table>")
                                    End If

                                    PrintLine(2, "<center><font size=+3>" + s9(1) + JikaAddWord + "</font><br>(栄養の内訳)</center><br>")
                                    PrintLine(2, "<TABLE width=100% cellpadding=6 cellspacing=0><TBODY>")
                                    PrintLine(2, "<TR bgcolor=" + Chr(34) + "#eeeeee" + Chr(34) + "><TD><B>分類：</B>" + s9(13) + "</TD><TD align=right><B>ID：</B>" + s9(0) + "／<B>仕上り重量比：</B>" + s9(33) + "%</TD></TR>")
                                    PrintLine(2, "</TBODY></TABLE><br>")

                                    PrintLine(2, "
<div id='tbl-bdr'><center style='margin-bottom: 3px;'>(1000g分)</center>
<table width='100%'>
  <tbody>")

                                    ' Here error1 holds the nutrition rows, built when 栄養の内訳 is
                                    ' checked.
                                    PrintLine(2, error1)

                                    PrintLine(2, "



</tbody></table>
</div>
<br><br>

")

                                    PrintLine(2, "
<div id='tbl-bdr'><center style='margin-bottom: 3px;'>(100g分)</center>
<table width='100%'>
  <tbody>")

                                    PrintLine(2, error2)

                                    PrintLine(2, "



</tbody></table>
</div>


")
                                    PrintLine(2, "</body></html>")
                                End If

                                ' This fifth step reaches the bar's maximum of 5.
                                ToolStripProgressBar1.PerformStep()

                                WebBrowser1.Navigate(File7)

                                ToolStripStatusLabel1.Text = s9(1) + "のページが表示されました"
                                ToolStripProgressBar1.Visible = False

                                ' BlnChk is set for each match. The not-found message therefore
                                ' appears only when no homemade line before the first blank line
                                ' matched.
                                BlnChk = "yes"
                            End If
                        Next
                        If BlnChk = "" Then
                            MsgBox("自家製原材料IDが一致するものがありません。", vbOKOnly, "お知らせ")
                            ToolStripStatusLabel1.Text = ""
                            ToolStripProgressBar1.Visible = False
                        End If

                    Catch ex As Exception
                        ' As in the raw branch, an error leaves the bar and status text as they
                        ' were, and the Finally below then closes the files.
                        MessageBox.Show(ex.Message)
                        Exit Sub


                    Finally
                        ' Numbers 32 and 33 may still be open when an error struck inside the
                        ' recipe loop, before that loop's own FileClose calls ran.
                        FileClose(1)
                        FileClose(2)
                        FileClose(32)
                        FileClose(33)
                        ' HaigoShow is cleared even after an exception, so the next selection
                        ' starts empty.
                        HaigoShow = ""
                    End Try

                Else
                    Try

                        ' This is shown when File6 does not exist. File is not consulted on this
                        ' path, so a raw file alone never produces a homemade page.
                        MsgBox("自家製原材料がありません", vbOKOnly, "お知らせ")
                        Exit Sub

                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub

                    Finally


                        ToolStripStatusLabel1.Text = ""
                        ToolStripProgressBar1.Visible = False
                    End Try

                End If

            End If


        Catch ex As Exception
            ' Exceptions thrown outside the inner Try blocks land here. This handler does not hide
            ' the progress bar or clear the status text.
            MsgBox(ex.Message)
        End Try

    End Sub


End Class
