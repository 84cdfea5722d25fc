''' <summary>
''' Home-made ingredients (自家製原材料, File6): the nesting checks run before a recipe is saved, the
''' recalculation of the records that use a changed one, and the deletion of one.
''' </summary>
Partial Module Module1

    '--- Nesting checks ----------------------------------------------------------------------
    ' A home-made ingredient's recipe may hold home-made ingredients down to 5 levels: its own
    ' recipe is level 1, the recipe of a home-made ingredient in it level 2, and so on. The depth
    ' of an ingredient is the number of its recipe levels that hold a home-made ingredient (0 when
    ' its recipe holds raw materials only), so adding a component gives 1 + the component's depth.

    ''' <summary>
    ''' Checks a home-made component (componentID) before it goes into the recipe of selfID ("NoData"
    ''' for a new one): JGC_atta = "yes" when it would make the recipe deeper than 5 levels,
    ''' JGC_SelfContainCheck = "yes" when selfID is used at any level of the component's recipe. The
    ''' flags are only ever set here; the callers clear them.
    ''' </summary>
    Public Sub JikaGenCheck(ByVal componentID As String, ByVal selfID As String)
        JGC_nomore = ""
        Dim lines As List(Of String) = DataLines(File6)
        If 1 + JikaGenKaisou(componentID, selfID, lines, 1) > 5 Then
            JGC_atta = "yes"
        End If
        JGC_nomore = ""
    End Sub

    ''' <summary>
    ''' The check from the other side, for the ingredient being corrected in Form13 (selfID): with its
    ''' new recipe (Form13's rows), JGC_atta = "yes" when some other home-made ingredient that uses it
    ''' would become deeper than 5 levels. An ingredient used at level k of another one's recipe makes
    ''' that one at least k + its own depth deep.
    ''' </summary>
    Public Sub Pre_JikaGenCheck(ByVal selfID As String)
        JGC_nomore = ""
        Dim lines As List(Of String) = DataLines(File6)
        Dim depth As Integer = 0
        For Each row As ComboBox In {Form13.ComboBox1, Form13.ComboBox2, Form13.ComboBox3, Form13.ComboBox4, Form13.ComboBox5,
                                     Form13.ComboBox6, Form13.ComboBox7, Form13.ComboBox8, Form13.ComboBox9, Form13.ComboBox10,
                                     Form13.ComboBox11, Form13.ComboBox12, Form13.ComboBox13, Form13.ComboBox14, Form13.ComboBox15}
            Dim id As String = Split(row.Text, ",")(0)
            If id.Contains("J") Then
                depth = Math.Max(depth, 1 + JikaGenKaisou(id, selfID, lines, 1))
            End If
        Next
        If JikaGenUsedLevel(selfID, selfID, lines, 1) + depth > 5 Then
            JGC_atta = "yes"
        End If
        JGC_nomore = ""
    End Sub

    ''' <summary>
    ''' The depth of the home-made ingredient id (see above), walking its recipe from level; marks
    ''' JGC_SelfContainCheck when selfID is met. Past level 6 the answer is "too deep" whatever it
    ''' is, so the walk stops there (JGC_nomore), which also ends it on a recipe that holds itself.
    ''' </summary>
    Private Function JikaGenKaisou(ByVal id As String, ByVal selfID As String, ByVal lines As List(Of String), ByVal level As Integer) As Integer
        If level > 6 Then
            JGC_nomore = "yes"
        End If
        If JGC_nomore = "yes" Then
            Return 0
        End If
        Dim depth As Integer = 0
        For Each part As String In JikaGenParts(JikaGenRecipe(id, lines))
            If part.Contains("J") Then
                If part = selfID Then
                    JGC_SelfContainCheck = "yes"
                End If
                depth = Math.Max(depth, 1 + JikaGenKaisou(part, selfID, lines, level + 1))
            End If
        Next
        Return depth
    End Function

    ''' <summary>
    ''' The deepest level at which id is used in the recipes of the other home-made ingredients (0 when
    ''' none uses it), leaving out selfID's own record, whose recipe is about to be replaced.
    ''' </summary>
    Private Function JikaGenUsedLevel(ByVal id As String, ByVal selfID As String, ByVal lines As List(Of String), ByVal level As Integer) As Integer
        If level > 6 Then
            JGC_nomore = "yes"
        End If
        If JGC_nomore = "yes" Then
            Return 0
        End If
        Dim used As Integer = 0
        For Each line As String In lines
            Dim f() As String = Split(line, ",")
            If f.Length > 5 AndAlso f(0) <> selfID AndAlso JikaGenParts(f(5)).Contains(id) Then
                used = Math.Max(used, 1 + JikaGenUsedLevel(f(0), selfID, lines, level + 1))
            End If
        Next
        Return used
    End Function

    '--- File6 ---------------------------------------------------------------------------------

    ''' <summary>The recipe (field 5) of the home-made record id, "" when there is none.</summary>
    Private Function JikaGenRecipe(ByVal id As String, ByVal lines As List(Of String)) As String
        For Each line As String In lines
            Dim f() As String = Split(line, ",")
            If f(0) = id And f.Length > 5 Then
                Return f(5)
            End If
        Next
        Return ""
    End Function

    ''' <summary>The IDs of a recipe's entries.</summary>
    Private Function JikaGenParts(ByVal haigo As String) As List(Of String)
        Return RecipeEntries(haigo).Select(Function(p) p(0)).ToList()
    End Function

    '--- Recalculation -------------------------------------------------------------------------

    ''' <summary>
    ''' After the home-made ingredient changedID has been rewritten in File6: recomputes the stored
    ''' cost and nutrition (per 1000 g) of every home-made record that uses it, directly or through
    ''' other home-made ingredients, each after the ones it uses, and writes File6 after each so the
    ''' next calculation reads the new values.
    ''' </summary>
    Public Sub JikaGenKeisan_WhenJikaGenChanged(ByVal changedID As String)
        Try
            Dim lines As List(Of String) = DataLines(File6)

            ' Every user of changedID, and the users of those.
            Dim todo As New List(Of String)
            Dim found As New List(Of String) From {changedID}
            Dim i As Integer = 0
            Do While i < found.Count
                For Each line As String In lines
                    Dim f() As String = Split(line, ",")
                    If f.Length > 5 AndAlso JikaGenParts(f(5)).Contains(found(i)) AndAlso Not found.Contains(f(0)) Then
                        found.Add(f(0))
                        todo.Add(f(0))
                    End If
                Next
                i = i + 1
            Loop

            Do While todo.Count > 0
                ' The next one is one that uses none of those still to do (any one, should the
                ' recipes ever hold a loop).
                Dim id As String = todo(0)
                For Each t As String In todo
                    If Not JikaGenParts(JikaGenRecipe(t, lines)).Any(Function(p) todo.Contains(p)) Then
                        id = t
                        Exit For
                    End If
                Next
                todo.Remove(id)

                For r As Integer = 0 To lines.Count - 1
                    Dim f() As String = Split(lines(r), ",")
                    If f(0) = id And f.Length > 34 Then
                        JikaGenKeisan(f(5), If(f(33) = "", "100", f(33)))
                        f(10) = StShowGenka1
                        f(15) = StShowCalory1
                        f(17) = StShowFat1
                        f(19) = StShowSeni1
                        f(21) = StShowShio1
                        f(23) = StShowTanpaku1
                        f(25) = StShowTansui1
                        f(27) = StShowYobi11
                        f(29) = StShowYobi21
                        f(31) = StShowYobi31
                        f(34) = StShowDai2Genka1
                        lines(r) = Join(f, ",")
                    End If
                Next
                DataWrite(File6, lines)
            Loop
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '--- Deletion ------------------------------------------------------------------------------

    ''' <summary>
    ''' Deletes the home-made ingredient id after asking: its record in File6 and its image, then
    ''' reloads Form1's list and the rows of an open Form3/Form7/Form12/Form13. Recipes that use it keep their
    ''' entry, which then shows as deleted.
    ''' </summary>
    Public Sub JikaGenSakujo(ByVal id As String)
        Try
            Dim lines As List(Of String) = DataLines(File6)
            Dim Kesu As List(Of String()) = SakujoWake(lines, id)
            If id = "" Or Kesu.Count = 0 Then
                MsgBox("削除する自家製原材料が登録されていません。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
            Dim rec() As String = Kesu(0)

            If MsgBox("「" & rec(1) & "」を削除してもよろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "削除の確認") <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            DataWrite(File6, lines)

            ' The image is the ID followed by the extension in field 9.
            If rec.Length > 9 Then
                GazouSakujo("\IngImage\", id, rec(9))
            End If

            Genzairyo_Load()
            Seihin_Shokika()
            JikaGen_Shokika()

            ' The editor showing the deleted ingredient has nothing left to save.
            If Form13.Visible And Form13.TextBox21.Text = id Then
                Form13.Close()
            End If

            MsgBox("削除しました。", MsgBoxStyle.Information, "お知らせ")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
