' Exports a per-100 g nutrition CSV for every record in the file at File2, after the user picks
' where to save it. The click handler reads each line and uses ComboBox1 and ComboBox6 to put
' records with a nonempty third field ahead of the others. It merges the two lists in ComboBox7,
' then strips the sort key so that ComboBox5 holds the raw lines to process. For each record it
' calls ItemKeisan with the line, then reads shared form values (St* and Show* texts, *PlusFill
' amounts, ItemJuryo) to scale energy, protein, fat, carbohydrate and salt to 100 g. All rows
' build up in one string that is written as Shift_JIS, and legacy file number 1 is closed
' whichever way the handler leaves its Try block.
Option Explicit On
Imports System.Text
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only on an explicit dispose (disposing True); the
        ' Nothing check covers a form whose designer created no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' MyBase.Dispose runs in both cases, so the base form releases its own resources after the
        ' components.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Runs the whole export in the click handler itself, with no yielding between records. Any
    ''' exception raised inside, such as from a malformed line, ends up in the outer Catch as a
    ''' message box.
    ''' </summary>
    Private Sub 栄養表示製品100gToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 栄養表示製品100gToolStripMenuItem.Click
        Try
            ' The suggested file name embeds SeihinName. RestoreDirectory puts the working
            ' directory back after the dialog, and OverwritePrompt asks before an existing file is
            ' replaced.
            Dim sfd As New SaveFileDialog() With {
            .FileName = "栄養表示(" & SeihinName & "100g)用データ.csv",
            .InitialDirectory = "",
            .Filter = "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*",
            .FilterIndex = 1,
            .Title = "保存先のファイルを選択してください",
            .RestoreDirectory = True,
            .OverwritePrompt = True,
            .CheckPathExists = True
        }
            Dim n As Integer
            Dim SetNum As Integer
            ' Cancelling the dialog skips all processing and writes nothing; only the outer
            ' Finally still runs.
            If sfd.ShowDialog() = DialogResult.OK Then
                ' When File2 does not exist, the handler ends after the dialog with no message and
                ' no output file.
                If System.IO.File.Exists(File2) = True Then
                    ' File number 1 is a legacy VB file handle; the outer Finally closes it
                    ' however the Try is left.
                    FileOpen(1, File2, OpenMode.Input)
                    ' An empty source file ends the export with a notice. Exit Sub still passes
                    ' through the outer Finally, so the handle gets closed.
                    If EOF(1) = True Then
                        Try
                            MsgBox(SeihinName & "がひとつも登録されてません", MsgBoxStyle.Information, "お知らせ")
                            Exit Sub
                        Catch ex As Exception
                            MsgBox(ex.Message)
                            Exit Sub
                        Finally
                            ' Hides the progress bar and clears the status text on this early exit
                            ' as well.
                            ToolStripProgressBar1.Visible = False
                            ToolStripStatusLabel1.Text = ""
                        End Try

                    End If
                    ' ComboBox1 and ComboBox6 serve as working lists; clearing them first keeps
                    ' entries from an earlier run out of this export.
                    ComboBox1.Items.Clear()
                    ComboBox6.Items.Clear()
                    Do Until EOF(1)
                        ' StrBuff is not declared in this method, so the last line read stays in
                        ' that shared variable after the handler returns.
                        StrBuff = LineInput(1)
                        ' Lines are split on every comma with no quote handling, so a field
                        ' containing a comma shifts all later indexes; buff(2) needs at least
                        ' three fields or it throws.
                        Dim buff() As String = Split(StrBuff, ",")

                        ' Records are divided on the third field: nonempty goes to ComboBox1,
                        ' empty to ComboBox6. Each entry is keyed as third field, "<<<", then the
                        ' whole line, so "A01,Cake,Sweets" becomes "Sweets<<<A01,Cake,Sweets" and
                        ' an empty-field record starts with "<<<".
                        If buff(2) <> "" Then
                            ComboBox1.Items.Add(buff(2) & "<<<" & StrBuff)
                        Else
                            ComboBox6.Items.Add(buff(2) & "<<<" & StrBuff)
                        End If
                    Loop
                    ' ComboBox7 merges both lists with ComboBox1 first, so records with a nonempty
                    ' third field precede those without one, each group keeping the order its list
                    ' holds.
                    ComboBox7.Items.Clear()
                    Dim StrBuf As String = ""

                    For Each StrBuf In ComboBox1.Items
                        ComboBox7.Items.Add(StrBuf)
                    Next
                    For Each StrBuf In ComboBox6.Items
                        ComboBox7.Items.Add(StrBuf)

                    Next

                    ComboBox5.Items.Clear()
                    ' Index 1 of the split recovers the original line without its key. If a line
                    ' itself contains "<<<", only the text before that occurrence survives.
                    For Each KomaStr As String In ComboBox7.Items
                        Dim KeyedParts() As String
                        KeyedParts = Split(KomaStr, "<<<")
                        ComboBox5.Items.Add(KeyedParts(1))
                    Next
                    ' n ends up as the number of records and sets the progress bar's range.
                    n = 0
                    For Each KGT As String In ComboBox5.Items
                        n = n + 1
                    Next
                    ToolStripProgressBar1.Minimum = 0

                    ToolStripProgressBar1.Maximum = n
                    ToolStripProgressBar1.Visible = True
                    ToolStripProgressBar1.Value = 0
                    Dim CsvText As String
                    ' The header has nine columns and ends with a comma, as every data row does,
                    ' so each line carries an empty trailing field. Rows fill them in this order:
                    ' SetNum, ItemField(0), ItemField(1), ItemField(13), KalorieKilo, TanpakuKilo,
                    ' FatKilo (fat), TansuiKilo, SeniKilo (salt). Changing the header without
                    ' changing the row concatenation shifts every value into the wrong column.
                    CsvText = "通し番号,製品ID,製品名,分類,エネルギー(kcal)(製品100g),たんぱく質(g)(製品100g),脂質(g)(製品100g),炭水化物(g)(製品100g),食塩相当量(g)(製品100g)," & vbCrLf
                    SetNum = 0
                    ' Each pass builds one CSV row. SetNum numbers rows from 1 in ComboBox5 order,
                    ' independent of any ID in the data.
                    For Each KGT As String In ComboBox5.Items
                        Dim ItemID As String
                        Dim ItemName As String
                        Dim ItemField() As String
                        Dim differenceShokuen As Double = 0
                        Dim differenceFooSnap As Double = 0
                        Dim HirituChosei As Double = 0
                        Dim FianlHirituCheck As Double = 0
                        Dim KashoKomono As String = ""
                        ' PerformStep advances the bar by its Step property once per record,
                        ' before the record is processed.
                        ToolStripProgressBar1.PerformStep()
                        SetNum = SetNum + 1
                        ' Field indexes used below: 0, 1 and 13 go to the CSV; 7, 8 and 9 gate the
                        ' sizing block; 11 and 17 feed local strings; 20 gates the package-weight
                        ' block.
                        ItemField = Split(KGT, ",")

                        Dim TanpakuDecimal As Double = 0
                        Dim SeniDecimal As String = ""
                        Dim ShioDecimal As Double = 0
                        Dim KalorieDecimal As String = ""
                        Dim SibouDecimal As Double = 0
                        Dim TansuiDecimal As Double = 0
                        Dim YobiDecimal As Double = 0
                        Dim SansenkakuAfterDecimal As Double = 0

                        ' Runs only when fields 7, 8 and 9 are all nonempty. The ">" comparison
                        ' converts the text to numbers implicitly, so a non-numeric value throws
                        ' and aborts the export.
                        If ItemField(7) <> "" And ItemField(8) <> "" And ItemField(9) <> "" Then
                            ' When field 7 or field 8 exceeds 400, both are scaled by the smaller
                            ' of 400/field7 and 400/field8, so the larger side becomes 400 and the
                            ' proportions hold. Example: 800 and 600 give 0.5 and 0.667; 0.5 is
                            ' chosen, yielding 400 and 300.
                            If ItemField(7) > 400 Or ItemField(8) > 400 Then
                                Dim resize1 As Double
                                Dim resize2 As Double
                                resize1 = 400 / ItemField(7)
                                resize2 = 400 / ItemField(8)
                                If resize1 < resize2 Then

                                    HirituChosei = resize1
                                Else
                                    HirituChosei = resize2
                                End If
                                Dim resizeW As Integer
                                ' Int rounds down, so a scaled 333.9 becomes 333.
                                resizeW = Int(ItemField(7) * HirituChosei)
                                Dim resizeH As Integer
                                resizeH = Int(ItemField(8) * HirituChosei)
                            Else
                                Dim resizeW As Integer
                                ' Without scaling, the text is converted to Integer directly,
                                ' which rounds halves to even (12.5 becomes 12).
                                resizeW = ItemField(7)
                                Dim resizeH As Integer
                                resizeH = ItemField(8)
                            End If
                        End If

                        ' ItemKeisan receives the full record line and is called before this
                        ' record's shared St*, Show*, *PlusFill and ItemJuryo values are read
                        ' below.
                        ItemKeisan(KGT)


                        If ItemField(11) <> "" Then

                            If Convert.ToDouble(HaigoAll) <> 0 Then
                                KalorieDecimal = ItemField(11)
                            Else
                                KalorieDecimal = ItemField(11)
                            End If
                        End If
                        ' SeniDecimal likewise takes field 17 whenever it is nonempty, after the
                        ' same HaigoAll parse.
                        If ItemField(17) <> "" Then
                            If Convert.ToDouble(HaigoAll) <> 0 Then
                                SeniDecimal = ItemField(17)
                            Else
                                SeniDecimal = ItemField(17)
                            End If

                        End If


                        ' Each St* text containing 計算不可 is blanked; otherwise it is replaced by
                        ' its Show* counterpart. A blank St*22 text later leaves that nutrient's
                        ' CSV cell empty, so this marker is what turns an uncomputable value into
                        ' an empty cell.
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

                        ' Of all these St* texts, only the *22 ones for calories, fat, fibre,
                        ' salt, protein, carbohydrate and the Yobi values are read again in this
                        ' handler.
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
                        ' The output strings start empty, so an uncomputable nutrient leaves
                        ' nothing between its commas rather than a zero.
                        Dim KalorieKilo As String = ""
                        Dim FatKilo As String = ""
                        Dim SeniKilo As String = ""
                        Dim TanpakuKilo As String = ""
                        Dim TansuiKilo As String = ""
                        Dim Yobi12Kilo As String = ""
                        Dim Yobi22Kilo As String = ""
                        Dim Yobi32Kilo As String = ""

                        Dim CalorieHikou As Decimal = 0
                        Dim FatHikou As Decimal = 0
                        Dim SeniHikou As Decimal = 0
                        Dim ShioHikou As Decimal = 0
                        Dim TanpakuHikou As Decimal = 0
                        Dim TansuiHikou As Decimal = 0
                        Dim Yobi12Hikou As Decimal = 0
                        Dim Yobi22Hikou As Decimal = 0
                        Dim Yobi32Hikou As Decimal = 0


                        ' Scaling to 100 g multiplies the per-product amount by 100/ItemJuryo,
                        ' then rounds to two decimals with halves away from zero. Example: 250
                        ' kcal in an 80 g item gives 250 × 1.25 = 312.5.
                        If StShowCalory22 = "" Then
                            KalorieKilo = ""
                        Else

                            CalorieHikou = Calory2PlusFill * (100 / ItemJuryo)
                            CalorieHikou = Math.Round(CalorieHikou, 2, MidpointRounding.AwayFromZero)
                            ' Passing the Decimal through Double.Parse and Decimal.Parse goes via
                            ' text in the current culture and drops trailing zeros, so a rounded
                            ' 3.00 comes back as 3 and 1.10 as 1.1 in the CSV.
                            CalorieHikou = Double.Parse(CalorieHikou)
                            CalorieHikou = Decimal.Parse(CalorieHikou)
                            KalorieKilo = CalorieHikou

                        End If

                        ' The fat value is kept in FatKilo and fills the 脂質 column.
                        If StShowFat22 = "" Then
                            FatKilo = ""
                        Else

                            ' Fat follows the same per-100 g scaling and rounding, feeding the 脂質
                            ' column through FatKilo.
                            FatHikou = Fat2PlusFill * (100 / ItemJuryo)
                            FatHikou = System.Math.Round(FatHikou, 2, MidpointRounding.AwayFromZero)
                            FatHikou = Double.Parse(FatHikou)
                            FatHikou = Decimal.Parse(FatHikou)
                            FatKilo = FatHikou

                        End If

                        If StShowSeni22 = "" Then
                            SeniKilo = ""
                        Else
                            SeniHikou = Seni2PlusFill * (100 / ItemJuryo)
                            SeniHikou = System.Math.Round(SeniHikou, 2, MidpointRounding.AwayFromZero)
                            SeniHikou = Double.Parse(SeniHikou)
                            SeniHikou = Decimal.Parse(SeniHikou)
                            SeniKilo = SeniHikou

                        End If

                        ' Salt is scaled by the same rule and stored in SeniKilo. The last CSV
                        ' column therefore holds this value, or is blank when StShowShio22 is
                        ' blank.
                        If StShowShio22 = "" Then
                            SeniKilo = ""
                        Else
                            ShioHikou = Shio2PlusFill * (100 / ItemJuryo)
                            ShioHikou = System.Math.Round(ShioHikou, 2, MidpointRounding.AwayFromZero)
                            ShioHikou = Double.Parse(ShioHikou)
                            ShioHikou = Decimal.Parse(ShioHikou)
                            SeniKilo = ShioHikou

                        End If

                        If StShowTanpaku22 = "" Then
                            TanpakuKilo = ""
                        Else
                            ' Protein and, below, carbohydrate use the same formula; ItemJuryo
                            ' must be the same product weight that ItemKeisan's per-product
                            ' amounts refer to, or every column is scaled wrongly.
                            TanpakuHikou = Tanpaku2PlusFill * (100 / ItemJuryo)
                            TanpakuHikou = System.Math.Round(TanpakuHikou, 2, MidpointRounding.AwayFromZero)
                            TanpakuHikou = Double.Parse(TanpakuHikou)
                            TanpakuHikou = Decimal.Parse(TanpakuHikou)
                            TanpakuKilo = TanpakuHikou

                        End If

                        If StShowTansui22 = "" Then
                            TansuiKilo = ""
                        Else
                            TansuiHikou = Tansui2PlusFill * (100 / ItemJuryo)
                            TansuiHikou = System.Math.Round(TansuiHikou, 2, MidpointRounding.AwayFromZero)
                            TansuiHikou = Double.Parse(TansuiHikou)
                            TansuiHikou = Decimal.Parse(TansuiHikou)
                            TansuiKilo = TansuiHikou

                        End If

                        If StShowYobi122 = "" Then
                            Yobi12Kilo = ""
                        Else
                            Yobi12Hikou = Yobi12PlusFill * (100 / ItemJuryo)
                            Yobi12Hikou = System.Math.Round(Yobi12Hikou, 2, MidpointRounding.AwayFromZero)
                            Yobi12Hikou = Double.Parse(Yobi12Hikou)
                            Yobi12Hikou = Decimal.Parse(Yobi12Hikou)
                            Yobi12Kilo = Yobi12Hikou

                        End If

                        If StShowYobi222 = "" Then
                            Yobi22Kilo = ""
                        Else
                            Yobi22Hikou = Yobi22PlusFill * (100 / ItemJuryo)
                            Yobi22Hikou = System.Math.Round(Yobi22Hikou, 2, MidpointRounding.AwayFromZero)
                            Yobi22Hikou = Double.Parse(Yobi22Hikou)
                            Yobi22Hikou = Decimal.Parse(Yobi22Hikou)
                            Yobi22Kilo = Yobi22Hikou

                        End If

                        If StShowYobi322 = "" Then
                            Yobi32Kilo = ""
                        Else
                            Yobi32Hikou = Yobi32PlusFill * (100 / ItemJuryo)
                            Yobi32Hikou = System.Math.Round(Yobi32Hikou, 2, MidpointRounding.AwayFromZero)
                            Yobi32Hikou = Double.Parse(Yobi32Hikou)
                            Yobi32Hikou = Decimal.Parse(Yobi32Hikou)
                            Yobi32Kilo = Yobi32Hikou

                        End If
                        '標準PKG量ではないときはみんなのW設定するーはじまり
                        Dim PKGWJuryoSiyou As Decimal
                        PKGWJuryoSiyou = 0
                        If Not (ItemField(20) = "" Or Public_J_nashi = "yes" Or Public_PkgDel >= 1) Then
                            PKGWJuryoSiyou = ItemJuryo + PkgJ
                            PKGWJuryoSiyou = Math.Round(PKGWJuryoSiyou, 2, MidpointRounding.AwayFromZero)
                            PKGWJuryoSiyou = Double.Parse(PKGWJuryoSiyou)
                            PKGWJuryoSiyou = Decimal.Parse(PKGWJuryoSiyou)
                            Dim PKGWJuryoSiyouKilo As String
                            PKGWJuryoSiyouKilo = PKGWJuryoSiyou
                        End If
                        '標準PKG量ではないときはみんなのW設定するーおわり


                        CsvText = CsvText & SetNum & "," & ItemField(0) & "," & ItemField(1) & "," & ItemField(13) & "," & KalorieKilo & "," & TanpakuKilo & "," & FatKilo & "," & TansuiKilo & "," & SeniKilo & "," & vbCrLf

                    Next

                    ' The whole CSV is written in one call, replacing any existing file, in
                    ' Shift_JIS so the Japanese header and names keep that code page. Until this
                    ' point the entire text is held in memory.
                    Using sw As New StreamWriter(sfd.FileName, False, System.Text.Encoding.GetEncoding("sjis"))
                        sw.Write(CsvText)
                        sw.Close()
                    End Using

                    ' Success feedback is shown only after the writer has finished and closed the
                    ' file.
                    ToolStripProgressBar1.Visible = False
                    ToolStripStatusLabel1.Text = "処理が完了しました。"
                    MsgBox("栄養表示(" & SeihinName & "100g)用データをcsvファイルに書き出しました。", vbOKOnly + MsgBoxStyle.Information, "お知らせ")
                End If
            End If
        Catch ex As Exception
            ' A failure while building rows leaves no output file, because the writer is opened
            ' only after the loop completes; the progress bar and status text are reset either
            ' way.
            MsgBox(ex.Message)
            ToolStripProgressBar1.Visible = False
            ToolStripStatusLabel1.Text = ""
        Finally

            ' Runs on every exit from the Try (success, failure, cancel or the empty-file return)
            ' to release file number 1.
            FileClose(1)
        End Try

    End Sub


End Class
