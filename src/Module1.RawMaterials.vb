''' <summary>
''' Raw materials (原材料): the procedures that Form1's menus and the raw-material forms share.
''' </summary>
Partial Module Module1

    ''' <summary>
    ''' Deletes the raw material whose field 0 is id from File, after a Yes to the confirmation, and
    ''' sends its image (Dir\IngImage\ID and field 9) to the recycle bin; then reloads Form1's list and
    ''' refreshes the product and home-made ingredient forms (Form3, Form7, Form12, Form13) that are open.
    ''' Recipes that use it keep their entries, which then show as deleted.
    ''' </summary>
    Public Sub GenSakujo(ByVal id As String)
        Try
            If My.Computer.FileSystem.FileExists(File) = False Then
                MsgBox("原材料がまだ登録されていません。(データファイルがありません)")
                Exit Sub
            End If

            Dim Nokori As List(Of String) = SakujoLines(File)
            Dim Kesu As List(Of String()) = SakujoWake(Nokori, id)
            Dim GazouExt As String = ""
            For Each a() As String In Kesu
                If a(9) <> "" Then GazouExt = a(9)
            Next

            If Kesu.Count = 0 Then
                MsgBox("削除する原材料が見つかりません。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If

            If MsgBox("「" & Kesu.Last()(1) & "」を削除してもよろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "削除の確認") <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            DataWrite(File, Nokori)
            GazouSakujo("\IngImage\", id, GazouExt)

            MsgBox("削除しました。", MsgBoxStyle.Information, "お知らせ")

            Genzairyo_Load()
            Seihin_Shokika()
            JikaGen_Shokika()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Makes a free-text entry of a raw-material form safe for the record: ",", "<>" and "#" (the
    ''' separators of records and recipe entries) become full-width, and line breaks become "<br>".
    ''' </summary>
    Public Function GenMojiretsu(ByVal s As String) As String
        s = Replace(s, ",", "，")
        s = Replace(s, "<>", "＜＞")
        s = Replace(s, "#", "＃")
        s = Replace(s, vbCrLf, "<br>")
        s = Replace(s, vbCr, "<br>")
        s = Replace(s, vbLf, "<br>")
        Return s
    End Function

    ''' <summary>
    ''' Checks the entries of the raw-material forms (Form2, Form5) as Form26 checks packaging: name,
    ''' category and tax rate required; the numbers (Pairs: each value and its weight in turn, the
    ''' price first; then the yield) 0 or more; each value with its weight; no weight 0; the yield
    ''' empty or from 1 to 100. Shows the first fault and returns False.
    ''' </summary>
    Public Function GenNyuryoku_Check(ByVal Namae As String, ByVal Bunrui As String, ByVal Zeiritsu As String,
                                      ByVal Pairs() As TextBox, ByVal Budomari As String) As Boolean
        If Namae = "" Then
            MsgBox("原材料名は必ず入力してください。", , "お知らせ")
            Return False
        ElseIf Bunrui = "" Then
            MsgBox("原材料の分類は必ず入力してください。", , "お知らせ")
            Return False
        End If

        Dim Suuji As New List(Of String)
        For Each t In Pairs
            Suuji.Add(t.Text)
        Next
        Suuji.Add(Budomari)
        For Each v In Suuji
            If v = "" Then Continue For
            ' Dots are removed so decimals pass the digit check; "1.2.3" is caught by IsNumeric.
            For Each c As Char In v.Replace(".", "").Replace("．", "")
                If Char.IsDigit(c) = False Then
                    MsgBox("価格などには、0以上の数字以外は入力できません。また、分母の数字には0より大きい数字以外は入力できません", , "お知らせ")
                    Return False
                End If
            Next
            If IsNumeric(v) = False Then
                MsgBox(v & "は、数字ではありません。", , "お知らせ")
                Return False
            End If
        Next

        If Zeiritsu = "" Then
            MsgBox("税率は、必ず入力してください。", , "お知らせ")
            Return False
        End If

        For i = 0 To Pairs.Length - 2 Step 2
            If Pairs(i).Text <> "" And Pairs(i + 1).Text = "" Or Pairs(i).Text = "" And Pairs(i + 1).Text <> "" Then
                MsgBox("価格や栄養成分などの値と、その重量は必ずペアで入力してください", , "お知らせ")
                Return False
            End If
            If Pairs(i + 1).Text <> "" AndAlso CDbl(Pairs(i + 1).Text) = 0 Then
                MsgBox("分母に0は入力できません", , "お知らせ")
                Return False
            End If
        Next

        If Budomari <> "" AndAlso (CDbl(Budomari) > 100 Or CDbl(Budomari) < 1) Then
            MsgBox("歩留まりは、1以上100以下の数字でなくてはなりません。", , "お知らせ")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Fields 29 to 32 of a raw-material record, from the price (in the Config1 basis), the tax rate
    ''' ("8%" or "10%") and the yield (empty = 100): the price in the other tax basis (converted as
    ''' Form26 and Form7.RegisterAsNew.vb convert), the rate as a fraction, and the edible-part price
    ''' (price × 100 / yield) in both bases; prices rounded to 2 places as Form7.RegisterAsNew.vb rounds. An empty
    ''' price leaves the prices empty.
    ''' </summary>
    Public Function GenZei(ByVal Kakaku As String, ByVal Zeiritsu As String, ByVal Budomari As String) As String()
        Dim TaxAdd As Decimal = 0.08
        If Zeiritsu = "10%" Then TaxAdd = 0.1

        Dim OtherBasisPriceText As String = ""
        Dim Kashoku As String = ""
        Dim Kashoku2 As String = ""
        If Kakaku <> "" Then
            Dim OtherBasisPrice As Decimal = 0
            ' At 8%, an entered 100 without tax becomes 108, and an entered 108 with tax 100.
            If Config1 = "税抜き" Or Config1 = "" Then
                OtherBasisPrice = Kakaku + (Kakaku * CDbl(TaxAdd))
            ElseIf Config1 = "税込み" Then
                OtherBasisPrice = Kakaku / CDbl(TaxAdd + 1)
            End If
            Dim Bud As Double = 100
            If Budomari <> "" Then Bud = CDbl(Budomari)
            OtherBasisPriceText = Math.Round(OtherBasisPrice, 2, MidpointRounding.AwayFromZero)
            Kashoku = Math.Round(CDec(Kakaku * 100 / Bud), 2, MidpointRounding.AwayFromZero)
            Kashoku2 = Math.Round(CDec(OtherBasisPrice * 100 / Bud), 2, MidpointRounding.AwayFromZero)
        End If
        Return {OtherBasisPriceText, CStr(TaxAdd), Kashoku, Kashoku2}
    End Function

End Module
