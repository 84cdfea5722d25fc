' Exports a product-label CSV built from the product records in File2, one row per record, to a
' path the user picks. Each line of File2 is held in the combo boxes as a tagged string. Lines
' whose third field is filled come before lines where it is empty, and the tag is removed again
' before processing. For each record, the text fields come from a "<>"-split sub-record, with the
' manufacturer falling back to Config4, and HTML-like markup is stripped from them. The whole CSV
' is built in memory and written once in Shift_JIS. File number 1 is opened for reading here and
' closed in the outer Finally on every path.
Imports System.Text
Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole export in one pass: choose a target, read File2, order the records, build
    ''' each row, then write. Any exception ends the export with a message box. Records with too few
    ''' fields are one such case. Because the output file is written only after the loop, a failure
    ''' partway through leaves no file.
    ''' </summary>
    Private Sub 製品表示ラベルToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 製品表示ラベルToolStripMenuItem.Click
        Try
            ' Cancelling this dialog skips everything. With OverwritePrompt set, an existing
            ' target is confirmed by the user before anything is replaced.
            Dim sfd As New SaveFileDialog With {
                .FileName = SeihinName & "表示ラベル.csv",
                .InitialDirectory = "",
                .Filter = "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*",
                .FilterIndex = 1,
                .Title = "保存先のファイルを選択してください",
                .RestoreDirectory = True,
                .OverwritePrompt = True,
                .CheckPathExists = True
             }
            If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' If File2 does not exist, nothing more happens and no message is shown, even
                ' after a path was chosen.
                If IO.File.Exists(File2) Then
                    ' Uses numbered legacy VB file I/O, and the later EOF/LineInput calls read
                    ' from this same number 1. The outer Finally closes it.
                    FileOpen(1, File2, OpenMode.Input)
                    ' EOF straight after opening means File2 has no lines, so there is nothing to
                    ' export.
                    If EOF(1) Then

                        ' This Finally resets the progress bar and status label before Exit Sub
                        ' leaves. The outer Finally still runs afterwards and closes file 1.
                        Try
                            MsgBox(SeihinName & "がひとつも登録されてません", MsgBoxStyle.Information, "お知らせ")
                            Exit Sub
                        Catch ex As Exception
                            MsgBox(ex.Message)
                            Exit Sub
                        Finally
                            ToolStripProgressBar1.Visible = False
                            ToolStripStatusLabel1.Text = ""
                        End Try
                    End If
                    ' Cleared first so that a second export does not add to the lines loaded by
                    ' the first.
                    ComboBox1.Items.Clear()
                    ComboBox6.Items.Clear()

                    Do While Not EOF(1)
                        StrBuff = LineInput(1)
                        ' Each line needs at least three comma fields. A shorter line throws when
                        ' Fields4(2) is read, and the outer Catch ends the export.
                        Dim Fields4() As String = Split(StrBuff, ",")
                        If Fields4(2) <> "" Then
                            ' The third field is prefixed with "<<<" as a tag, so the raw line can
                            ' be recovered later by splitting on that separator.
                            ComboBox1.Items.Add(Fields4(2) & "<<<" & StrBuff)
                        Else
                            ComboBox6.Items.Add(Fields4(2) & "<<<" & StrBuff)
                        End If

                    Loop
                    ' ComboBox7 merges the two lists in order: all lines with a filled third field
                    ' in file order, then the rest. For example, lines A(x), B(empty), C(y) come
                    ' out as A, C, B, and the serial numbers follow this order.
                    ComboBox7.Items.Clear()
                    Dim combostr As String = ""
                    For Each combostr In ComboBox1.Items
                        ComboBox7.Items.Add(combostr)
                    Next
                    For Each combostr In ComboBox6.Items
                        ComboBox7.Items.Add(combostr)
                    Next
                    ' Taking the piece after the "<<<" separator gives back the original File2
                    ' line, so ComboBox5 holds raw records in the merged order.
                    ComboBox5.Items.Clear()
                    For Each combostr2 In ComboBox7.Items
                        Dim Fields() As String = Split(combostr2, "<<<")
                        ComboBox5.Items.Add(Fields(1))
                    Next
                    ' The count equals the number of records and becomes the progress bar maximum,
                    ' so one step per record fills the bar exactly.
                    Dim i As Integer = 0
                    Dim str As String
                    For Each str In ComboBox5.Items
                        i = i + 1
                    Next
                    ToolStripProgressBar1.Minimum = 0
                    ToolStripProgressBar1.Maximum = i
                    '進捗状況表示バーを表示する
                    ToolStripProgressBar1.Visible = True
                    ToolStripProgressBar1.Value = 0
                    Dim csv As String
                    csv = "通し番号,ID,製品名,分類,名称,原材料名,添加物,内容量,消費期限,保存方法,製造者," & vbCrLf
                    Dim j As Integer = 0
                    For Each str In ComboBox5.Items
                        ' The value is raised before the record is processed, so after the last
                        ' record Value equals Maximum. DoEvents lets the bar and the label repaint
                        ' during the long loop.
                        Me.ToolStripProgressBar1.Value += 1
                        Application.DoEvents()
                        ToolStripStatusLabel1.Text = "処理しています..."
                        ' j is the 通し番号 column and starts at 1 for the first row.
                        j = j + 1
                        ' The record must have at least 20 comma fields, because Fields15(19) is
                        ' read below.
                        Dim Fields15() As String = Split(str, ",")

                        ' ItemKeisan is given the raw record before ListBox11 is read by the
                        ' ingredient loop below.
                        ItemKeisan(str)
                        'item kijun find

                        Dim jfields() As String = Split(Fields15(19), "<>")
                        Dim Seizousha As String = ""

                        Dim SeizoushaParts() As String = Split(Config4, "<>")
                        Dim Naiyoryo As String = ""
                        Dim ShohiKigen As String = ""
                        If jfields(4) = "" Then
                            Seizousha = SeizoushaParts(0) & "<br>" & SeizoushaParts(1) & "<br>" & SeizoushaParts(2)
                        Else
                            Seizousha = jfields(4)
                        End If
                        Dim GenryoA As Decimal = 0
                        Dim GenryoB As Decimal = 0
                        Dim GenryoC As Decimal = 0
                        Dim GenryoD As Decimal = 0
                        Dim GenryoE As Decimal = 0
                        Dim GenryoF As Decimal = 0
                        ' These totals and flags are declared inside the record loop, so they
                        ' restart at zero for each product. One non-numeric ingredient value sets
                        ' a flag to 1 for the rest of that product.
                        Dim GenryoMissing As Integer = 0

                        Dim ManganA As Decimal = 0
                        Dim ManganB As Decimal = 0
                        Dim ManganC As Decimal = 0
                        Dim ManganD As Decimal = 0
                        Dim ManganE As Decimal = 0
                        Dim ManganF As Decimal = 0
                        Dim ManganMissing As Integer = 0

                        Dim TansanA As Decimal = 0
                        Dim TansanB As Decimal = 0
                        Dim TansanC As Decimal = 0
                        Dim TansanD As Decimal = 0
                        Dim TansanE As Decimal = 0
                        Dim TansanF As Decimal = 0
                        Dim TansanMissing As Integer = 0

                        Dim SaccharideA As Decimal = 0
                        Dim SaccharideB As Decimal = 0
                        Dim SaccharideC As Decimal = 0
                        Dim SaccharideD As Decimal = 0
                        Dim SaccharideE As Decimal = 0
                        Dim SaccharideF As Decimal = 0
                        Dim SaccharideMissing As Integer = 0

                        Dim Shishitsu As Decimal = 0
                        Dim Shishitsutotal As Decimal = 0
                        Dim tansu As Decimal = 0
                        Dim tansutotal As Decimal = 0
                        Dim muki As Decimal = 0
                        Dim mukitotal As Decimal = 0
                        Dim ShishitsuMissing As Integer = 0
                        Dim Fieldsingredient() As String
                        ' Each ListBox11 entry is a comma record. Its field 14 is split on "<>"
                        ' and must have at least three parts, since parts 1 and 2 are both read.
                        For Each ingredientstr As String In ListBox11.Items
                            Fieldsingredient = Split(ingredientstr, ",")
                            Dim FieldsKijun() As String = Split(Fieldsingredient(14), "<>")
                            ' Each nutrient field is multiplied by part 1 and part 2 of the 基準
                            ' field. For example, a value of 250 with part 1 = 0.4 and part 2 =
                            ' 0.5 gives A = 100, C = 250 × 0.4 / 10 = 10 and D = 125, which are
                            ' added to B, E and F. A non-numeric part only skips that product and
                            ' does not set the flag.
                            If IsNumeric(Fieldsingredient(5)) Then
                                If IsNumeric(FieldsKijun(1)) Then
                                    GenryoA = CDec(CDbl(Fieldsingredient(5)) * CDbl(FieldsKijun(1)))
                                    GenryoB = GenryoB + GenryoA
                                    GenryoC = CDec(CDbl(Fieldsingredient(5)) * CDbl(FieldsKijun(1)) / 10)
                                    GenryoE = GenryoE + GenryoC
                                End If
                                If IsNumeric(FieldsKijun(2)) Then
                                    GenryoD = CDec(CDbl(Fieldsingredient(5)) * CDbl(FieldsKijun(2)))
                                    GenryoF = GenryoF + GenryoD
                                End If
                            Else
                                GenryoMissing = 1
                            End If
                            ' Fields 9, 6, 10 and 8 follow the same pattern as field 5. Each feeds
                            ' its own set of per-ingredient products, running totals and missing
                            ' flag.
                            If IsNumeric(Fieldsingredient(9)) Then
                                If IsNumeric(FieldsKijun(1)) Then
                                    ManganA = CDec(CDbl(Fieldsingredient(9)) * CDbl(FieldsKijun(1)))
                                    ManganB = ManganB + ManganA
                                    ManganC = CDec(CDbl(Fieldsingredient(9)) * CDbl(FieldsKijun(1)) / 10)
                                    ManganE = ManganE + ManganC
                                End If
                                If IsNumeric(FieldsKijun(2)) Then
                                    ManganD = CDec(CDbl(Fieldsingredient(9)) * CDbl(FieldsKijun(2)))
                                    ManganF = ManganF + ManganD
                                End If
                            Else
                                ManganMissing = 1
                            End If
                            If IsNumeric(Fieldsingredient(6)) Then
                                If IsNumeric(FieldsKijun(1)) Then
                                    TansanA = CDec(CDbl(Fieldsingredient(6)) * CDbl(FieldsKijun(1)))
                                    TansanB = TansanB + TansanA
                                    TansanC = CDec(CDbl(Fieldsingredient(6)) * CDbl(FieldsKijun(1)) / 10)
                                    TansanE = TansanE + TansanC
                                End If
                                If IsNumeric(FieldsKijun(2)) Then
                                    TansanD = CDec(CDbl(Fieldsingredient(6)) * CDbl(FieldsKijun(2)))
                                    TansanF = TansanF + TansanD
                                End If
                            Else
                                TansanMissing = 1
                            End If
                            If IsNumeric(Fieldsingredient(10)) Then
                                If IsNumeric(FieldsKijun(1)) Then
                                    SaccharideA = CDec(CDbl(Fieldsingredient(10)) * CDbl(FieldsKijun(1)))
                                    SaccharideB = SaccharideB + SaccharideA
                                    SaccharideC = CDec(CDbl(Fieldsingredient(10)) * CDbl(FieldsKijun(1)) / 10)
                                    SaccharideE = SaccharideE + SaccharideC
                                End If
                                If IsNumeric(FieldsKijun(2)) Then
                                    SaccharideD = CDec(CDbl(Fieldsingredient(10)) * CDbl(FieldsKijun(2)))
                                    SaccharideF = SaccharideF + SaccharideD
                                End If
                            Else
                                SaccharideMissing = 1
                            End If

                            If IsNumeric(Fieldsingredient(8)) Then
                                If IsNumeric(FieldsKijun(1)) Then
                                    Shishitsu = CDec(CDbl(Fieldsingredient(8)) * CDbl(FieldsKijun(1)))
                                    Shishitsutotal = Shishitsutotal + Shishitsu
                                    tansu = CDec(CDbl(Fieldsingredient(8)) * CDbl(FieldsKijun(1)) / 10)
                                    tansutotal = tansutotal + tansu
                                End If
                                If IsNumeric(FieldsKijun(2)) Then
                                    muki = CDec(CDbl(Fieldsingredient(8)) * CDbl(FieldsKijun(2)))
                                    mukitotal = mukitotal + muki
                                End If
                            Else
                                ShishitsuMissing = 1
                            End If
                        Next
                        ' Totals are rounded half away from zero to two places, so 12.345 becomes
                        ' 12.35. The Double conversion drops trailing zeros, so 3.10 prints as
                        ' "3.1".
                        If GenryoMissing = 0 Then
                            GenryoF = Math.Round(GenryoF, 2, MidpointRounding.AwayFromZero)
                            Dim GenryoF_str As String = System.Convert.ToDouble(GenryoF) & "kcal"
                        End If
                        If ManganMissing = 0 Then
                            ManganF = Math.Round(ManganF, 2, MidpointRounding.AwayFromZero)
                            Dim ManganF_str As String = System.Convert.ToDouble(ManganF) & "g"
                        End If
                        If TansanMissing = 0 Then
                            TansanF = Math.Round(TansanF, 2, MidpointRounding.AwayFromZero)
                            Dim TansanF_str As String = System.Convert.ToDouble(TansanF) & "g"
                        End If
                        If SaccharideMissing = 0 Then
                            SaccharideF = Math.Round(SaccharideF, 2, MidpointRounding.AwayFromZero)
                            Dim SaccharideF_str As String = System.Convert.ToDouble(SaccharideF) & "g"
                        End If
                        If ShishitsuMissing = 0 Then
                            mukitotal = Math.Round(mukitotal, 2, MidpointRounding.AwayFromZero)
                            Dim mukitotal_str As String = System.Convert.ToDouble(mukitotal) & "g"
                        End If
                        If GenryoMissing = 0 Then
                            GenryoE = Math.Round(GenryoE, 2, MidpointRounding.AwayFromZero)
                            Dim GenryoE_str As String = System.Convert.ToDouble(GenryoE) & "kcal"
                        End If
                        If ManganMissing = 0 Then
                            ManganE = Math.Round(ManganE, 2, MidpointRounding.AwayFromZero)
                            Dim ManganE_str As String = System.Convert.ToDouble(ManganE) & "g"
                        End If
                        If TansanMissing = 0 Then
                            TansanE = Math.Round(TansanE, 2, MidpointRounding.AwayFromZero)
                            Dim TansanE_str As String = System.Convert.ToDouble(TansanE) & "g"
                        End If
                        If SaccharideMissing = 0 Then
                            SaccharideE = Math.Round(SaccharideE, 2, MidpointRounding.AwayFromZero)
                            Dim SaccharideE_str As String = System.Convert.ToDouble(SaccharideE) & "g"
                        End If
                        If ShishitsuMissing = 0 Then
                            tansutotal = Math.Round(tansutotal, 2, MidpointRounding.AwayFromZero)
                            Dim tansutotal_str As String = System.Convert.ToDouble(tansutotal) & "g"
                        End If

                        ' An explicit net content in jfields(5) wins. Otherwise it is Fields15(6)
                        ' × Fields15(16) / 100, rounded half away from zero to 2 places, with "g"
                        ' appended. For example, 123.45 and 33 give 40.7385, which becomes
                        ' "40.74g". An empty Fields15(16) counts as 100; a non-numeric one throws,
                        ' and the outer Catch ends the whole export.
                        If jfields(5) <> "" Then
                            Naiyoryo = jfields(5)
                        ElseIf Fields15(6) <> "" Then
                            Dim dNaiyoryo As Decimal = 0
                            If Fields15(16) = "" Then Fields15(16) = "100"
                            dNaiyoryo = CDec(Fields15(6) * (Fields15(16) / 100))
                            dNaiyoryo = Math.Round(dNaiyoryo, 2, System.MidpointRounding.AwayFromZero)

                            ' The Double conversion drops trailing zeros here too, so a rounded
                            ' 50.00 is written as "50g", not "50.00g".
                            Dim Naiyoryo_str As String = System.Convert.ToDouble(dNaiyoryo) & "g"
                            Naiyoryo = Naiyoryo_str
                        Else
                            Naiyoryo = ""
                        End If
                        ' Apart from stripping markup below, the 消費期限 text is used exactly as
                        ' stored, with no date parsing.
                        If jfields(6) <> "" Then
                            ShohiKigen = jfields(6)
                        Else
                            ShohiKigen = ""
                        End If
                        Fields15(1) = Regex.Replace(Fields15(1), "<br>", "　")
                        Fields15(1) = Regex.Replace(Fields15(1), "<.*?>", "")
                        jfields(0) = Regex.Replace(jfields(0), "<br>", "　")
                        jfields(0) = Regex.Replace(jfields(0), "<.*?>", "")
                        jfields(1) = Regex.Replace(jfields(1), "<br>", "　")
                        jfields(1) = Regex.Replace(jfields(1), "<.*?>", "")
                        jfields(2) = Regex.Replace(jfields(2), "<br>", "　")
                        jfields(2) = Regex.Replace(jfields(2), "<.*?>", "")
                        Naiyoryo = Regex.Replace(Naiyoryo, "<br>", "　")
                        Naiyoryo = Regex.Replace(Naiyoryo, "<.*?>", "")
                        ShohiKigen = Regex.Replace(ShohiKigen, "<br>", "　")
                        ShohiKigen = Regex.Replace(ShohiKigen, "<.*?>", "")
                        jfields(3) = Regex.Replace(jfields(3), "<br>", "　")
                        jfields(3) = Regex.Replace(jfields(3), "<.*?>", "")
                        Seizousha = Regex.Replace(Seizousha, "<br>", "　")
                        Seizousha = Regex.Replace(Seizousha, "<.*?>", "")
                        ' Columns follow the header: 内容量 is Naiyoryo, 消費期限 is ShohiKigen
                        ' (jfields(6)), 保存方法 is jfields(3) and 製造者 is Seizousha. Values are not
                        ' quoted. Every value except Seizousha comes from a comma split, so it
                        ' cannot contain a comma. A comma inside Config4 would shift the columns.
                        ' Each row ends with a comma to match the header.
                        csv = csv & j & "," & Fields15(0) & "," & Fields15(1) & "," & Fields15(13) & "," & jfields(0) & "," & jfields(1) & "," & jfields(2) & "," & Naiyoryo & "," & ShohiKigen & "," & jfields(3) & "," & Seizousha & "," & vbCrLf
                    Next str
                    ' The whole CSV is written in one call, replacing any existing file because
                    ' append is False, and it is encoded as Shift_JIS.
                    Using sw As New System.IO.StreamWriter(sfd.FileName, False, System.Text.Encoding.GetEncoding("sjis"))
                        sw.Write(csv)
                    End Using
                    ' Reached only when every record was processed and the file was written. The
                    ' status label keeps the completion text after the bar is hidden.
                    ToolStripProgressBar1.Visible = False
                    ToolStripStatusLabel1.Text = "処理が完了しました。"
                    MsgBox(SeihinName & "表示ラベル用のデータをcsvファイルに書き出しました。", MsgBoxStyle.Information, "お知らせ")
                End If
            End If
        Catch ex As Exception
            ' Reports the exception text as-is, then hides the progress bar and clears the status
            ' label, so the form looks idle again.
            MsgBox(ex.Message)
            ToolStripProgressBar1.Visible = False
            ToolStripStatusLabel1.Text = ""
        Finally
            ' Runs on every path, including the early Exit Sub, so file number 1 is free for the
            ' next export.
            FileClose(1)
        End Try
    End Sub
End Class
