' Exports one CSV row per product with energy, protein, fat, carbohydrate and salt values for a
' single piece, taking the products from the list file File2. The handler first asks for a
' destination through a SaveFileDialog. It then reads File2 line by line on VB file number 1 and
' passes the lines through ComboBox1, ComboBox6, ComboBox7 and finally ComboBox5, which ends up
' holding the raw lines with filled third fields ahead of empty ones. For each line it calls
' ItemKeisan, then reads form-level fields such as StShowCalory22 and ShowCalory22, blanking any
' value whose St field carries the marker 計算不可. Rows are collected in memory, written in one go as
' Shift_JIS, and the status strip's progress bar and label report progress and completion.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text
Imports System.Data.OleDb
Imports System.Math
Imports System.IO.Compression


Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Menu handler that drives the whole export; it relies on SeihinName, File2 and the shared
    ''' calculation fields kept on the form, and needs file number 1 to be free, since FileOpen
    ''' fails on a number that is already open.
    ''' </summary>
    Private Sub 栄養表示製品1個ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 栄養表示製品1個ToolStripMenuItem.Click
        Try

            ' The suggested file name embeds SeihinName; OverwritePrompt and CheckPathExists leave
            ' confirming an existing target and checking the folder to the dialog itself.
            Dim sfd As New SaveFileDialog() With {
            .FileName = "栄養表示(" & SeihinName & "1個)用データ.csv",
            .InitialDirectory = "",
            .Filter = "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*",
            .FilterIndex = 1,
            .Title = "保存先のファイルを選択してください",
            .RestoreDirectory = True,
            .OverwritePrompt = True,
            .CheckPathExists = True
        }
            'ダイアログを表示する
            If sfd.ShowDialog() = DialogResult.OK AndAlso System.IO.File.Exists(File2) Then
                ' Reached only when the user pressed OK and File2 exists; on Cancel or a missing
                ' File2 the handler does nothing beyond the FileClose in the outer Finally.
                Dim CsvText As String = ""
                FileOpen(1, File2, OpenMode.Input)

                ' An empty File2 means no products are registered: the message is shown and Exit
                ' Sub leaves, but both Finally blocks still run, hiding the progress bar, clearing
                ' the status text and closing file number 1.
                If EOF(1) Then
                    Try
                        MsgBox(SeihinName & "がひとつも登録されてません", MsgBoxStyle.Information, "お知らせ")
                        Exit Sub
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    Finally
                        Me.ToolStripProgressBar1.Visible = False
                        Me.ToolStripStatusLabel1.Text = ""
                    End Try
                Else
                    ' Both lists are cleared first so that a repeated export does not pick up
                    ' lines from an earlier run.
                    ComboBox1.Items.Clear()
                    ComboBox6.Items.Clear()
                    Do Until EOF(1)
                        StrBuff = LineInput(1)
                        ' Each line needs at least three comma-separated fields; a shorter line
                        ' makes rl(2) throw, which ends the export through the outer Catch.
                        Dim rl() As String = Split(StrBuff, ",")
                        ' Lines with a non-empty third field go to ComboBox1 and the rest to
                        ' ComboBox6; each entry is prefixed with that field and the separator <<<,
                        ' so an entry in ComboBox6 starts directly with <<<.
                        If rl(2) <> "" Then
                            ComboBox1.Items.Add(rl(2) & "<<<" & StrBuff)
                        Else
                            ComboBox6.Items.Add(rl(2) & "<<<" & StrBuff)
                        End If
                    Loop

                    ' ComboBox7 joins the two groups while keeping file order inside each group:
                    ' for lines A (third field set), B (empty) and C (set), the order becomes A,
                    ' C, B.
                    ComboBox7.Items.Clear()
                    Dim st1 As String = ""
                    For Each SeihinNor As String In ComboBox1.Items
                        st1 = SeihinNor
                        ComboBox7.Items.Add(st1)
                    Next

                    For Each SeihinNor As String In ComboBox6.Items
                        st1 = SeihinNor
                        ComboBox7.Items.Add(st1)
                    Next

                    ' Splitting on <<< and taking element 1 strips the prefix again, so ComboBox5
                    ' holds the raw File2 lines in the grouped order; this order also fixes the
                    ' serial numbers written later.
                    ComboBox5.Items.Clear()
                    For Each SeihinNor As String In ComboBox7.Items
                        Dim rl() As String = Split(SeihinNor, "<<<")
                        ComboBox5.Items.Add(rl(1))
                    Next


                    ' i1_count equals the number of entries in ComboBox5 and becomes the progress
                    ' bar maximum, one unit per product.
                    Dim i1_count As Integer = 0
                    For Each SeihinNor As String In ComboBox5.Items
                        i1_count += 1
                    Next

                    'StatusStrip1の設定
                    'ToolStripProgressBar1の最小値を設定する
                    Me.ToolStripProgressBar1.Minimum = 0
                    'ToolStripProgressBar1の最大値を設定する
                    Me.ToolStripProgressBar1.Maximum = i1_count
                    'ToolStripProgressBar1の値を設定する
                    Me.ToolStripProgressBar1.Visible = True


                    ' Resetting Value keeps progress from an earlier export from carrying over.
                    ToolStripProgressBar1.Value = 0

                    ' The header has nine named columns and ends with a comma, like every row
                    ' built below, so each line carries an empty tenth field.
                    Dim CsvHeader As String = "通し番号,製品ID,製品名,分類,エネルギー(kcal)(製品1個),たんぱく質(g)(製品1個),脂質(g)(製品1個),炭水化物(g)(製品1個),食塩相当量(g)(製品1個),"
                    ' CsvText accumulates the whole file in memory. Nothing is written to disk until
                    ' every product has been processed, so an exception in the loop leaves no
                    ' partial CSV.
                    CsvText = CsvHeader & vbCrLf


                    ' i1 is the 1-based serial number for the first column; it counts every line
                    ' in ComboBox5, even when all of that line's nutrition values are blank.
                    Dim i1 As Integer = 0
                    Dim ad1 As String = ""
                    For Each SeihinNor As String In ComboBox5.Items
                        ad1 = SeihinNor
                        ' PerformStep advances the bar by its Step amount once per product, before
                        ' that product is processed.
                        Me.ToolStripProgressBar1.PerformStep()

                        i1 += 1
                        ' rl holds the raw fields of the product line; indexes up to 20 are read
                        ' below on every pass, so a line with fewer than 21 fields throws and
                        ' aborts the whole export.
                        Dim rl() As String = Split(ad1, ",")
                        Dim SizeGataMini As Double = 0
                        Dim SizeGataMinix As Double = 0
                        Dim SizeGataFina As Double = 0

                        ' Width and height from fields 7 and 8 are scaled only when fields 7, 8
                        ' and 9 are all present; And evaluates all three tests, which does no harm
                        ' here because they are plain string comparisons.
                        If rl(7) <> "" And rl(8) <> "" And rl(9) <> "" Then
                            Dim WidthMi As Integer
                            Dim LengthMi As Integer
                            Select Case True
                                ' If either side exceeds 400, both sides are multiplied by the
                                ' smaller of 400/width and 400/height, so the larger side is
                                ' brought to 400 and the aspect ratio is kept: 800 by 300 gives
                                ' factors 0.5 and 1.33, so 0.5 is used and the result is 400 by
                                ' 150.
                                Case CDbl(rl(7)) > 400 Or CDbl(rl(8)) > 400
                                    Dim SizeGatayoko As Double = 400 / CDbl(rl(7))
                                    Dim SizeGatatate As Double = 400 / CDbl(rl(8))
                                    Select Case True
                                        Case SizeGatayoko < SizeGatatate
                                            SizeGataFina = SizeGatayoko
                                        Case Else
                                            SizeGataFina = SizeGatatate
                                    End Select
                                    ' Int drops any fraction: 500 by 333 uses factor 0.8, giving
                                    ' 400 and Int(266.4) = 266.
                                    WidthMi = Int(CDbl(rl(7)) * SizeGataFina)
                                    LengthMi = Int(CDbl(rl(8)) * SizeGataFina)

                                Case Else
                                    ' Sizes within 400 are taken unchanged; CInt rounds a
                                    ' fractional value to the nearest integer with halves going to
                                    ' the even neighbour, unlike the truncating Int above.
                                    WidthMi = CInt(rl(7))
                                    LengthMi = CInt(rl(8))

                            End Select
                        End If

                        ' ItemKeisan receives the raw line; every form-level field used from here
                        ' on (HaigoAll, the StShow and Show fields, ItemJuryo, the PlusFill
                        ' totals, PkgJ, Public_J_nashi, Public_PkgDel) is read after this call for
                        ' the current product, so the call must stay ahead of them.
                        Call ItemKeisan(SeihinNor)

                        If rl(11) <> "" Then
                            If Convert.ToDouble(HaigoAll) <> 0 Then
                                Dim Sizelist As String = rl(11)
                            Else
                                Dim Sizelist As String = rl(11)
                            End If
                        End If
                        If rl(17) <> "" Then

                            If Convert.ToDouble(HaigoAll) <> 0 Then
                                Dim Sizelist As String = rl(17)
                            Else
                                Dim Sizelist As String = rl(17)
                            End If
                        End If
                        ' Every pair below follows one rule: if the St field contains the marker
                        ' 計算不可 it becomes empty, so its CSV cell stays blank, otherwise it is
                        ' overwritten with the matching Show field; the test looks at the St value
                        ' as it stands when the block is reached, not at the Show value.
                        If StShowGenka1.Contains("計算不可") Then
                            StShowGenka1 = ""
                        Else
                            StShowGenka1 = ShowGenka1
                        End If
                        '①材料単独(1個)原価

                        If StShowGenka2.Contains("計算不可") Then
                            StShowGenka2 = ""
                        Else
                            StShowGenka2 = ShowGenka2
                        End If
                        '②材料単独(1個)原価(2個口)

                        If StShowDai2Genka1.Contains("計算不可") Then
                            StShowDai2Genka1 = ""

                        Else
                            StShowDai2Genka1 = ShowDai2Genka1
                        End If
                        '①代替材料単独(1個)原価

                        If StShowDai2Genka2.Contains("計算不可") Then
                            StShowDai2Genka2 = ""

                        Else
                            StShowDai2Genka2 = ShowDai2Genka2
                        End If
                        '②代替材料単独(1個)原価(2個口)

                        If StShowGenka22.Contains("計算不可") Then
                            StShowGenka22 = ""

                        Else
                            StShowGenka22 = ShowGenka22
                        End If
                        '①材料i(1個)
                        If StShowDai2Genka22.Contains("計算不可") Then
                            StShowDai2Genka22 = ""

                        Else
                            StShowDai2Genka22 = ShowDai2Genka22
                        End If
                        '①代替材料i(1個)
                        If StShowGenkaRitsu.Contains("計算不可") Then
                            StShowGenkaRitsu = ""

                        Else
                            StShowGenkaRitsu = ShowGenkaRitsu
                        End If

                        If StShowDai2GenkaRitsu.Contains("計算不可") Then
                            StShowDai2GenkaRitsu = ""

                        Else
                            StShowDai2GenkaRitsu = ShowDai2GenkaRitsu
                        End If

                        If StShowCalory1.Contains("計算不可") Then
                            StShowCalory1 = ""

                        Else
                            StShowCalory1 = ShowCalory1
                        End If

                        If StShowCalory2.Contains("計算不可") Then
                            StShowCalory2 = ""
                        Else
                            StShowCalory2 = ShowCalory2
                        End If

                        ' Of the fields normalized in this block, only StShowCalory22,
                        ' StShowTanpaku22, StShowFat22, StShowTansui22 and StShowShio22 are used
                        ' in the row built at the end, where they fill the energy, protein, fat,
                        ' carbohydrate and salt columns.
                        If StShowCalory22.Contains("計算不可") Then
                            StShowCalory22 = ""
                        Else
                            StShowCalory22 = ShowCalory22
                        End If

                        If StShowFat1.Contains("計算不可") Then
                            StShowFat1 = ""

                        Else
                            StShowFat1 = ShowFat1
                        End If

                        If StShowFat2.Contains("計算不可") Then
                            StShowFat2 = ""

                        Else
                            StShowFat2 = ShowFat2
                        End If

                        If StShowFat22.Contains("計算不可") Then
                            StShowFat22 = ""

                        Else
                            StShowFat22 = ShowFat22
                        End If

                        If StShowSeni1.Contains("計算不可") Then
                            StShowSeni1 = ""

                        Else
                            StShowSeni1 = ShowSeni1
                        End If

                        If StShowSeni2.Contains("計算不可") Then
                            StShowSeni2 = ""

                        Else
                            StShowSeni2 = ShowSeni2
                        End If

                        If StShowSeni22.Contains("計算不可") Then
                            StShowSeni22 = ""

                        Else
                            StShowSeni22 = ShowSeni22
                        End If

                        If StShowShio1.Contains("計算不可") Then
                            StShowShio1 = ""

                        Else
                            StShowShio1 = ShowShio1
                        End If
                        If StShowShio2.Contains("計算不可") Then
                            StShowShio2 = ""

                        Else
                            StShowShio2 = ShowShio2
                        End If
                        If StShowShio22.Contains("計算不可") Then
                            StShowShio22 = ""

                        Else
                            StShowShio22 = ShowShio22
                        End If
                        If StShowTanpaku1.Contains("計算不可") Then
                            StShowTanpaku1 = ""

                        Else
                            StShowTanpaku1 = ShowTanpaku1
                        End If
                        If StShowTanpaku2.Contains("計算不可") Then
                            StShowTanpaku2 = ""

                        Else
                            StShowTanpaku2 = ShowTanpaku2
                        End If
                        If StShowTanpaku22.Contains("計算不可") Then
                            StShowTanpaku22 = ""

                        Else
                            StShowTanpaku22 = ShowTanpaku22
                        End If
                        If StShowTansui1.Contains("計算不可") Then
                            StShowTansui1 = ""

                        Else
                            StShowTansui1 = ShowTansui1
                        End If
                        If StShowTansui2.Contains("計算不可") Then
                            StShowTansui2 = ""

                        Else
                            StShowTansui2 = ShowTansui2
                        End If
                        If StShowTansui22.Contains("計算不可") Then
                            StShowTansui22 = ""

                        Else
                            StShowTansui22 = ShowTansui22
                        End If
                        If StShowYobi11.Contains("計算不可") Then
                            StShowYobi11 = ""

                        Else
                            StShowYobi11 = ShowYobi11
                        End If
                        If StShowYobi12.Contains("計算不可") Then
                            StShowYobi12 = ""

                        Else
                            StShowYobi12 = ShowYobi12
                        End If
                        If StShowYobi122.Contains("計算不可") Then
                            StShowYobi122 = ""

                        Else
                            StShowYobi122 = ShowYobi122
                        End If
                        If StShowYobi21.Contains("計算不可") Then
                            StShowYobi21 = ""

                        Else
                            StShowYobi21 = ShowYobi21
                        End If
                        If StShowYobi22.Contains("計算不可") Then
                            StShowYobi22 = ""

                        Else
                            StShowYobi22 = ShowYobi22
                        End If
                        If StShowYobi222.Contains("計算不可") Then
                            StShowYobi222 = ""

                        Else
                            StShowYobi222 = ShowYobi222
                        End If
                        If StShowYobi31.Contains("計算不可") Then
                            StShowYobi31 = ""

                        Else
                            StShowYobi31 = ShowYobi31
                        End If
                        If StShowYobi32.Contains("計算不可") Then
                            StShowYobi32 = ""

                        Else
                            StShowYobi32 = ShowYobi32
                        End If
                        If StShowYobi322.Contains("計算不可") Then
                            StShowYobi322 = ""

                        Else
                            StShowYobi322 = ShowYobi322
                        End If

                        If StShowPkgP.Contains("計算不可") Then
                            StShowPkgP = ""

                        Else
                            StShowPkgP = ShowPkgP
                        End If
                        If StShowPkgP2.Contains("計算不可") Then
                            StShowPkgP2 = ""

                        Else
                            StShowPkgP2 = ShowPkgP2
                        End If
                        If StShowPkgKomiGenka.Contains("計算不可") Then
                            StShowPkgKomiGenka = ""

                        Else
                            StShowPkgKomiGenka = ShowPkgKomiGenka
                        End If
                        If StShowDai2PkgKomiGenka.Contains("計算不可") Then
                            StShowDai2PkgKomiGenka = ""

                        Else
                            StShowDai2PkgKomiGenka = ShowDai2PkgKomiGenka
                        End If
                        If StShowPkgKomiGenkaRitsu.Contains("計算不可") Then
                            StShowPkgKomiGenkaRitsu = ""

                        Else
                            StShowPkgKomiGenkaRitsu = ShowPkgKomiGenkaRitsu
                        End If
                        If StShowPkgKomiDai2GenkaRitsu.Contains("計算不可") Then
                            StShowPkgKomiDai2GenkaRitsu = ""

                        Else
                            StShowPkgKomiDai2GenkaRitsu = ShowPkgKomiDai2GenkaRitsu
                        End If

                        '製品１個、１００ｇ当たりの値を計算する
                        Dim JuryoAdjusted As Decimal = 0
                        ' These Decimal locals take per-100 g values, each computed as the
                        ' per-piece total times 100 / ItemJuryo and rounded to two places.
                        Dim CaloryAdjusted As Decimal = 0
                        Dim FatAdjusted As Decimal = 0
                        Dim SeniAdjusted As Decimal = 0
                        Dim ShioAdjusted As Decimal = 0
                        Dim TanpakuAdjusted As Decimal = 0
                        Dim TansuiAdjusted As Decimal = 0
                        Dim YobiAdjusted As Decimal = 0


                        Dim keta3 As Decimal = 0

                        ' Computed only when the per-piece energy is not blank; Calory2PlusFill 45
                        ' with ItemJuryo 30 gives 45 * 3.333… = 150.00. An ItemJuryo of zero
                        ' cannot give a finite result, so the assignment throws and the export
                        ' stops in the outer Catch.
                        If StShowCalory22 <> "" Then
                            CaloryAdjusted = (Calory2PlusFill * (100 / ItemJuryo))
                            CaloryAdjusted = Math.Round(CaloryAdjusted, 2, MidpointRounding.AwayFromZero)
                            ' keta3 receives the rounded value by converting it to text and
                            ' parsing it back, first as Double and then as Decimal, and st2 holds
                            ' it as text inside this block only; both parses follow the current
                            ' culture's number format.
                            keta3 = Double.Parse(CaloryAdjusted)
                            keta3 = Decimal.Parse(keta3)
                            Dim st2 As String = keta3
                        End If

                        '脂質
                        If StShowFat22 <> "" Then
                            FatAdjusted = (Fat2PlusFill * (100 / ItemJuryo))
                            FatAdjusted = Math.Round(FatAdjusted, 2, MidpointRounding.AwayFromZero)
                            keta3 = Double.Parse(FatAdjusted)
                            keta3 = Decimal.Parse(keta3)
                            Dim st2 As String = keta3
                        End If

                        If StShowSeni22 <> "" Then
                            SeniAdjusted = (Seni2PlusFill * (100 / ItemJuryo))
                            SeniAdjusted = Math.Round(SeniAdjusted, 2, MidpointRounding.AwayFromZero)
                            keta3 = Double.Parse(SeniAdjusted)
                            keta3 = Decimal.Parse(keta3)
                            Dim st2 As String = keta3
                        End If

                        If StShowShio22 <> "" Then
                            ShioAdjusted = (Shio2PlusFill * (100 / ItemJuryo))
                            ' AwayFromZero moves a midpoint away from zero: 0.65 g salt in a 40 g
                            ' piece gives 1.625 per 100 g, stored as 1.63 rather than the 1.62
                            ' that banker's rounding would give.
                            ShioAdjusted = Math.Round(ShioAdjusted, 2, MidpointRounding.AwayFromZero)
                            keta3 = Double.Parse(ShioAdjusted)
                            keta3 = Decimal.Parse(keta3)
                            Dim st2 As String = keta3
                        End If

                        If StShowTanpaku22 <> "" Then
                            TanpakuAdjusted = (Tanpaku2PlusFill * (100 / ItemJuryo))
                            TanpakuAdjusted = Math.Round(TanpakuAdjusted, 2, MidpointRounding.AwayFromZero)
                            keta3 = Double.Parse(TanpakuAdjusted)
                            keta3 = Decimal.Parse(keta3)
                            Dim st2 As String = keta3
                        End If

                        If StShowTansui22 <> "" Then
                            TansuiAdjusted = (Tansui2PlusFill * (100 / ItemJuryo))
                            TansuiAdjusted = Math.Round(TansuiAdjusted, 2, MidpointRounding.AwayFromZero)
                            keta3 = Double.Parse(TansuiAdjusted)
                            keta3 = Decimal.Parse(keta3)
                            Dim st2 As String = keta3
                        End If

                        ' The three Yobi blocks share YobiAdjusted and keta3, so afterwards
                        ' YobiAdjusted holds the result of the last block whose St field is
                        ' non-empty.
                        If StShowYobi122 <> "" Then
                            YobiAdjusted = (Yobi12PlusFill * (100 / ItemJuryo))
                            YobiAdjusted = Math.Round(YobiAdjusted, 2, MidpointRounding.AwayFromZero)
                            keta3 = Double.Parse(YobiAdjusted)
                            keta3 = Decimal.Parse(keta3)
                            Dim st2 As String = keta3
                        End If

                        If StShowYobi222 <> "" Then
                            YobiAdjusted = (Yobi22PlusFill * (100 / ItemJuryo))
                            YobiAdjusted = Math.Round(YobiAdjusted, 2, MidpointRounding.AwayFromZero)
                            keta3 = Double.Parse(YobiAdjusted)
                            keta3 = Decimal.Parse(keta3)
                            Dim st2 As String = keta3
                        End If


                        If StShowYobi322 <> "" Then
                            YobiAdjusted = (Yobi32PlusFill * (100 / ItemJuryo))
                            YobiAdjusted = Math.Round(YobiAdjusted, 2, MidpointRounding.AwayFromZero)
                            keta3 = Double.Parse(YobiAdjusted)
                            keta3 = Decimal.Parse(keta3)
                            Dim st2 As String = keta3
                        End If

                        '製品一個当たりの重量を計算する
                        Dim ItemSingleJuryo As Decimal = 0
                        ' The single-piece weight ItemJuryo + PkgJ is computed only when field 20
                        ' is set, Public_J_nashi is not "yes" and Public_PkgDel is below 1; for
                        ' example 40.125 plus 2 gives 42.125, rounded away from zero to 42.13. Or
                        ' evaluates every operand, so rl(20) is read even when the flags alone
                        ' would skip the block.
                        If Not (rl(20) = "" Or Public_J_nashi = "yes" Or Public_PkgDel >= 1) Then
                            ItemSingleJuryo = ItemJuryo + PkgJ
                            ItemSingleJuryo = Math.Round(ItemSingleJuryo, 2, MidpointRounding.AwayFromZero)
                            keta3 = Double.Parse(ItemSingleJuryo)
                            keta3 = Decimal.Parse(keta3)
                            Dim st2 As String = keta3
                        End If

                        ' Columns follow the header: serial i1, fields 0, 1 and 13 of the product
                        ' line for ID, name and category, then energy, protein, fat, carbohydrate
                        ' and salt from the StShow…22 fields, where a blanked value leaves an
                        ' empty cell.
                        Dim CsvRow As String = i1 & "," & (rl(0)) & "," &
                            (rl(1)) & "," & (rl(13)) & "," &
                            (StShowCalory22) & "," & (StShowTanpaku22) & "," & (StShowFat22) & "," & (StShowTansui22) & "," & (StShowShio22) & "," & vbCrLf

                        ' Each row already ends in vbCrLf, so appending is enough to keep one
                        ' product per line.
                        CsvText = CsvText & CsvRow
                    Next

                    ' GetEncoding("sjis") selects Shift_JIS, so the file is written in that
                    ' Japanese code page rather than UTF-8.
                    Dim csvCode = System.Text.Encoding.GetEncoding("sjis")
                    ' The second argument False replaces any existing file at the chosen path,
                    ' which the dialog's OverwritePrompt has already had the user confirm.
                    Using sw As New StreamWriter(sfd.FileName, False, csvCode)
                        sw.Write(CsvText)
                    End Using

                    'ToolStripProgressBar1を非表示にする
                    Me.ToolStripProgressBar1.Visible = False
                    'ToolStripStatusLabel1の文字列を設定する
                    Me.ToolStripStatusLabel1.Text = "処理が完了しました。"

                    MsgBox("栄養表示(" & SeihinName & "1個)用データをcsvファイルに書き出しました。", MsgBoxStyle.Information, "お知らせ")
                End If
            End If
        Catch ex As Exception
            ' Any failure in reading, splitting, ItemKeisan or the write lands here; the progress
            ' bar is hidden and the status label cleared so the strip does not show a
            ' half-finished run.
            MsgBox(ex.Message)
            Me.ToolStripProgressBar1.Visible = False
            Me.ToolStripStatusLabel1.Text = ""

        Finally
            ' This Finally runs on every path, including Exit Sub for an empty file and a failure
            ' halfway through reading, so file number 1 is released for the next FileOpen.
            FileClose(1)
        End Try
    End Sub
End Class
