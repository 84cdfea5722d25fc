Imports System.IO
Imports System.Text

''' <summary>
''' The cost and nutrition of a home-made ingredient (JikaGenKeisan), and the lookups it shares with
''' Form1's product calculation: a data file's records, a recipe entry's record, and the per-gram
''' breakdown row that Form1's pages read from ListBox8 and ListBox10.
''' </summary>
Partial Module Module1

    ''' <summary>
    ''' The records of a data file, read whole as Shift_JIS (no file number is used, so callers may
    ''' hold any numbers open); the first empty line ends them. A missing file has none.
    ''' </summary>
    Public Function DataLines(ByVal dataFile As String) As List(Of String)
        Dim lines As New List(Of String)
        If Not My.Computer.FileSystem.FileExists(dataFile) Then Return lines
        Dim mReader As New StreamReader(dataFile, Encoding.GetEncoding("shift_jis"))
        Dim text As String = mReader.ReadToEnd()
        mReader.Close()
        For Each sLine As String In Split(text.Replace(vbCrLf, vbLf), vbLf)
            If sLine = "" Then Exit For
            lines.Add(sLine)
        Next
        Return lines
    End Function

    ''' <summary>The entries of a recipe string ("&lt;&gt;" between entries, "#" between parts), each with at least four parts.</summary>
    Public Function RecipeEntries(ByVal haigo As String) As List(Of String())
        Dim entries As New List(Of String())
        For Each entry As String In Split(haigo, "<>")
            If entry = "" Then Continue For
            Dim part() As String = Split(entry, "#")
            If part.Length < 4 Then ReDim Preserve part(3)
            entries.Add(part)
        Next
        Return entries
    End Function

    ''' <summary>
    ''' The record of a recipe entry's ingredient: the raw material or home-made ingredient whose ID
    ''' and name both equal the entry's. Nothing when neither file holds it (it was deleted).
    ''' </summary>
    Public Function FindIngredient(ByVal id As String, ByVal name As String, ByVal rawLines As List(Of String), ByVal jikaLines As List(Of String)) As String()
        For Each sLine As String In rawLines.Concat(jikaLines)
            Dim rec() As String = Split(sLine, ",")
            If rec.Length > 1 AndAlso rec(0) = id And rec(1) = name Then Return rec
        Next
        Return Nothing
    End Function

    ''' <summary>Field i of a record, or "" when the record is shorter.</summary>
    Public Function RecField(ByVal rec() As String, ByVal i As Integer) As String
        If i < rec.Length Then Return rec(i)
        Return ""
    End Function

    ''' <summary>value / weight as plain numeric text, or "-" when either is missing or the weight is 0.</summary>
    Public Function PerUnit(ByVal value As String, ByVal weight As String) As String
        If IsNumeric(value) And IsNumeric(weight) Then
            If CDec(weight) <> 0 Then Return DecText(CDec(value) / CDec(weight))
        End If
        Return "-"
    End Function

    ''' <summary>A Decimal as plain numeric text without trailing zeros (no exponent).</summary>
    Public Function DecText(ByVal x As Decimal) As String
        Return x.ToString("0.############################")
    End Function

    ''' <summary>
    ''' The per-gram values of an ingredient record, in the order of the breakdown row's fields 3-13:
    ''' price (Config1 basis), price (other basis), kcal, fat, fibre, salt, protein, carbohydrate,
    ''' spare 1-3. A raw material's price is its edible-part price (fields 31/32, per field 3 grams),
    ''' or its plain price (2/29) where that is blank; a home-made ingredient holds its values per
    ''' field 11 (1000) grams. "-" where a value is missing.
    ''' </summary>
    Public Function PerGramValues(ByVal rec() As String) As String()
        Dim v(10) As String
        If rec(0).Contains(JikaGenNameIni) Then
            Dim valueFields() As Integer = {10, 34, 15, 17, 19, 21, 23, 25, 27, 29, 31}
            Dim weightFields() As Integer = {11, 11, 16, 18, 20, 22, 24, 26, 28, 30, 32}
            For k As Integer = 0 To 10
                v(k) = PerUnit(RecField(rec, valueFields(k)), RecField(rec, weightFields(k)))
            Next
        Else
            v(0) = PerUnit(If(IsNumeric(RecField(rec, 31)), RecField(rec, 31), RecField(rec, 2)), RecField(rec, 3))
            v(1) = PerUnit(If(IsNumeric(RecField(rec, 32)), RecField(rec, 32), RecField(rec, 29)), RecField(rec, 3))
            Dim valueFields() As Integer = {4, 11, 13, 15, 18, 20, 22, 24, 26}
            For k As Integer = 2 To 10
                v(k) = PerUnit(RecField(rec, valueFields(k - 2)), RecField(rec, valueFields(k - 2) + 1))
            Next
        End If
        Return v
    End Function

    ''' <summary>
    ''' The breakdown row of a recipe entry (ID#name#amount#...) as Form1's pages read it from
    ''' ListBox8/ListBox10: 0 ID, 1 the entry's fourth part, 2 name (home-made with JikaAddWord,
    ''' a deleted one with (削除済)), 3-13 the per-gram values (PerGramValues, "-" for a deleted
    ''' one), 14 grams (given), 15 the ingredient's description.
    ''' </summary>
    Public Function IngRow(ByVal part() As String, ByVal rec() As String, ByVal grams As String) As String
        Dim v() As String
        Dim name As String = part(1)
        Dim note As String = ""
        If rec Is Nothing Then
            v = Enumerable.Repeat("-", 11).ToArray()
            name = name & "(削除済)"
        Else
            v = PerGramValues(rec)
            If rec(0).Contains(JikaGenNameIni) Then
                name = name & JikaAddWord
                note = RecField(rec, 3)
            Else
                note = RecField(rec, 10)
            End If
        End If
        Return part(0) & "," & RecField(part, 3) & "," & name & "," & String.Join(",", v) & "," & grams & "," & note
    End Function

    ''' <summary>
    ''' A home-made ingredient's cost and nutrition per 1000 g of the finished ingredient, from its
    ''' recipe (File6 field 5: ID#name#amount#heading entries joined by "&lt;&gt;") and its
    ''' finished-weight ratio % (budomari). Fills Form1.ListBox8 with one breakdown row per entry,
    ''' whose field 14 is the entry's use per 1000 g before the ratio (amount × 1000 / Σamount), and
    ''' sets StShowGenka1, StShowDai2Genka1, StShowCalory1, StShowFat1, StShowSeni1, StShowShio1,
    ''' StShowTanpaku1, StShowTansui1 and StShowYobi11/21/31 to Σ per-gram value × use / (budomari/100)
    ''' as plain numeric text, or "" when an entry lacks that value (or was deleted).
    ''' </summary>
    Public Sub JikaGenKeisan(ByVal haigo As String, ByVal budomari As Decimal)
        Dim rawLines As List(Of String) = DataLines(File)
        Dim jikaLines As List(Of String) = DataLines(File6)
        Dim entries As List(Of String()) = RecipeEntries(haigo)
        Dim total As Decimal = 0
        For Each part() As String In entries
            If IsNumeric(part(2)) Then total = total + CDec(part(2))
        Next

        Dim sums(10) As Decimal
        Dim missing(10) As Boolean
        If entries.Count = 0 Then missing = Enumerable.Repeat(True, 11).ToArray()
        Form1.ListBox8.Items.Clear()
        For Each part() As String In entries
            Dim grams As String = "-"
            If IsNumeric(part(2)) And total <> 0 Then grams = DecText(CDec(part(2)) * 1000 / total)
            Dim rec() As String = FindIngredient(part(0), part(1), rawLines, jikaLines)
            Dim row As String = IngRow(part, rec, grams)
            Form1.ListBox8.Items.Add(row)
            Dim rowFields() As String = Split(row, ",")
            For k As Integer = 0 To 10
                If IsNumeric(rowFields(3 + k)) And IsNumeric(grams) Then
                    sums(k) = sums(k) + CDec(rowFields(3 + k)) * CDec(grams)
                Else
                    missing(k) = True
                End If
            Next
        Next

        Dim result(10) As String
        For k As Integer = 0 To 10
            If missing(k) Then
                result(k) = ""
            Else
                result(k) = DecText(sums(k) / (budomari / 100))
            End If
        Next
        StShowGenka1 = result(0)
        StShowDai2Genka1 = result(1)
        StShowCalory1 = result(2)
        StShowFat1 = result(3)
        StShowSeni1 = result(4)
        StShowShio1 = result(5)
        StShowTanpaku1 = result(6)
        StShowTansui1 = result(7)
        StShowYobi11 = result(8)
        StShowYobi21 = result(9)
        StShowYobi31 = result(10)
    End Sub

End Module
