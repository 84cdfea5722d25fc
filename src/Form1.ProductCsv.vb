' Exports every product record to a Shift_JIS CSV file the user picks, one row per product with
' weights, cost, price, cost ratio, package and nutrition figures. The handler reads the product
' data file line by line into ComboBox1 or ComboBox6, depending on whether the third comma field
' is empty. It merges both lists into ComboBox7, then strips the grouping prefix into ComboBox5,
' and that list drives the export loop. For each record it calls ItemKeisan with the raw line,
' then reads class-level StShow/Show values, nutrient totals and weights, blanking any marked
' 計算不可. The CSV text is built in memory and written only after the last record, so an exception in
' any record leaves no file behind.
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.FileIO
Imports System.Runtime.InteropServices
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the product export menu item; SeihinName supplies the product label used in the
    ''' messages, the default file name and the name column of the header.
    ''' </summary>
    Private Sub 製品SToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 製品SToolStripMenuItem.Click
        Dim SaveFileDialog1 As SaveFileDialog

        ' The missing-file and empty-file checks both run before any list is cleared, so leaving
        ' through either one keeps the combo boxes as they were.
        Try
            ' File2 is the class-level path of the product data file; nothing is asked of the user
            ' until it exists.
            If My.Computer.FileSystem.FileExists(File2) = False Then
                MsgBox(SeihinName & "がまだ登録されていません。")
                Exit Sub
            Else
                'SaveFileDialogクラスのインスタンスを作成
                SaveFileDialog1 = New SaveFileDialog()

                '初期表示するファイル名とディレクトリの設定
                SaveFileDialog1.FileName = SeihinName & "一覧.csv"
                SaveFileDialog1.InitialDirectory = ""
                '[ファイルの種類]に表示される選択肢を指定する
                SaveFileDialog1.Filter =
                    "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*"
                ' FilterIndex is 1-based, so 1 preselects the CSV entry of the filter string
                ' above.
                SaveFileDialog1.FilterIndex = 1
                'タイトルを設定する
                SaveFileDialog1.Title = "保存先のファイルを選択してください"
                'ダイアログボックスを閉じる前に現在のディレクトリを復元するようにする
                SaveFileDialog1.RestoreDirectory = True
                'すでに存在するファイルを上書きするときに警告を表示する
                SaveFileDialog1.OverwritePrompt = True
                '存在しないパスが指定されたとき警告を表示する
                SaveFileDialog1.CheckPathExists = True

                'ダイアログを表示する
                If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                    ' The legacy file number 10 stays open across the whole read loop and is
                    ' released by the Finally block on every way out of the Try, including the
                    ' empty-file exit and the Catch path.
                    FileOpen(10, File2, OpenMode.Input)

                    ' EOF right after opening means the file has no lines at all; the progress bar
                    ' and status label are reset here even though they have not been shown yet in
                    ' this call.
                    If EOF(10) = True Then
                        MsgBox(SeihinName & "がひとつも登録されてません", MsgBoxStyle.Information, "お知らせ")
                        ToolStripProgressBar1.Visible = False
                        ToolStripStatusLabel1.Text = ""
                        Exit Sub
                    End If


                    ' These form lists serve as the working buffers of the export, so running it
                    ' rebuilds their contents as a side effect.
                    ComboBox1.Items.Clear()
                    ComboBox6.Items.Clear()

                    'ファイルの終わりまでループ処理
                    While EOF(10) = False
                        ' LineInput returns one line without its line terminator; StrBuff is
                        ' class-level and still holds the last line once the loop ends.
                        StrBuff = LineInput(10)

                        Dim DataPole() As String
                        DataPole = Split(StrBuff, ",")

                        ' A line needs at least three comma fields here; a shorter line, including
                        ' an empty one, raises an index exception that the Catch reports before
                        ' anything has been written.
                        If DataPole(2) <> "" Then
                            ' Each item is the third field, the marker "<<<", then the full raw
                            ' line, so the key can be split off again later.
                            ComboBox1.Items.Add(DataPole(2) & "<<<" & StrBuff)
                        Else
                            ' The third field is empty on this branch, so the stored item starts
                            ' directly with "<<<".
                            ComboBox6.Items.Add(DataPole(2) & "<<<" & StrBuff)
                        End If
                    End While

                    ComboBox7.Items.Clear()
                    Dim seihin1 As String = ""

                    ' ComboBox1 items are added to ComboBox7 before ComboBox6 items, so records
                    ' with a non-empty third field come first in the export.
                    For Each seihin1 In ComboBox1.Items
                        ComboBox7.Items.Add(seihin1)
                    Next
                    For Each seihin1 In ComboBox6.Items
                        ComboBox7.Items.Add(seihin1)
                    Next

                    ComboBox5.Items.Clear()

                    For Each ComboBox5Kensaku As String In ComboBox7.Items
                        Dim DataPole() As String
                        DataPole = Split(ComboBox5Kensaku, "<<<")
                        ' Index 1 of the split is the text after the first "<<<", which is the raw
                        ' line; if the line itself contained "<<<", only the part before it would
                        ' be kept.
                        ComboBox5.Items.Add(DataPole(1))
                    Next

                    ' ComboCounter and itemLen both end up as the number of ComboBox5 items; only
                    ' itemLen is used, as the progress bar maximum.
                    Dim ComboCounter As Integer = 0
                    Dim RecordCounter As Integer = 0
                    Dim RecordLenBuff As Integer = 0
                    Dim itemLen As Integer = 0
                    For Each ComboBox5Kensaku As String In ComboBox5.Items
                        ComboCounter = ComboCounter + 1
                        itemLen = itemLen + 1

                    Next

                    ' At least one line was read to get here, so itemLen is at least 1 and Maximum
                    ' never falls below Minimum. With 5 records the bar starts at 1, and five
                    ' PerformStep calls reach 5 with the last step held at Maximum.
                    ToolStripProgressBar1.Visible = True
                    ToolStripProgressBar1.Minimum = 1
                    ToolStripProgressBar1.Maximum = itemLen
                    ToolStripProgressBar1.Value = 1
                    ToolStripProgressBar1.Step = 1

                    ToolStripStatusLabel1.Visible = True
                    ToolStripStatusLabel1.Text = "処理しています..."

                    ' This is the only call in the handler that yields to the message queue,
                    ' letting the newly shown bar and status text paint before the loop.
                    Application.DoEvents()

                    Dim KeijouHouhou1 As String = ""
                    Dim KeijouHouhou2 As String = ""
                    ' Config1 decides which tax basis labels the first column of each cost, price,
                    ' ratio and package pair. An empty setting counts as 税抜き; any value other than
                    ' the two handled leaves both prefixes empty in the header.
                    If Config1 = "税抜き" Or Config1 = "" Then
                        KeijouHouhou1 = "税抜き"
                        KeijouHouhou2 = "税込み"

                    ElseIf Config1 = "税込み" Then
                        KeijouHouhou1 = "税込み"
                        KeijouHouhou2 = "税抜き"
                    End If
                    ' The header has 38 columns and, like every data row, ends with a trailing
                    ' comma before CRLF; the per-record line appended below keeps exactly this
                    ' column order.
                    Dim CSVData As String = "通し番号,製品ID," & SeihinName & "名,分類,仕上り重量比(%),分割重量,製品重量(1個)(g),製品重量(包材等込み)(1個)(g)," & KeijouHouhou1 & "製品原価(1個)(円)," & KeijouHouhou2 & "製品原価(1個)(円)," & KeijouHouhou1 & "製品売価(1個)(円)," & KeijouHouhou2 & "製品売価(1個)(円)," & KeijouHouhou1 & "製品原価率(1個)(%)," & KeijouHouhou2 & "製品原価率(1個)(%)," & KeijouHouhou1 & "包材等価格(1個)(円)," & KeijouHouhou2 & "包材等価格(1個)(円)," & KeijouHouhou1 & "製品原価(包材等込み)(1個)(円)," & KeijouHouhou2 & "製品原価(包材等込み)(1個)(円)," & KeijouHouhou1 & "製品原価率(包材等込み)(1個)(%)," & KeijouHouhou2 & "製品原価率(包材等込み)(1個)(%),製品熱量(1個)(kcal),製品熱量(100g)(kcal),製品脂質(1個)(g),製品脂質(100g)(g),製品食物繊維総量(1個)(g),製品食物繊維総量(100g)(g),製品食塩相当量(1個)(g),製品食塩相当量(100g)(g),製品蛋白質(1個)(g),製品蛋白質(100g)(g),製品炭水化物(1個)(g),製品炭水化物(100g)(g),製品予備項目1(1個)(g),製品予備項目1(100g)(g),製品予備項目2(1個)(g),製品予備項目2(100g)(g),製品予備項目3(1個)(g),製品予備項目3(100g)(g)," & vbCrLf


                    ' Each item in ComboBox5 is a raw record line from the product file, in
                    ' ComboBox7 order.
                    For Each ComboBox5Kensaku As String In ComboBox5.Items


                        ' The bar is stepped before the record is processed, and RecordCounter
                        ' supplies the 通し番号 column starting at 1.
                        ToolStripProgressBar1.PerformStep()
                        RecordCounter = RecordCounter + 1

                        RecordLenBuff = RecordLenBuff + 1
                        'セパレータでレコードを分ける
                        Dim datapole() As String
                        ' Fields are taken by fixed position. Indices 0, 1, 13, 16 and 6 go
                        ' straight into the ID, name, category, finished-weight-ratio and
                        ' division-weight columns. Index 20 is the highest read, so a record with
                        ' fewer than 21 fields raises an exception and no file is written.
                        datapole = Split(ComboBox5Kensaku, ",")
                        Dim resize1 As Double = 0
                        Dim resize2 As Double = 0
                        Dim resize3 As Double = 0

                        If datapole(7) <> "" And datapole(8) <> "" And datapole(9) <> "" Then
                            If CDbl(datapole(7)) > 400 Or CDbl(datapole(8)) > 400 Then

                                resize1 = 400 / CDbl(datapole(7))
                                resize2 = 400 / CDbl(datapole(8))

                                If resize1 < resize2 Then
                                    resize3 = resize1
                                Else
                                    resize3 = resize2
                                End If

                                Dim resizeW As Integer = Int(CDbl(datapole(7)) * resize3)
                                Dim resizeH As Integer = Int(CDbl(datapole(8)) * resize3)

                            Else
                                Dim resizeW As Integer = CInt(datapole(7))
                                Dim resizeH As Integer = CInt(datapole(8))
                            End If
                        End If

                        ' None of the class-level values read below are assigned elsewhere in this
                        ' handler (Show*, *PlusFill, ItemJuryo, PkgJ, HaigoAll, Public_J_nashi,
                        ' Public_PkgDel, StShowItemJuryo). Each row therefore reflects the state
                        ' in place right after this call with the full record line.
                        Call ItemKeisan(ComboBox5Kensaku)
                        Dim en11 As String = ""
                        ' The field at index 11 fills the first 売価 column. When it has text it is
                        ' copied unchanged on either HaigoAll branch, but CDbl(HaigoAll) is still
                        ' evaluated, so a non-numeric HaigoAll raises an exception that the Catch
                        ' reports.
                        If datapole(11) = "" Then
                            en11 = ""
                        ElseIf CDbl(HaigoAll) <> 0 Then
                            en11 = datapole(11)
                        Else
                            en11 = datapole(11)
                        End If
                        ' Same rule for the field at index 17, which fills the second 売価 column.
                        Dim en17 As String = ""
                        If datapole(17) = "" Then
                            en17 = ""
                        ElseIf CDbl(HaigoAll) <> 0 Then
                            en17 = datapole(17)
                        Else
                            en17 = datapole(17)
                        End If
                        ' Each St value is tested for the 計算不可 marker. If it is present, the St
                        ' field is blanked so the CSV cell stays empty; otherwise the St field is
                        ' overwritten with the matching Show value, which is what gets written.
                        If StShowGenka1.Contains("計算不可") Then
                            StShowGenka1 = ""
                        Else
                            StShowGenka1 = ShowGenka1
                        End If

                        If StShowGenka2.Contains("計算不可") Then
                            StShowGenka2 = ""
                        Else
                            StShowGenka2 = ShowGenka2
                        End If

                        If StShowDai2Genka1.Contains("計算不可") Then
                            StShowDai2Genka1 = ""
                        Else
                            StShowDai2Genka1 = ShowDai2Genka1
                        End If

                        If StShowDai2Genka2.Contains("計算不可") Then
                            StShowDai2Genka2 = ""
                        Else
                            StShowDai2Genka2 = ShowDai2Genka2
                        End If

                        ' The two 22 values fill the 製品原価 columns, first and second tax basis in
                        ' header order.
                        If StShowGenka22.Contains("計算不可") Then
                            StShowGenka22 = ""
                        Else
                            StShowGenka22 = ShowGenka22
                        End If

                        If StShowDai2Genka22.Contains("計算不可") Then
                            StShowDai2Genka22 = ""
                        Else
                            StShowDai2Genka22 = ShowDai2Genka22
                        End If

                        ' These two results fill the 製品原価率 columns.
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


                        ' The per-piece kcal column uses StShowCalory22; its blank or non-blank
                        ' state after this check also decides whether the per-100 g value is
                        ' computed further down.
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

                        ' Package price pair for the 包材等価格 columns.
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
                        ' The package-inclusive cost and cost-ratio pairs below fill the last four
                        ' cost columns before the nutrition block.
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

                        ' Every per-100 g string defaults to empty and only gets a value when its
                        ' per-piece St value survived the 計算不可 check.
                        Dim Calory100 As String = ""
                        Dim Fat100 As String = ""
                        Dim Seni100 As String = ""
                        Dim Shio100 As String = ""
                        Dim Tanpaku100 As String = ""
                        Dim Tansui100 As String = ""
                        Dim Yobi12100 As String = ""
                        Dim Yobi22100 As String = ""
                        Dim Yobi32100 As String = ""
                        Dim HyoujiCalory2PlusFill As Decimal = 0
                        Dim HyoujiFat2PlusFill As Decimal = 0
                        Dim HyoujiSeni2PlusFill As Decimal = 0
                        Dim HyoujiShio2PlusFill As Decimal = 0
                        Dim HyoujiTanpaku2PlusFill As Decimal = 0
                        Dim HyoujiTansui2PlusFill As Decimal = 0

                        Dim HyoujiYobi12PlusFill As Decimal = 0

                        Dim HyoujiYobi22PlusFill As Decimal = 0

                        Dim HyoujiYobi32PlusFill As Decimal = 0


                        ' Per-100 g value is the per-piece total scaled by 100 divided by
                        ' ItemJuryo, rounded to 2 places with midpoints away from zero. For
                        ' example, 250 kcal for an 80 g piece gives 250 × 1.25 = 312.5.
                        If StShowCalory22 = "" Then
                            Calory100 = ""
                        Else
                            ' If ItemJuryo is zero, the division gives either an exception or a
                            ' value Decimal cannot hold, so the Catch reports it and the export
                            ' stops without a file.
                            HyoujiCalory2PlusFill = Calory2PlusFill * (100 / ItemJuryo)
                            HyoujiCalory2PlusFill = Math.Round(HyoujiCalory2PlusFill, 2, MidpointRounding.AwayFromZero)
                            ' The rounded Decimal is turned into text for Double.Parse, and the
                            ' Double is converted back for Decimal.Parse through implicit
                            ' conversions. The value stays the rounded one, and Calory100 receives
                            ' its text in the current culture's number format.
                            HyoujiCalory2PlusFill = Double.Parse(HyoujiCalory2PlusFill)
                            HyoujiCalory2PlusFill = Decimal.Parse(HyoujiCalory2PlusFill)
                            Calory100 = HyoujiCalory2PlusFill
                        End If

                        ' Fat, fibre, salt, protein, carbohydrate and the three spare items repeat
                        ' the same scaling against ItemJuryo, each gated by its own 22 St value.
                        If StShowFat22 = "" Then
                            Fat100 = ""
                        Else
                            HyoujiFat2PlusFill = Fat2PlusFill * (100 / ItemJuryo)
                            HyoujiFat2PlusFill = Math.Round(HyoujiFat2PlusFill, 2, MidpointRounding.AwayFromZero)
                            HyoujiFat2PlusFill = Double.Parse(HyoujiFat2PlusFill)
                            HyoujiFat2PlusFill = Decimal.Parse(HyoujiFat2PlusFill)
                            Fat100 = HyoujiFat2PlusFill
                        End If

                        If StShowSeni22 = "" Then
                            Seni100 = ""
                        Else
                            HyoujiSeni2PlusFill = Seni2PlusFill * (100 / ItemJuryo)
                            HyoujiSeni2PlusFill = Math.Round(HyoujiSeni2PlusFill, 2, MidpointRounding.AwayFromZero)
                            HyoujiSeni2PlusFill = Double.Parse(HyoujiSeni2PlusFill)
                            HyoujiSeni2PlusFill = Decimal.Parse(HyoujiSeni2PlusFill)
                            Seni100 = HyoujiSeni2PlusFill
                        End If

                        If StShowShio22 = "" Then
                            Shio100 = ""
                        Else
                            HyoujiShio2PlusFill = Shio2PlusFill * (100 / ItemJuryo)
                            HyoujiShio2PlusFill = Math.Round(HyoujiShio2PlusFill, 2, MidpointRounding.AwayFromZero)
                            HyoujiShio2PlusFill = Double.Parse(HyoujiShio2PlusFill)
                            HyoujiShio2PlusFill = Decimal.Parse(HyoujiShio2PlusFill)
                            Shio100 = HyoujiShio2PlusFill
                        End If

                        If StShowTanpaku22 = "" Then
                            Tanpaku100 = ""
                        Else
                            HyoujiTanpaku2PlusFill = Tanpaku2PlusFill * (100 / ItemJuryo)
                            HyoujiTanpaku2PlusFill = Math.Round(HyoujiTanpaku2PlusFill, 2, MidpointRounding.AwayFromZero)
                            HyoujiTanpaku2PlusFill = Double.Parse(HyoujiTanpaku2PlusFill)
                            HyoujiTanpaku2PlusFill = Decimal.Parse(HyoujiTanpaku2PlusFill)
                            Tanpaku100 = HyoujiTanpaku2PlusFill
                        End If

                        If StShowTansui22 = "" Then
                            Tansui100 = ""
                        Else
                            HyoujiTansui2PlusFill = Tansui2PlusFill * (100 / ItemJuryo)
                            HyoujiTansui2PlusFill = Math.Round(HyoujiTansui2PlusFill, 2, MidpointRounding.AwayFromZero)
                            HyoujiTansui2PlusFill = Double.Parse(HyoujiTansui2PlusFill)
                            HyoujiTansui2PlusFill = Decimal.Parse(HyoujiTansui2PlusFill)
                            Tansui100 = HyoujiTansui2PlusFill
                        End If

                        If StShowYobi122 = "" Then
                            Yobi12100 = ""
                        Else
                            HyoujiYobi12PlusFill = Yobi12PlusFill * (100 / ItemJuryo)
                            HyoujiYobi12PlusFill = Math.Round(HyoujiYobi12PlusFill, 2, MidpointRounding.AwayFromZero)
                            HyoujiYobi12PlusFill = Double.Parse(HyoujiYobi12PlusFill)
                            HyoujiYobi12PlusFill = Decimal.Parse(HyoujiYobi12PlusFill)
                            Yobi12100 = HyoujiYobi12PlusFill
                        End If

                        If StShowYobi222 = "" Then
                            Yobi22100 = ""
                        Else
                            HyoujiYobi22PlusFill = Yobi22PlusFill * (100 / ItemJuryo)
                            HyoujiYobi22PlusFill = Math.Round(HyoujiYobi22PlusFill, 2, MidpointRounding.AwayFromZero)
                            HyoujiYobi22PlusFill = Double.Parse(HyoujiYobi22PlusFill)
                            HyoujiYobi22PlusFill = Decimal.Parse(HyoujiYobi22PlusFill)
                            Yobi22100 = HyoujiYobi22PlusFill
                        End If

                        If StShowYobi322 = "" Then
                            Yobi32100 = ""
                        Else
                            HyoujiYobi32PlusFill = Yobi32PlusFill * (100 / ItemJuryo)
                            HyoujiYobi32PlusFill = Math.Round(HyoujiYobi32PlusFill, 2, MidpointRounding.AwayFromZero)
                            HyoujiYobi32PlusFill = Double.Parse(HyoujiYobi32PlusFill)
                            HyoujiYobi32PlusFill = Decimal.Parse(HyoujiYobi32PlusFill)
                            Yobi32100 = HyoujiYobi32PlusFill
                        End If
                        Dim StPkgJ As Decimal = 0
                        Dim StPublicPkgJ As String = ""

                        ' The package-inclusive weight column is blank when field 20 is empty,
                        ' when Public_J_nashi is "yes", or when Public_PkgDel is 1 or more; VB's
                        ' Or evaluates all three tests every time.
                        If datapole(20) = "" Or Public_J_nashi = "yes" Or Public_PkgDel >= 1 Then
                            StPublicPkgJ = ""
                        Else
                            ' Otherwise piece weight plus package weight, rounded to 2 places; for
                            ' example 120 + 3.456 gives 123.46.
                            StPkgJ = ItemJuryo + PkgJ
                            StPkgJ = Math.Round(StPkgJ, 2, MidpointRounding.AwayFromZero)
                            StPkgJ = Double.Parse(StPkgJ)
                            StPkgJ = Decimal.Parse(StPkgJ)
                            StPublicPkgJ = StPkgJ
                        End If

                        'レコードのデータを追加する
                        CSVData = CSVData & CStr(RecordCounter) & "," & datapole(0) & "," & datapole(1) & "," & datapole(13) & "," & datapole(16) & "," & datapole(6) & "," & StShowItemJuryo & "," & StPublicPkgJ & "," &
                            StShowGenka22 & "," & StShowDai2Genka22 & "," &
                            en11 & "," &
                            en17 & "," &
                            StShowGenkaRitsu & "," & StShowDai2GenkaRitsu & "," &
                            StShowPkgP & "," & StShowPkgP2 & "," &
                            StShowPkgKomiGenka & "," & StShowDai2PkgKomiGenka & "," &
                            StShowPkgKomiGenkaRitsu & "," & StShowPkgKomiDai2GenkaRitsu & "," &
                        StShowCalory22 & "," & Calory100 & "," &
                        StShowFat22 & "," & Fat100 & "," &
                        StShowSeni22 & "," & Seni100 & "," &
                        StShowShio22 & "," & Shio100 & "," &
                        StShowTanpaku22 & "," & Tanpaku100 & "," &
                        StShowTansui22 & "," & Tansui100 & "," &
                        StShowYobi122 & "," & Yobi12100 & "," &
                        StShowYobi222 & "," & Yobi22100 & "," &
                        StShowYobi322 & "," & Yobi32100 & "," & vbCrLf

                    Next
                    'Stringを書き込む
                    'ファイルが既に存在している場合は、上書きする
                    '文字コードを指定する
                    Dim enc As System.Text.Encoding =
                        System.Text.Encoding.GetEncoding("sjis")
                    'ファイルを書き込む
                    Using sr As New System.IO.StreamWriter(
                        SaveFileDialog1.FileName, False, enc)

                        'ダブルクォーテーションもカンマも囲わない
                        sr.Write(CSVData)
                        sr.Close()
                    End Using

                    ' This point is reached only after the whole text has been written, so the
                    ' success message always means a complete file.
                    ToolStripProgressBar1.Visible = False
                    ToolStripStatusLabel1.Text = "処理が完了しました。"
                    MsgBox(SeihinName & "一覧のデータをcsvファイルに書き出しました。", MsgBoxStyle.Information, "お知らせ")
                End If
            End If


        Catch ex As Exception
            ' Any exception from reading, parsing, calculation or writing lands here; the message
            ' is shown, the progress display is reset, and since writing comes last, no partial
            ' CSV exists.
            MsgBox(ex.Message)
            ToolStripProgressBar1.Visible = False
            ToolStripStatusLabel1.Text = ""


        Finally
            '必ず実行したい処理を記述
            FileClose(10)
        End Try
    End Sub
End Class
