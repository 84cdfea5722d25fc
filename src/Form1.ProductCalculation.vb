Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A product's cost and nutrition (製品の計算), from one line of File2 as read: 5 dough recipe,
    ''' 6 分割重量 W, 10 filling recipe, 11/17 selling price (Config1 / other tax basis), 12 unit,
    ''' 16 仕上り重量比 %, 20 packaging. Files are read whole (DataLines), so callers may hold any
    ''' file numbers open.
    ''' ListBox8 gets a breakdown row per dough entry (grams per piece = amount × W / HaigoAll) and
    ''' ListBox10 one per filling entry (grams per piece = filling amount × W / its dough amount).
    ''' Sets, in both tax bases: per 1000 g of dough (…1), per W (…2), per piece (…22), the cost
    ''' ratio against the price, packaging price and weight and the cost with packaging; ItemJuryo =
    ''' (W + fillings) × 仕上り重量比 / 100. Each StShow* value is display text, 計算不可 where an entry
    ''' lacks the value or is deleted, W or the price is missing, or the piece has no weight; each
    ''' Show* is its plain rounded number. Also the recipe tables (HaigoShow, Haigo2Show, PkgShow),
    ''' the packaging rows of the cost breakdown and the notices of deleted entries.
    ''' </summary>
    Private Sub ItemKeisan(ByVal itemLine As String)
        Dim f() As String = Split(itemLine, ",")
        Dim rawLines As List(Of String) = DataLines(File)
        Dim jikaLines As List(Of String) = DataLines(File6)
        Dim pkgLines As List(Of String) = DataLines(File12)
        Dim unit As String = RecField(f, 12)
        Dim W As String = RecField(f, 6)
        Dim ratio As String = RecField(f, 16)
        Dim zei1 As String = "(税抜き)", zei2 As String = "(税込み)"
        If Config1 = "税込み" Then
            zei1 = "(税込み)"
            zei2 = "(税抜き)"
        End If

        ListBox8.Items.Clear()
        ListBox10.Items.Clear()
        HaigoShow = ""
        Haigo2Show = ""
        PkgShow = ""
        PkgShowPUchiwake = ""
        PkgShowPUchiwakeGoukei = ""
        PkgDelTell = ""
        PkgDelTell2 = ""
        IngCheck = 0
        Dim tables1() As List(Of String) = {Nothing, Nothing, List_jikagen_table1_2, List_jikagen_table1_3, List_jikagen_table1_4, List_jikagen_table1_5, List_jikagen_table1_6, List_jikagen_table1_7}
        Dim tables2() As List(Of String) = {Nothing, Nothing, List_jikagen_table2_2, List_jikagen_table2_3, List_jikagen_table2_4, List_jikagen_table2_5, List_jikagen_table2_6, List_jikagen_table2_7}
        For d As Integer = 2 To 7
            tables1(d).Clear()
            tables2(d).Clear()
        Next

        ' Dough: HaigoAll is the sum of the amounts of the entries found.
        Dim dough As List(Of String()) = RecipeEntries(RecField(f, 5))
        Dim doughRecs As New List(Of String())
        Dim doughTotal As Decimal = 0
        HaigoAll = 0
        For Each p() As String In dough
            Dim rec() As String = FindIngredient(p(0), p(1), rawLines, jikaLines)
            doughRecs.Add(rec)
            If IsNumeric(p(2)) Then
                doughTotal = doughTotal + CDec(p(2))
                If rec IsNot Nothing Then HaigoAll = HaigoAll + CDbl(p(2))
            End If
        Next

        Dim s1(10) As Decimal, s2(10) As Decimal, sf(10) As Decimal
        Dim m1(10) As Boolean, m2(10) As Boolean, mf(10) As Boolean
        For i As Integer = 0 To dough.Count - 1
            Dim p() As String = dough(i)
            Dim rec() As String = doughRecs(i)
            Dim grams As String = "-"
            If IsNumeric(W) And HaigoAll <> 0 And IsNumeric(p(2)) Then grams = DecText(CDec(p(2)) * CDec(W) / CDec(HaigoAll))
            Dim r() As String = Split(IngRow(p, rec, grams), ",")
            ListBox8.Items.Add(Join(r, ","))
            For k As Integer = 0 To 10
                If IsNumeric(r(3 + k)) And IsNumeric(p(2)) Then s1(k) = s1(k) + CDec(r(3 + k)) * CDec(p(2)) Else m1(k) = True
                If IsNumeric(r(3 + k)) And IsNumeric(grams) Then s2(k) = s2(k) + CDec(r(3 + k)) * CDec(grams) Else m2(k) = True
            Next
            If p(3) <> "" Then HaigoShow = HaigoShow & "<TR><TD colspan=2><B>[" & p(3) & "]</B></TD></TR>"
            HaigoShow = HaigoShow & RecipeRow(p, rec, p(2) & unit, 2, tables1, rawLines, jikaLines)
        Next
        HaigoShow = HaigoShow & "<TR><TH width=50%>合計</TH><TH valign=top>" & DecText(doughTotal) & unit & "</TH></TR>"

        ' Fillings: an entry is ID#name#filling g#dough g; the piece holds filling g × W / dough g.
        Dim fill As List(Of String()) = RecipeEntries(RecField(f, 10))
        Dim fillGrams As Decimal = 0
        Dim fillGramsKnown As Boolean = True
        FillHaigoAll = 0
        For Each p() As String In fill
            Dim rec() As String = FindIngredient(p(0), p(1), rawLines, jikaLines)
            If rec IsNot Nothing And IsNumeric(p(2)) Then FillHaigoAll = FillHaigoAll + CDbl(p(2))
            Dim grams As String = "-"
            If IsNumeric(W) And IsNumeric(p(2)) And IsNumeric(p(3)) Then
                If CDec(p(3)) <> 0 Then grams = DecText(CDec(p(2)) * CDec(W) / CDec(p(3)))
            End If
            If IsNumeric(grams) Then fillGrams = fillGrams + CDec(grams) Else fillGramsKnown = False
            Dim r() As String = Split(IngRow(p, rec, grams), ",")
            ListBox10.Items.Add(Join(r, ","))
            For k As Integer = 0 To 10
                If IsNumeric(r(3 + k)) And IsNumeric(grams) Then sf(k) = sf(k) + CDec(r(3 + k)) * CDec(grams) Else mf(k) = True
            Next
            Haigo2Show = Haigo2Show & RecipeRow(p, rec, p(2) & "g / 生地" & p(3) & "g", 2, tables2, rawLines, jikaLines)
        Next

        ' The piece: W plus its fillings, times the finished-weight ratio; 0 when it has no weight.
        ItemJuryo = 0
        If IsNumeric(W) And IsNumeric(ratio) And fillGramsKnown And (HaigoAll <> 0 Or FillHaigoAll <> 0) Then
            ItemJuryo = (CDec(W) + fillGrams) * CDec(ratio) / 100
        End If
        ShowItemJuryo = Num(ItemJuryo = 0, ItemJuryo)
        StShowItemJuryo = If(ItemJuryo = 0, "0", ShowItemJuryo)

        Dim s22(10) As Decimal, m22(10) As Boolean
        For k As Integer = 0 To 10
            If HaigoAll = 0 Then
                m1(k) = True
                m2(k) = True
            End If
            s22(k) = sf(k)
            If dough.Count > 0 Then s22(k) = s22(k) + s2(k)
            m22(k) = (dough.Count > 0 And m2(k)) Or mf(k) Or ItemJuryo = 0
        Next

        ' Packaging: an entry is ID#name#count; a record holds price (3, other basis 11) and weight
        ' (5) for the count in field 4.
        Dim pkgP As Decimal = 0, pkgP2 As Decimal = 0
        Dim pkgMissing As Boolean = False, pkgMissing2 As Boolean = False
        PkgJ = 0
        Public_J_nashi = ""
        Public_PkgDel = 0
        For Each p() As String In RecipeEntries(RecField(f, 20))
            Dim rec() As String = Nothing
            For Each sLine As String In pkgLines
                Dim c() As String = Split(sLine, ",")
                If c.Length > 1 AndAlso c(0) = p(0) And c(1) = p(1) Then rec = c
            Next
            If rec Is Nothing Then
                Public_PkgDel = Public_PkgDel + 1
                pkgMissing = True
                pkgMissing2 = True
                PkgShow = PkgShow & "<TR bgcolor=yellow><TD width=50%>" & p(1) & "(削除済)</TD><TD>" & p(2) & "個</TD></TR>"
                PkgDelTell = PkgDelTell & "<tr bgcolor=yellow><td>" & p(1) & "(削除済)</td><td>-</td><td>-</td><td>" & p(2) & "</td><td>-</td><td>-</td><td></td></tr>"
                Continue For
            End If
            Dim price As String = PerUnit(RecField(rec, 3), RecField(rec, 4))
            Dim price2 As String = PerUnit(RecField(rec, 11), RecField(rec, 4))
            Dim weight As String = PerUnit(RecField(rec, 5), RecField(rec, 4))
            Dim cost As String = "-", cost2 As String = "-"
            If IsNumeric(price) And IsNumeric(p(2)) Then
                pkgP = pkgP + CDec(price) * CDec(p(2))
                cost = Num(False, CDec(price) * CDec(p(2)))
            Else
                pkgMissing = True
            End If
            If IsNumeric(price2) And IsNumeric(p(2)) Then
                pkgP2 = pkgP2 + CDec(price2) * CDec(p(2))
                cost2 = Num(False, CDec(price2) * CDec(p(2)))
            Else
                pkgMissing2 = True
            End If
            If IsNumeric(weight) And IsNumeric(p(2)) Then PkgJ = PkgJ + CDec(weight) * CDec(p(2)) Else Public_J_nashi = "yes"
            Dim tax As String = RecField(rec, 12)
            If Not IsNumeric(tax) Then tax = "0.08"
            PkgShow = PkgShow & "<TR><TD width=50%>" & p(1) & " <small>(税率" & DecText(CDec(tax) * 100) & "%)</small></TD><TD>" & p(2) & "個</TD></TR>"
            PkgShowPUchiwake = PkgShowPUchiwake & "<tr bgcolor=skyblue><td>" & p(1) & "</td><td>" & If(IsNumeric(price), Num(False, CDec(price)), "-") & "</td><td>" & If(IsNumeric(price2), Num(False, CDec(price2)), "-") & "</td><td>" & p(2) & "</td><td>" & cost & "</td><td>" & cost2 & "</td><td>" & RecField(rec, 6) & "</td></tr>"
        Next
        If Public_PkgDel > 0 Then
            PkgDelTell2 = "<TR><TD>この製品に使用されている包材等のうち、" & Public_PkgDel & "個の包材等が、削除されているので、包材等価格などが正確に計算できません。この製品の修正画面で、削除されている包材等を削除するか、別の包材等に入れ替えてください。</TD></TR>"
        End If
        If PkgShowPUchiwake <> "" Then
            PkgShowPUchiwakeGoukei = "<tr><th>包材等合計</th><th>-</th><th>-</th><th>-</th><th>" & If(pkgMissing, "-", Num(False, pkgP)) & "</th><th>" & If(pkgMissing2, "-", Num(False, pkgP2)) & "</th><th>-</th></tr>"
        End If
        If RecField(f, 20) = "" Or Public_J_nashi = "yes" Or Public_PkgDel >= 1 Or ItemJuryo = 0 Then
            StShowPkgJ22 = "-"
        Else
            StShowPkgJ22 = Num(False, ItemJuryo + PkgJ)
        End If

        ' Cost (0: Config1 basis, 1: other basis): per 1000 g of dough, per W, per piece, ratios.
        Dim price1 As String = RecField(f, 11), priceOther As String = RecField(f, 17)
        Dim noPrice1 As Boolean = Not IsNumeric(price1) OrElse CDec(price1) = 0
        Dim noPrice2 As Boolean = Not IsNumeric(priceOther) OrElse CDec(priceOther) = 0
        ShowGenka1 = Num(m1(0), s1(0) * 1000 / NotZero(HaigoAll))
        StShowGenka1 = St(m1(0), ShowGenka1, "円", zei1 & "/1000g")
        ShowDai2Genka1 = Num(m1(1), s1(1) * 1000 / NotZero(HaigoAll))
        StShowDai2Genka1 = St(m1(1), ShowDai2Genka1, "円", zei2 & "/1000g")
        ShowGenka2 = Num(m2(0), s2(0))
        StShowGenka2 = St(m2(0), ShowGenka2, "円", zei1 & "/分割重量")
        ShowDai2Genka2 = Num(m2(1), s2(1))
        StShowDai2Genka2 = St(m2(1), ShowDai2Genka2, "円", zei2 & "/分割重量")
        ShowGenka22 = Num(m22(0), s22(0))
        StShowGenka22 = St(m22(0), ShowGenka22, "円", zei1 & "/1個")
        ShowDai2Genka22 = Num(m22(1), s22(1))
        StShowDai2Genka22 = St(m22(1), ShowDai2Genka22, "円", zei2 & "/1個")
        ShowGenkaRitsu = Num(m22(0) Or noPrice1, s22(0) / NotZero(price1) * 100)
        StShowGenkaRitsu = St(m22(0) Or noPrice1, ShowGenkaRitsu, "%", zei1)
        ShowDai2GenkaRitsu = Num(m22(1) Or noPrice2, s22(1) / NotZero(priceOther) * 100)
        StShowDai2GenkaRitsu = St(m22(1) Or noPrice2, ShowDai2GenkaRitsu, "%", zei2)
        ShowPkgP = Num(pkgMissing, pkgP)
        StShowPkgP = St(pkgMissing, ShowPkgP, "円", zei1 & "/1個")
        ShowPkgP2 = Num(pkgMissing2, pkgP2)
        StShowPkgP2 = St(pkgMissing2, ShowPkgP2, "円", zei2 & "/1個")
        Dim komiMissing As Boolean = m22(0) Or pkgMissing, komiMissing2 As Boolean = m22(1) Or pkgMissing2
        ShowPkgKomiGenka = Num(komiMissing, s22(0) + pkgP)
        StShowPkgKomiGenka = St(komiMissing, ShowPkgKomiGenka, "円", zei1 & "/1個")
        ShowDai2PkgKomiGenka = Num(komiMissing2, s22(1) + pkgP2)
        StShowDai2PkgKomiGenka = St(komiMissing2, ShowDai2PkgKomiGenka, "円", zei2 & "/1個")
        ShowPkgKomiGenkaRitsu = Num(komiMissing Or noPrice1, (s22(0) + pkgP) / NotZero(price1) * 100)
        StShowPkgKomiGenkaRitsu = St(komiMissing Or noPrice1, ShowPkgKomiGenkaRitsu, "%", zei1)
        ShowPkgKomiDai2GenkaRitsu = Num(komiMissing2 Or noPrice2, (s22(1) + pkgP2) / NotZero(priceOther) * 100)
        StShowPkgKomiDai2GenkaRitsu = St(komiMissing2 Or noPrice2, ShowPkgKomiDai2GenkaRitsu, "%", zei2)

        ' Nutrients, k = 2..10: kcal, fat, fibre, salt, protein, carbohydrate, spare 1-3.
        Dim n1(10) As String, n2(10) As String, n22(10) As String, sh1(10) As String, sh2(10) As String, sh22(10) As String
        For k As Integer = 2 To 10
            Dim u As String = If(k = 2, "kcal", "g")
            sh1(k) = Num(m1(k), s1(k) * 1000 / NotZero(HaigoAll))
            n1(k) = St(m1(k), sh1(k), u, "/1000g")
            sh2(k) = Num(m2(k), s2(k))
            n2(k) = St(m2(k), sh2(k), u, "/分割重量")
            sh22(k) = Num(m22(k), s22(k))
            n22(k) = St(m22(k), sh22(k), u, "/1個")
        Next
        StShowCalory1 = n1(2) : StShowCalory2 = n2(2) : StShowCalory22 = n22(2)
        ShowCalory1 = sh1(2) : ShowCalory2 = sh2(2) : ShowCalory22 = sh22(2)
        StShowFat1 = n1(3) : StShowFat2 = n2(3) : StShowFat22 = n22(3)
        ShowFat1 = sh1(3) : ShowFat2 = sh2(3) : ShowFat22 = sh22(3)
        StShowSeni1 = n1(4) : StShowSeni2 = n2(4) : StShowSeni22 = n22(4)
        ShowSeni1 = sh1(4) : ShowSeni2 = sh2(4) : ShowSeni22 = sh22(4)
        StShowShio1 = n1(5) : StShowShio2 = n2(5) : StShowShio22 = n22(5)
        ShowShio1 = sh1(5) : ShowShio2 = sh2(5) : ShowShio22 = sh22(5)
        StShowTanpaku1 = n1(6) : StShowTanpaku2 = n2(6) : StShowTanpaku22 = n22(6)
        ShowTanpaku1 = sh1(6) : ShowTanpaku2 = sh2(6) : ShowTanpaku22 = sh22(6)
        StShowTansui1 = n1(7) : StShowTansui2 = n2(7) : StShowTansui22 = n22(7)
        ShowTansui1 = sh1(7) : ShowTansui2 = sh2(7) : ShowTansui22 = sh22(7)
        StShowYobi11 = n1(8) : StShowYobi12 = n2(8) : StShowYobi122 = n22(8)
        ShowYobi11 = sh1(8) : ShowYobi12 = sh2(8) : ShowYobi122 = sh22(8)
        StShowYobi21 = n1(9) : StShowYobi22 = n2(9) : StShowYobi222 = n22(9)
        ShowYobi21 = sh1(9) : ShowYobi22 = sh2(9) : ShowYobi222 = sh22(9)
        StShowYobi31 = n1(10) : StShowYobi32 = n2(10) : StShowYobi322 = n22(10)
        ShowYobi31 = sh1(10) : ShowYobi32 = sh2(10) : ShowYobi322 = sh22(10)
        Calory2PlusFill = s22(2)
        Fat2PlusFill = s22(3)
        Seni2PlusFill = s22(4)
        Shio2PlusFill = s22(5)
        Tanpaku2PlusFill = s22(6)
        Tansui2PlusFill = s22(7)
        Yobi12PlusFill = s22(8)
        Yobi22PlusFill = s22(9)
        Yobi32PlusFill = s22(10)
    End Sub

    ''' <summary>x rounded to 2 places (halves away from zero) as plain text without trailing zeros; "" when missing.</summary>
    Private Function Num(ByVal missing As Boolean, ByVal x As Decimal) As String
        If missing Then Return ""
        Return Convert.ToDouble(Math.Round(x, 2, MidpointRounding.AwayFromZero)).ToString()
    End Function

    ''' <summary>The display text of a value: the number, its unit and what it is per, or 計算不可 and what it is per.</summary>
    Private Function St(ByVal missing As Boolean, ByVal shown As String, ByVal unitWord As String, ByVal per As String) As String
        If missing Then Return "計算不可" & per
        Return shown & unitWord & per
    End Function

    ''' <summary>A divisor that is 1 where it is 0 or not a number (its quotient is then marked missing by the caller).</summary>
    Private Function NotZero(ByVal x As Object) As Decimal
        If IsNumeric(x) AndAlso CDec(x) <> 0 Then Return CDec(x)
        Return 1
    End Function

    ''' <summary>
    ''' An HTML row of a product's recipe table for one entry: deleted ones yellow with (削除済) (and
    ''' counted in IngCheck), raw ones with their tax rate, home-made ones tagged [自家製], their recipe
    ''' tables added to tables(depth) and deeper, and marked when a deleted entry lies beneath.
    ''' </summary>
    Private Function RecipeRow(ByVal p() As String, ByVal rec() As String, ByVal amount As String, ByVal depth As Integer, ByVal tables() As List(Of String), ByVal rawLines As List(Of String), ByVal jikaLines As List(Of String)) As String
        If rec Is Nothing Then
            If depth = 2 Then IngCheck = IngCheck + 1
            Return "<TR bgcolor=yellow><TD width=50%>" & p(1) & "(削除済)</TD><TD>" & amount & "</TD></TR>"
        End If
        Dim tag As String
        If rec(0).Contains(JikaGenNameIni) Then
            tag = "[自家製]"
            If JikaTable(rec, depth, tables, rawLines, jikaLines) Then tag = tag & "<font color=green>(配下に削除あり)</font>"
        Else
            Dim tax As String = RecField(rec, 30)
            If Not IsNumeric(tax) Then tax = "0.08"
            tag = " <small>(税率" & DecText(CDec(tax) * 100) & "%)</small>"
        End If
        Return "<TR><TD width=50%>" & p(1) & tag & "</TD><TD>" & amount & "</TD></TR>"
    End Function

    ''' <summary>
    ''' Adds the recipe table of a home-made ingredient met at the given depth (2-7) to tables(depth),
    ''' the tables of the home-made ingredients in it to the next depth (up to 7); True when a
    ''' deleted entry lies in it or beneath.
    ''' </summary>
    Private Function JikaTable(ByVal rec() As String, ByVal depth As Integer, ByVal tables() As List(Of String), ByVal rawLines As List(Of String), ByVal jikaLines As List(Of String)) As Boolean
        Dim deleted As Boolean = False
        Dim rows As String = ""
        Dim total As Decimal = 0
        Dim unit As String = RecField(rec, 12)
        For Each p() As String In RecipeEntries(RecField(rec, 5))
            Dim subRec() As String = FindIngredient(p(0), p(1), rawLines, jikaLines)
            If IsNumeric(p(2)) Then total = total + CDec(p(2))
            If subRec Is Nothing Then deleted = True
            If subRec IsNot Nothing AndAlso subRec(0).Contains(JikaGenNameIni) And depth = 7 Then
                rows = rows & "<TR><TD width=50%>" & p(1) & "[自家製]</TD><TD>" & p(2) & unit & "</TD></TR>"
            Else
                Dim row As String = RecipeRow(p, subRec, p(2) & unit, depth + 1, tables, rawLines, jikaLines)
                If row.Contains("(配下に削除あり)") Then deleted = True
                rows = rows & row
            End If
        Next
        Dim table As String = "<B>" & RecField(rec, 1) & JikaAddWord & "</B><TABLE width=100% cellpadding=3 cellspacing=0 border=1><TBODY>" & rows &
            "<TR><TH width=50%>合計</TH><TH>" & DecText(total) & unit & "</TH></TR></TBODY></TABLE>"
        If Not tables(depth).Contains(table) Then tables(depth).Add(table)
        Return deleted
    End Function

End Class
