Option Explicit On
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs from the menu item. Any exception while reading, computing or writing is shown in a
    ''' message box and the status strip is reset. The Finally block closes file number 10 on every
    ''' exit.
    ''' </summary>
    Private Sub 製品の計算値KToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 製品の計算値KToolStripMenuItem.Click

        Try
            ' Without the product file there is nothing to export, so it stops before the dialog
            ' is shown; Finally still runs on this early exit.
            If My.Computer.FileSystem.FileExists(File2) = False Then
                MsgBox("製品がまだ登録されていません。")
                Exit Sub
            End If
            ' OverwritePrompt makes the user confirm before an existing file is replaced.
            ' RestoreDirectory puts the process working directory back after the dialog closes.
            Dim sfd As New SaveFileDialog() With {
                .FileName = "製品の計算値.csv",
                .InitialDirectory = "",
                .Filter = "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*",
                .FilterIndex = 1,
                .Title = "保存先のファイルを選択してください",
                .RestoreDirectory = True,
                .OverwritePrompt = True,
                .CheckPathExists = True
            }
            ' ダイアログを表示する
            If sfd.ShowDialog() = DialogResult.OK Then
                ' File number 10 is the VB runtime file handle that the Finally block closes,
                ' however the handler leaves.
                FileOpen(10, File2, OpenMode.Input)
                ' An existing but empty product file gets its own message, separate from a missing
                ' one; this Exit Sub also passes through Finally, so the file is closed.
                If EOF(10) = True Then
                    MsgBox("製品がひとつも登録されていません。", MsgBoxStyle.Information, "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    ToolStripStatusLabel1.Text = ""
                    Exit Sub
                End If

                '事前に、ComboBox1から全てのitemnameを全てComboBox7に入れておく
                '*分類のタブにある全てのitemnameがかならず製品のタブにも存在するため。
                ComboBox1.Items.Clear()
                ' ComboBox1 and ComboBox6 are emptied and refilled as working lists, so whatever
                ' they showed before the export is replaced by the raw records.
                ComboBox6.Items.Clear()

                ' Each line is one comma-separated product record. A line with fewer than three
                ' fields makes ArStrBuff(2) throw, and the Catch block then ends the export with a
                ' message.
                Do Until EOF(10)
                    '一行読み込み
                    StrBuff = LineInput(10)
                    Dim ArStrBuff() As String
                    ArStrBuff = Split(StrBuff, ",")
                    ' Records whose third field is filled go to ComboBox1, the others to
                    ' ComboBox6. Each entry is prefixed with that field and "<<<" so the raw line
                    ' can be split back out later.
                    If ArStrBuff(2) <> "" Then
                        ComboBox1.Items.Add(ArStrBuff(2) & "<<<" & StrBuff)
                    Else
                        ComboBox6.Items.Add(ArStrBuff(2) & "<<<" & StrBuff)
                    End If
                Loop
                ' ComboBox7 appends the ComboBox6 list after the ComboBox1 list, and that sets the
                ' CSV row order. For example, lines A (third field "x"), B (empty) and C (third
                ' field "y") export in the order A, C, B.
                ComboBox7.Items.Clear()
                Dim Temp As String = ""
                For Each Temp In ComboBox1.Items
                    ComboBox7.Items.Add(Temp)
                Next
                For Each Temp In ComboBox6.Items
                    ComboBox7.Items.Add(Temp)
                Next

                Dim ItemCount As Integer
                ItemCount = 0
                ComboBox5.Items.Clear()
                ' Splitting on "<<<" and taking index 1 strips the prefix again, leaving ComboBox5
                ' with the raw record lines in ComboBox7 order. ItemCount ends as the number of
                ' records.
                For Each Temp In ComboBox7.Items
                    Dim ident3() = Split(Temp, "<<<")
                    ComboBox5.Items.Add(ident3(1))
                    ItemCount = ItemCount + 1
                Next

                ' DoEvents lets the status label repaint before the loop, which otherwise keeps
                ' the UI thread busy until the file is written.
                ToolStripStatusLabel1.Visible = True
                ToolStripStatusLabel1.Text = "処理しています..."
                System.Windows.Forms.Application.DoEvents()
                ToolStripProgressBar1.Visible = True
                ' Minimum and Value both start at 1 and each PerformStep adds 1, so with ItemCount
                ' rows the bar is full after the last row; steps past Maximum clamp there.
                ' ItemCount is at least 1, because the empty-file case has already returned.
                ToolStripProgressBar1.Minimum = 1
                ToolStripProgressBar1.Maximum = ItemCount
                ToolStripProgressBar1.Value = 1
                ToolStripProgressBar1.Step = 1

                Dim UseTax As String
                Dim UnUseTax As String

                UseTax = ""
                UnUseTax = ""
                ' Config1 decides which tax basis leads each price and cost pair in the header. An
                ' empty value or 税抜き puts tax-excluded first, and 税込み puts tax-included first. Any
                ' other value leaves both prefixes empty, so those header labels carry no tax
                ' basis.
                If Config1 = "税抜き" Or Config1 = "" Then
                    UseTax = "税抜き"
                    UnUseTax = "税込み"
                ElseIf Config1 = "税込み" Then
                    UseTax = "税込み"
                    UnUseTax = "税抜き"
                End If

                Dim OutputStr As String
                ' The header lists ID, name, classification, split weight and the two prices.
                ' Cost, cost-rate and packaging columns follow as UseTax/UnUseTax pairs. Then come
                ' nine nutrients with four columns each: dough per 1000 g, dough per split weight,
                ' product per piece, product per 100 g. Row values are matched to columns only by
                ' position, so both lists must change together.
                OutputStr = "ID,製品名,分類名,分割重量," & UseTax & "売価(円)(1個)," & UnUseTax & "売価(円)(1個)," & UseTax & "生地原価(円)(1000g)," & UseTax & "生地原価(円)(分割重量)," & UnUseTax & "生地原価(円)(1000g)," & UnUseTax & "生地原価(円)(分割重量)," & UseTax & "製品原価(円)(1個)," & UnUseTax & "製品原価(円)(1個)," & UseTax & "製品原価率(%)(1個)," & UnUseTax & "製品原価率(%)(1個),製品重量(g)(1個)," & UseTax & "包材等価格(円)(1個)," & UnUseTax & "包材等価格(円)(1個)," & UseTax & "製品原価(円)(包材等込み)(1個)," & UnUseTax & "製品原価(円)(包材等込み)(1個)," & UseTax & "製品原価率(%)(包材等込み)(1個)," & UnUseTax & "製品原価率(%)(包材等込み)(1個),製品重量(g)(包材等込み)(1個)" & vbTab & ",生地熱量(kcal)(1000g),生地熱量(kcal)(分割重量),製品熱量(kcal)(1個),製品熱量(kcal)(100g),生地脂質(g)(1000g),生地脂質(g)(分割重量),製品脂質(g)(1個),製品脂質(g)(100g),生地食物繊維総量(g)(1000g),生地食物繊維総量(g)(分割重量),製品食物繊維総量(g)(1個),製品食物繊維総量(g)(100g),生地食塩相当量(g)(1000g),生地食塩相当量(g)(分割重量),製品食塩相当量(g)(1個),製品食塩相当量(g)(100g),生地たんぱく質(g)(1000g),生地たんぱく質(g)(分割重量),製品たんぱく質(g)(1個),製品たんぱく質(g)(100g),生地炭水化物(g)(1000g),生地炭水化物(g)(分割重量),製品炭水化物(g)(1個),製品炭水化物(g)(100g),生地予備項目1(g)(1000g),生地予備項目1(g)(分割重量),製品予備項目1(g)(1個),製品予備項目1(g)(100g),生地予備項目2(g)(1000g),生地予備項目2(g)(分割重量),製品予備項目2(g)(1個),製品予備項目2(g)(100g),生地予備項目3(g)(1000g),生地予備項目3(g)(分割重量),製品予備項目3(g)(1個),製品予備項目3(g)(100g)" & vbCrLf

                For Each Temp In ComboBox5.Items
                    ' Ident2 holds the raw record's fields, which supply the first six columns of
                    ' the row. A record with fewer than 18 fields makes Ident2(17) throw when the
                    ' row is built.
                    Dim Ident2() = Split(Temp, ",")

                    ItemKeisan(Temp)  '計算

                    '計算不可をなしに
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
                    If StShowGenka22.Contains("計算不可") Then
                        StShowGenka22 = ""
                    Else
                        StShowGenka22 = ShowGenka22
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
                    If StShowDai2Genka22.Contains("計算不可") Then
                        StShowDai2Genka22 = ""
                    Else
                        StShowDai2Genka22 = ShowDai2Genka22
                    End If
                    ' A product weight of 0 is written as an empty cell rather than 0.
                    If StShowItemJuryo = 0 Then
                        StShowItemJuryo = ""
                    Else
                        StShowItemJuryo = ShowItemJuryo
                    End If

                    ' A "-" for the packaged weight becomes an empty cell; any other text is kept
                    ' as it is.
                    If StShowPkgJ22 = "-" Then
                        StShowPkgJ22 = ""
                    Else
                        StShowPkgJ22 = StShowPkgJ22
                    End If
                    ' Packaging price, packaging-inclusive cost and all four cost rates follow the
                    ' 計算不可 rule, so an uncomputable value reaches the CSV as an empty cell, not as
                    ' the marker text.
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
                    ' Each nutrient uses three fields from ItemKeisan. By position, suffix 1 fills
                    ' the dough-per-1000 g column, 2 the dough-per-split-weight column and 22 the
                    ' product-per-piece column of that nutrient's group.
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

                    ' ItemKeisan does not produce the per-100 g column; it is derived below. These
                    ' start empty so that a product without a per-piece value gets a blank cell.
                    Dim StShowCalory21 As String = ""
                    Dim StShowFat21 As String = ""
                    Dim StShowSeni21 As String = ""
                    Dim StShowShio21 As String = ""
                    Dim StShowTanpaku21 As String = ""
                    Dim StShowTansui21 As String = ""
                    Dim StShowYobi121 As String = ""
                    Dim StShowYobi221 As String = ""
                    Dim StShowYobi321 As String = ""

                    Dim Cal2 As Decimal = 0
                    Dim Fat2 As Decimal = 0
                    Dim Sen2 As Decimal = 0
                    Dim Sho2 As Decimal = 0
                    Dim Tanpa2 As Decimal = 0
                    Dim Tan2 As Decimal = 0
                    Dim Yobi12 As Decimal = 0
                    Dim Yobi22 As Decimal = 0
                    Dim Yobi32 As Decimal = 0

                    ' The per-100 g value is computed only when the per-piece text survived the
                    ' 計算不可 check. It is Calory2PlusFill * (100 / ItemJuryo), rounded to two
                    ' decimals with halves away from zero. For example, 123.4 at a weight of 70
                    ' gives 123.4 × 1.428571… = 176.2857…, written as 176.29.
                    If StShowCalory22 = "" Then
                        StShowCalory21 = ""
                    Else
                        Cal2 = Calory2PlusFill * (100 / ItemJuryo)
                        Cal2 = Math.Round(Cal2, 2, MidpointRounding.AwayFromZero)
                        ' The round trip through text and Double turns the rounded Decimal into a
                        ' plain number before it is stored as text, so a rounded 312.50 is written
                        ' as 312.5.
                        Cal2 = Double.Parse(Cal2)
                        Cal2 = Decimal.Parse(Cal2)
                        StShowCalory21 = Cal2
                    End If
                    ' Fat, fibre, salt, protein, carbohydrate and the three spare items repeat the
                    ' same scaling and rounding, each with its own *PlusFill total and the same
                    ' ItemJuryo.
                    If StShowFat22 = "" Then
                        StShowFat21 = ""
                    Else
                        Fat2 = Fat2PlusFill * (100 / ItemJuryo)
                        Fat2 = Math.Round(Fat2, 2, MidpointRounding.AwayFromZero)
                        Fat2 = Double.Parse(Fat2)
                        Fat2 = Decimal.Parse(Fat2)
                        StShowFat21 = Fat2
                    End If
                    If StShowSeni22 = "" Then
                        StShowSeni21 = ""
                    Else
                        Sen2 = Seni2PlusFill * (100 / ItemJuryo)
                        Sen2 = Math.Round(Sen2, 2, MidpointRounding.AwayFromZero)
                        Sen2 = Double.Parse(Sen2)
                        Sen2 = Decimal.Parse(Sen2)
                        StShowSeni21 = Sen2
                    End If
                    If StShowShio22 = "" Then
                        StShowShio21 = ""
                    Else
                        Sho2 = Shio2PlusFill * (100 / ItemJuryo)
                        Sho2 = Math.Round(Sho2, 2, MidpointRounding.AwayFromZero)
                        Sho2 = Double.Parse(Sho2)
                        Sho2 = Decimal.Parse(Sho2)
                        StShowShio21 = Sho2
                    End If
                    If StShowTanpaku22 = "" Then
                        StShowTanpaku21 = ""
                    Else
                        Tanpa2 = Tanpaku2PlusFill * (100 / ItemJuryo)
                        Tanpa2 = Math.Round(Tanpa2, 2, MidpointRounding.AwayFromZero)
                        Tanpa2 = Double.Parse(Tanpa2)
                        Tanpa2 = Decimal.Parse(Tanpa2)
                        StShowTanpaku21 = Tanpa2
                    End If
                    If StShowTansui22 = "" Then
                        StShowTansui21 = ""
                    Else
                        Tan2 = Tansui2PlusFill * (100 / ItemJuryo)
                        Tan2 = Math.Round(Tan2, 2, MidpointRounding.AwayFromZero)
                        Tan2 = Double.Parse(Tan2)
                        Tan2 = Decimal.Parse(Tan2)
                        StShowTansui21 = Tan2
                    End If
                    If StShowYobi122 = "" Then
                        StShowYobi121 = ""
                    Else
                        Yobi12 = Yobi12PlusFill * (100 / ItemJuryo)
                        Yobi12 = Math.Round(Yobi12, 2, MidpointRounding.AwayFromZero)
                        Yobi12 = Double.Parse(Yobi12)
                        Yobi12 = Decimal.Parse(Yobi12)
                        StShowYobi121 = Yobi12
                    End If
                    If StShowYobi222 = "" Then
                        StShowYobi221 = ""
                    Else
                        Yobi22 = Yobi22PlusFill * (100 / ItemJuryo)
                        Yobi22 = Math.Round(Yobi22, 2, MidpointRounding.AwayFromZero)
                        Yobi22 = Double.Parse(Yobi22)
                        Yobi22 = Decimal.Parse(Yobi22)
                        StShowYobi221 = Yobi22
                    End If
                    If StShowYobi322 = "" Then
                        StShowYobi321 = ""
                    Else
                        Yobi32 = Yobi32PlusFill * (100 / ItemJuryo)
                        Yobi32 = Math.Round(Yobi32, 2, MidpointRounding.AwayFromZero)
                        Yobi32 = Double.Parse(Yobi32)
                        Yobi32 = Decimal.Parse(Yobi32)
                        StShowYobi321 = Yobi32
                    End If

                    ' Builds one row in header order. Raw fields 0, 1, 13, 6, 11 and 17 come
                    ' first. In each tax pair, the Dai2 value sits under the UnUseTax column. In
                    ' each nutrient group, the derived *21 value fills the last, per-100 g column.
                    OutputStr = OutputStr & Ident2(0) & "," & Ident2(1) & "," & Ident2(13) & "," & Ident2(6) & "," & Ident2(11) & "," & Ident2(17) & "," & StShowGenka1 & "," & StShowGenka2 & "," & StShowDai2Genka1 & "," & StShowDai2Genka2 & "," & StShowGenka22 & "," & StShowDai2Genka22 & "," & StShowGenkaRitsu & "," & StShowDai2GenkaRitsu & "," & StShowItemJuryo & "," & StShowPkgP & "," & StShowPkgP2 & "," & StShowPkgKomiGenka & "," & StShowDai2PkgKomiGenka & "," & StShowPkgKomiGenkaRitsu & "," & StShowPkgKomiDai2GenkaRitsu & "," & StShowPkgJ22 & "," & StShowCalory1 & "," & StShowCalory2 & "," & StShowCalory22 & "," & StShowCalory21 & "," & StShowFat1 & "," & StShowFat2 & "," & StShowFat22 & "," & StShowFat21 & "," & StShowSeni1 & "," & StShowSeni2 & "," & StShowSeni22 & "," & StShowSeni21 & "," & StShowShio1 & "," & StShowShio2 & "," & StShowShio22 & "," & StShowShio21 & "," & StShowTanpaku1 & "," & StShowTanpaku2 & "," & StShowTanpaku22 & "," & StShowTanpaku21 & "," & StShowTansui1 & "," & StShowTansui2 & "," & StShowTansui22 & "," & StShowTansui21 & "," & StShowYobi11 & "," & StShowYobi12 & "," & StShowYobi122 & "," & StShowYobi121 & "," & StShowYobi21 & "," & StShowYobi22 & "," & StShowYobi222 & "," & StShowYobi221 & "," & StShowYobi31 & "," & StShowYobi32 & "," & StShowYobi322 & "," & StShowYobi321 & vbCrLf

                    ' One step for each row appended, keeping the bar in line with ItemCount.
                    ToolStripProgressBar1.PerformStep()
                Next

                Dim enc1 As System.Text.Encoding
                ' The text is encoded as Shift_JIS. The False append argument truncates an
                ' existing file instead of extending it, which the dialog has already confirmed
                ' through OverwritePrompt.
                enc1 = System.Text.Encoding.GetEncoding("sjis")
                Using sw As StreamWriter = New StreamWriter(sfd.FileName, False, enc1) 'append truncate (False=Overwrite)
                    sw.Write(OutputStr)
                End Using

                ' Hidden only after the file is written; if writing fails, the Catch block does
                ' this reset instead.
                ToolStripProgressBar1.Visible = False

                ToolStripStatusLabel1.Text = "処理が完了しました。"

                MsgBox("製品の計算値データをcsvファイルに書き出しました。", MsgBoxStyle.Information, "お知らせ")
            End If
        Catch ex As System.Exception
            ' A short record, an exception from ItemKeisan or a write error all end the export
            ' here. If the failure happens before the StreamWriter is opened, no file is written.
            MsgBox(ex.Message)
            ToolStripProgressBar1.Visible = False
            ToolStripStatusLabel1.Text = ""
        Finally
            ' Runs on every exit, including the early Exit Sub paths and failures, so file number
            ' 10 is not left open for the next export.
            FileClose(10)
        End Try
    End Sub

End Class
