Option Explicit On
Imports System.IO.Compression
Imports System.Text.RegularExpressions
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '商品の修正削除メニュー（リストボックス選択時のコントロール類更新処理）ーーーーーーーーーーーーーーーーーーーーーーーーーー
    Private Sub 商品の修正削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 商品の修正削除ToolStripMenuItem.Click, 訂正削除ToolStripMenuItem.Click

        ' This handles both menu items. It finds the selected product in File2 and fills Form7
        ' from that record, then builds the ingredient, recipe and category lists. Finally it
        ' restores the saved slots and highlights the ones that cannot be matched.
        Try

            ' SelectedItem is an Object. Compared with "" under late binding, an empty selection
            ' (Nothing) counts as equal. So with no selection the message shows and nothing else
            ' runs.
            If ListBox1.SelectedItem = "" Then
                ' Nothing has been opened at this point, but leaving through Exit Sub inside the
                ' Try still runs the Finally block, so all four FileClose calls run even on this
                ' early return.
                Call MsgBox("製品が選択されていません", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If

            ' Every list, tree and dropdown filled below is only ever appended to and never
            ' cleared. The screen must start from its empty state each time this runs.
            Form7.Close()   '商品編集画面を閉じる「Form7」

            ' Product categories are added before the master file is checked, so this list is
            ' filled even when File2 is missing.
            For Each cItr4 As String In ItemBunrui '商品分類
                ' ItemBunrui is a shared list that must be filled before this runs. Its entries
                ' become the choices for the product category, and ComboBox29.Text is later set
                ' from field 13 of the matched record.
                Form7.ComboBox29.Items.Add(cItr4)
            Next

            ' File2 is the product master. Each of its lines is one product record, and field 0 is
            ' the product number used for matching.
            If My.Computer.FileSystem.FileExists(File2) Then    '商品マスター

                ' File number 1 is held for the master file for the whole loop, including all the
                ' nested reads of the other files. The Finally block releases it.
                FileOpen(1, File2, OpenMode.Input)
                ' Lines are read one at a time until a match is found. The Exit Do near the end of
                ' the match block stops the scan, so later lines are never read.
                Do While Not EOF(1)
                    ' StrBuff is not declared in this method. It holds the current raw line, and
                    ' the same text is passed to ItemKeisan before any field is changed.
                    StrBuff = LineInput(1)
                    ' Field positions are fixed. This block reads indices up to 20, so a product
                    ' line with fewer than 21 comma-separated fields throws and goes to the Catch.
                    Dim cItem As String() = Split(StrBuff, ",")

                    ' The selected list entry is also comma-separated, and its first field is the
                    ' product number. Matching is exact text equality on that first field.
                    Dim cItem2 As String() = Split(ListBox1.SelectedItem, ",")

                    ' The comparison uses the raw first field of each line, so a difference in
                    ' spaces or case is a different product.
                    If cItem(0) = cItem2(0) Then

                        ' ItemKeisan receives the line as read, before the "<br>" markers in
                        ' fields 3, 4, 14 and 15 are turned into line breaks.
                        ItemKeisan(StrBuff)

                        ' The form is shown before its fields are filled. A failure later in this
                        ' block leaves it visible with only part of the data.
                        Form7.Show()                                    '処理選択画面
                        ' Activate puts the freshly shown edit screen in front of this form, so
                        ' the user sees it while the rest of the block fills it in.
                        Form7.Activate()                                '画面の前面

                        ' Records are stored one per line and split on commas. Stored text
                        ' therefore uses "<br>" in place of line breaks, and cannot itself contain
                        ' a comma without shifting every later field.
                        cItem(3) = Replace(cItem(3), "<br>", vbCrLf)    '商品説明文
                        ' Field 4 is a second description field and gets the same "<br>" to
                        ' line-break conversion as field 3. Only fields 3, 4, 14 and 15 are
                        ' converted. A "<br>" in any other top-level field, such as 7 or 8, is
                        ' shown as literal text.
                        cItem(4) = Replace(cItem(4), "<br>", vbCrLf)    '商品説明文
                        cItem(14) = Replace(cItem(14), "<br>", vbCrLf)  '販売者メモ
                        cItem(15) = Replace(cItem(15), "<br>", vbCrLf)  '発注日時メモ

                        '商品表示項目ーーーーーーーーーーーーーーーーーーー　最後に"<><><><><><><>”を追加
                        If cItem(19) = "" Then
                            ' Field 19 holds up to seven display entries separated by "<>". An
                            ' empty field becomes seven bare separators, which Split turns into
                            ' eight empty strings, so indices 0 to 6 below all exist.
                            cItem(19) = "<><><><><><><>"

                        ElseIf Regex.IsMatch(cItem(19), "^([^<>]*<>)$") Then
                            ' Each pattern matches a value with exactly n entries, each ending in
                            ' "<>". "$1" keeps the matched text and then appends enough separators
                            ' to reach seven in total. For example, "A<>" matches here and becomes
                            ' "A<><><><><><><>", which splits into "A" followed by seven empty
                            ' strings.
                            cItem(19) = Regex.Replace(cItem(19), "^([^<>]*<>)$", "$1<><><><><><>")

                        ElseIf Regex.IsMatch(cItem(19), "^([^<>]*<>[^<>]*<>)$") Then
                            ' For two entries, such as "A<>B<>", five more separators are added,
                            ' giving seven. The order of the ElseIf tests does not matter, because
                            ' each pattern is anchored at both ends and matches only one separator
                            ' count.
                            cItem(19) = Regex.Replace(cItem(19), "^([^<>]*<>[^<>]*<>)$", "$1<><><><><>")

                        ElseIf Regex.IsMatch(cItem(19), "^([^<>]*<>[^<>]*<>[^<>]*<>)$") Then
                            ' Three entries get four more separators. Because [^<>] excludes both
                            ' angle brackets, an entry that contains a "<br>" marker matches none
                            ' of these patterns. Such a value is not padded and must already hold
                            ' seven separators for indices 0 to 6 to exist.
                            cItem(19) = Regex.Replace(cItem(19), "^([^<>]*<>[^<>]*<>[^<>]*<>)$", "$1<><><><>")

                        ElseIf Regex.IsMatch(cItem(19), "^([^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>)$") Then
                            ' Four entries get three more separators. A value that does not end in
                            ' "<>", such as "A<>B", matches no pattern either. It is split as it
                            ' stands, and if it has fewer than seven elements, reading a missing
                            ' index below throws and goes to the Catch.
                            cItem(19) = Regex.Replace(cItem(19), "^([^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>)$", "$1<><><>")

                        ElseIf Regex.IsMatch(cItem(19), "^([^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>)$") Then
                            ' Five entries get two more separators. The result has seven
                            ' separators and eight elements, with the last two empty.
                            cItem(19) = Regex.Replace(cItem(19), "^([^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>)$", "$1<><>")

                        ElseIf Regex.IsMatch(cItem(19), "^([^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>)$") Then
                            ' Six entries get one more separator. A value that already has seven
                            ' separators matches none of the branches and passes through
                            ' unchanged.
                            cItem(19) = Regex.Replace(cItem(19), "^([^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>[^<>]*<>)$", "$1<>")

                        End If
                        ' After the padding above, this array has eight elements. Index 7 is never
                        ' read.
                        Dim cItem10 As String() = Split(cItem(19), "<>")
                        ' Fields 7 and 8 are copied as raw text without "<br>" conversion.
                        Form7.TextBox51.Text = cItem(7)             '模擬所得率1
                        Form7.TextBox52.Text = cItem(8)             '模擬所得率2
                        ' Field 9 is shown as it is stored, and it is also the part joined onto
                        ' the product number to form the image path below.
                        Form7.TextBox53.Text = cItem(9)             '画像ファイル名
                        If cItem(9) <> "" Then                      '画像があれば
                            ' The path joins the product number and field 9 directly, with no
                            ' separator between them. The same path is rebuilt near the end to
                            ' load the picture, so the two must stay in step.
                            Form7.TextBox54.Text = Dir & "\ItemsImage\" & cItem(0) & cItem(9) '画像保存場所
                        End If
                        ' Field 12 is either "%" or "g". Any other value leaves both radio buttons
                        ' as they were.
                        If cItem(12) = "%" Then
                            ' Field 12 is compared as exact, case-sensitive text.
                            Form7.RadioButton1.Checked = True       '単位　％の時
                        ElseIf cItem(12) = "g" Then
                            Form7.RadioButton2.Checked = True       '単位　g,ml,kgの時
                        End If
                        ' Each dropdown gets an empty first item before the real entries, so a
                        ' slot can be set back to blank.
                        Form7.ComboBox1.Items.Add("")               '配合,ペア種１
                        ' Twenty ingredient slots are filled here: ComboBox1 to ComboBox15 are
                        ' slots 1 to 15, and ComboBox15_1 to ComboBox15_5 are slots 16 to 20.
                        ' Because the blank entry is added first, it sits at index 0, ahead of
                        ' every ListBox3 entry.
                        Form7.ComboBox2.Items.Add("")               '配合,ペア種２
                        Form7.ComboBox3.Items.Add("")               '配合,ペア種３
                        Form7.ComboBox4.Items.Add("")               '配合,ペア種４
                        Form7.ComboBox5.Items.Add("")               '配合,ペア種５
                        Form7.ComboBox6.Items.Add("")               '配合,ペア種６
                        Form7.ComboBox7.Items.Add("")               '配合,ペア種７
                        Form7.ComboBox8.Items.Add("")               '配合,ペア種８
                        Form7.ComboBox9.Items.Add("")               '配合,ペア種９
                        Form7.ComboBox10.Items.Add("")              '配合,ペア種１０
                        Form7.ComboBox11.Items.Add("")              '配合,ペア種１１
                        Form7.ComboBox12.Items.Add("")              '配合,ペア種１２
                        Form7.ComboBox13.Items.Add("")              '配合,ペア種１３
                        Form7.ComboBox14.Items.Add("")              '配合,ペア種１４
                        Form7.ComboBox15.Items.Add("")              '配合,ペア種１５
                        Form7.ComboBox15_1.Items.Add("")              '配合,ペア種１６
                        Form7.ComboBox15_2.Items.Add("")              '配合,ペア種１７
                        Form7.ComboBox15_3.Items.Add("")              '配合,ペア種１８
                        Form7.ComboBox15_4.Items.Add("")              '配合,ペア種１９
                        Form7.ComboBox15_5.Items.Add("")              '配合,ペア種２０
                        ' ComboBox16 to ComboBox27 are the twelve packaging slots. They later
                        ' receive the same ListBox3 entries as the ingredient slots, not the
                        ' recipe list.
                        Form7.ComboBox16.Items.Add("")              '包装　コンビネーション１
                        Form7.ComboBox17.Items.Add("")              '包装　コンビネーション２
                        Form7.ComboBox18.Items.Add("")              '包装　コンビネーション３
                        Form7.ComboBox19.Items.Add("")              '包装　コンビネーション４
                        Form7.ComboBox20.Items.Add("")              '包装　コンビネーション５
                        Form7.ComboBox21.Items.Add("")              '包装　コンビネーション６
                        Form7.ComboBox22.Items.Add("")              '包装　コンビネーション７
                        Form7.ComboBox23.Items.Add("")              '包装　コンビネーション８
                        Form7.ComboBox24.Items.Add("")              '包装　コンビネーション９
                        Form7.ComboBox25.Items.Add("")              '包装　コンビネーション１０
                        Form7.ComboBox26.Items.Add("")              '包装　コンビネーション１１
                        Form7.ComboBox27.Items.Add("")              '包装　コンビネーション１２
                        ' ComboBox31 to ComboBox35 are the five extras slots. After this blank
                        ' entry, their items come from ListBox6, the recipe list, each with
                        ' HouAddWord appended.
                        Form7.ComboBox31.Items.Add("")              '包装　おまけ１
                        Form7.ComboBox32.Items.Add("")              '包装　おまけ２
                        Form7.ComboBox33.Items.Add("")              '包装　おまけ３
                        Form7.ComboBox34.Items.Add("")              '包装　おまけ４
                        Form7.ComboBox35.Items.Add("")              '包装　おまけ５
                        ' These text fields are assigned after the conversion above, so the
                        ' description boxes receive real line breaks in place of the stored "<br>"
                        ' markers.
                        Form7.TextBox1.Text = cItem(1)              '商品名
                        Form7.TextBox2.Text = cItem(2)              '商品名よみがな
                        Form7.TextBox3.Text = cItem(3)              '商品説明文
                        Form7.TextBox4.Text = cItem(4)              '商品説明文
                        ' Field 13 is set as text after the ItemBunrui entries have been added at
                        ' the start of the method. What the box shows for a value not in that list
                        ' depends on the box's style, which is not set here.
                        Form7.ComboBox29.Text = cItem(13)           '商品分類
                        Form7.TextBox55.Text = cItem(14)            '製造者メモ
                        Form7.TextBox56.Text = cItem(15)            '発注日時メモ
                        ' Only indices 0 to 6 get line breaks restored, matching the seven entries
                        ' guaranteed by the padding.
                        cItem10(0) = Replace(cItem10(0), "<br>", vbCrLf)    '原材料１
                        cItem10(1) = Replace(cItem10(1), "<br>", vbCrLf)    '原材料２
                        cItem10(2) = Replace(cItem10(2), "<br>", vbCrLf)    '原材料３
                        cItem10(3) = Replace(cItem10(3), "<br>", vbCrLf)    '原材料４
                        cItem10(4) = Replace(cItem10(4), "<br>", vbCrLf)    '原材料５
                        cItem10(5) = Replace(cItem10(5), "<br>", vbCrLf)    '原材料６（画像用）
                        cItem10(6) = Replace(cItem10(6), "<br>", vbCrLf)    '原材料６（追加語句）
                        ' The mapping is not in textbox order. Indices 0, 1 and 2 go to TextBox58
                        ' to 60, 3 to TextBox61, 4 to TextBox62, 5 to TextBox63 and 6 to
                        ' TextBox64.
                        Form7.TextBox58.Text = cItem10(0)           '1.生協コア（原材料）１　商品認証
                        Form7.TextBox59.Text = cItem10(1)           '2.生協コア（原材料）２　畑作農家
                        Form7.TextBox60.Text = cItem10(2)           '3.生協コア（原材料）３　学校給食
                        Form7.TextBox63.Text = cItem10(5)           '原材料（画像用）
                        Form7.TextBox64.Text = cItem10(6)           '原材料（追加語句）
                        Form7.TextBox61.Text = cItem10(3)           '5...2つ目以降の記号に該当するコア（原材料）
                        ' ConfigData_Read refreshes the settings values, including Config4 split
                        ' just below and Config1 used for the tax label further down. Both must be
                        ' read after this call for the current settings to apply.
                        Call ConfigData_Read()                                          '初期設定値の読み込み
                        ' Config4 is split on the same "<>" separator used by field 19.
                        Dim cItemBvv As String() = Split(Config4, "<>")                 'コア（原材料）の表示順
                        Form7.TextBox62.Text = cItem10(4)           '☆印
                        '商品表示項目ーーーーーーーーーーーーーーーEND


                        '個人出荷者商品ーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーー
                        If My.Computer.FileSystem.FileExists(File) Then     '個人出荷者作成商品

                            ' File number 2 is opened only while file number 1 is still open. Each
                            ' line of File must have at least 18 comma-separated fields, because
                            ' index 17 is read. A shorter line throws and ends the whole method in
                            ' the Catch.
                            FileOpen(2, File, OpenMode.Input)
                            Do While Not EOF(2)
                                IngStrBuff = LineInput(2)
                                Dim PerItem As String() = Split(IngStrBuff, ",")

                                ' The split between ListBox1 and ListBox2 is made only on whether
                                ' field 6 is empty. Both lists use the same four-part
                                ' "field6,id,name,category" entry, so later code can split either
                                ' one in the same way.
                                If PerItem(6) <> "" Then
                                    ' The first element of the entry is field 6 itself, so entries
                                    ' in ListBox2 begin with an empty element followed by the
                                    ' comma.
                                    Form7.ListBox1.Items.Add(PerItem(6) & "," & PerItem(0) & "," & PerItem(1) & "," & PerItem(17))

                                Else
                                    Form7.ListBox2.Items.Add(PerItem(6) & "," & PerItem(0) & "," & PerItem(1) & "," & PerItem(17))

                                End If

                            Loop
                        End If
                        ' File6 is read after File, so within each list its entries come after
                        ' those from File.
                        If My.Computer.FileSystem.FileExists(File6) Then     '法人出荷者作成商品

                            ' File6 uses a different layout: id in 0, name in 1, the sorting field
                            ' in 2 and the category in 13. It is rebuilt into the same four-part
                            ' entry as File, and its lines need at least 14 fields.
                            FileOpen(22, File6, OpenMode.Input)
                            Do While Not EOF(22)
                                IngStrBuff = LineInput(22)
                                Dim JikaGenItem As String() = Split(IngStrBuff, ",")

                                ' As with File, a non-empty sorting field sends the entry to
                                ' ListBox1 and an empty one to ListBox2, with the empty field as
                                ' the first element.
                                If JikaGenItem(2) <> "" Then
                                    Form7.ListBox1.Items.Add(JikaGenItem(2) & "," & JikaGenItem(0) & "," & JikaGenItem(1) & "," & JikaGenItem(13))

                                Else
                                    Form7.ListBox2.Items.Add(JikaGenItem(2) & "," & JikaGenItem(0) & "," & JikaGenItem(1) & "," & JikaGenItem(13))

                                End If

                            Loop
                        End If
                        ' cItl is a String, so each list item is converted to text when assigned,
                        ' before it is added to ListBox3.
                        Dim cItl As String = ""
                        ' ListBox3 receives all ListBox1 entries first and then all ListBox2
                        ' entries. The ingredient dropdowns and trees below follow this order.
                        For Each cIte In Form7.ListBox1.Items                       '登録原材料リストBf.

                            cItl = cIte
                            ' ListBox3 becomes the single source for all 32 slot combo boxes and
                            ' 32 ingredient trees. An entry that appears in both File and File6 is
                            ' added twice and shows up twice everywhere.
                            Form7.ListBox3.Items.Add(cItl)

                        Next
                        For Each cIte In Form7.ListBox2.Items                       '登録原材料リストBf.

                            cItl = cIte
                            Form7.ListBox3.Items.Add(cItl)

                        Next
                        ' File12 is opened on file number 23, which the Finally block also closes.
                        ' If File12 is missing, ListBox6 stays empty and the extras slots get only
                        ' their blank entry.
                        If My.Computer.FileSystem.FileExists(File12) Then   '自由なレシピ原型

                            ' File12 recipe lines need at least eight fields: id in 0, name in 1,
                            ' sorting field in 2 and category in 7. They use the same four-part
                            ' entry layout as the ingredient lists.
                            FileOpen(23, File12, OpenMode.Input)
                            Do While Not EOF(23)
                                IngStrBuff = LineInput(23)
                                Dim PkgItem As String() = Split(IngStrBuff, ",")

                                ' A recipe with a non-empty field 2 goes to ListBox4, otherwise to
                                ' ListBox5. ListBox6 then takes ListBox4 entries first.
                                If PkgItem(2) <> "" Then
                                    Form7.ListBox4.Items.Add(PkgItem(2) & "," & PkgItem(0) & "," & PkgItem(1) & "," & PkgItem(7))

                                Else
                                    Form7.ListBox5.Items.Add(PkgItem(2) & "," & PkgItem(0) & "," & PkgItem(1) & "," & PkgItem(7))

                                End If

                            Loop
                        End If

                        ' cItl2 plays the same role for recipes that cItl plays for ingredients.
                        Dim cItl2 As String = ""
                        ' ListBox6 gets ListBox4 entries before ListBox5 entries, and this order
                        ' carries into the extras dropdowns and packaging trees.
                        For Each cIte In Form7.ListBox4.Items                         '登録原材料リストBf.

                            cItl2 = cIte
                            Form7.ListBox6.Items.Add(cItl2)

                        Next
                        For Each cIte In Form7.ListBox5.Items                         '登録原材料リストBf.

                            cItl2 = cIte
                            Form7.ListBox6.Items.Add(cItl2)

                        Next
                        ' The trees receive only their top-level category nodes here. Their child
                        ' nodes are added per entry in the ListBox3 loop below, which relies on
                        ' these nodes already existing.
                        Dim Ite As String = ""
                        ' Each of the 32 ingredient trees gets one top-level node per GenBunrui
                        ' entry, in GenBunrui order. That position is used later as the node
                        ' index.
                        For Each Ite In GenBunrui

                            ' TreeView1 to TreeView32 match in number the 32 combo boxes that
                            ' receive ListBox3 entries: 20 ingredient slots and 12 packaging
                            ' slots.
                            Form7.TreeView1.Nodes.Add(Ite)         '配合，ペア分類１

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView2.Nodes.Add(Ite)         '配合，ペア分類２

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView3.Nodes.Add(Ite)         '配合，ペア分類３

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView4.Nodes.Add(Ite)         '配合，ペア分類４

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView5.Nodes.Add(Ite)         '配合，ペア分類５

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView6.Nodes.Add(Ite)         '配合，ペア分類６

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView7.Nodes.Add(Ite)         '配合，ペア分類７

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView8.Nodes.Add(Ite)         '配合，ペア分類８

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView9.Nodes.Add(Ite)         '配合，ペア分類９

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView10.Nodes.Add(Ite)         '配合，ペア分類１０

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView11.Nodes.Add(Ite)         '配合，ペア分類１１

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView12.Nodes.Add(Ite)         '配合，ペア分類１２

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView13.Nodes.Add(Ite)         '配合，ペア分類１３

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView14.Nodes.Add(Ite)         '配合，ペア分類１４

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView15.Nodes.Add(Ite)         '配合，ペア分類１５

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView16.Nodes.Add(Ite)         '配合，ペア分類１６

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView17.Nodes.Add(Ite)         '配合，ペア分類１７

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView18.Nodes.Add(Ite)         '配合，ペア分類１８

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView19.Nodes.Add(Ite)         '配合，ペア分類１９

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView20.Nodes.Add(Ite)         '配合，ペア分類２０

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView21.Nodes.Add(Ite)         '配合，ペア分類２１

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView22.Nodes.Add(Ite)         '配合，ペア分類２２

                        Next
                        For Each Ite In GenBunrui

                            ' Every tree gets the same category nodes in the same order, so a
                            ' given GenBunrui position points to the same category in each of the
                            ' 32 trees.
                            Form7.TreeView23.Nodes.Add(Ite)         '配合，ペア分類２3

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView24.Nodes.Add(Ite)         '配合，ペア分類２4

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView25.Nodes.Add(Ite)         '配合，ペア分類２5

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView26.Nodes.Add(Ite)         '配合，ペア分類２6

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView27.Nodes.Add(Ite)         '配合，ペア分類２7

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView28.Nodes.Add(Ite)         '配合，ペア分類２8

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView29.Nodes.Add(Ite)         '配合，ペア分類２9

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView30.Nodes.Add(Ite)         '配合，ペア分類３0

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView31.Nodes.Add(Ite)         '配合，ペア分類３1

                        Next
                        For Each Ite In GenBunrui

                            Form7.TreeView32.Nodes.Add(Ite)         '配合，ペア分類３2

                        Next

                        ' TreeView33 to TreeView37 match in number the five extras combo boxes,
                        ' and their top-level nodes come from PkgBunrui instead of GenBunrui.
                        Dim ite2 As String = ""
                        For Each ite2 In PkgBunrui

                            ' These top-level nodes must exist before the ListBox6 loop below,
                            ' which adds children by position.
                            Form7.TreeView33.Nodes.Add(ite2)         '包装，分類A

                        Next
                        For Each ite2 In PkgBunrui

                            Form7.TreeView34.Nodes.Add(ite2)         '包装，分類B

                        Next
                        For Each ite2 In PkgBunrui

                            Form7.TreeView35.Nodes.Add(ite2)         '包装，分類C

                        Next
                        For Each ite2 In PkgBunrui

                            Form7.TreeView36.Nodes.Add(ite2)         '包装，分類D

                        Next
                        For Each ite2 In PkgBunrui

                            Form7.TreeView37.Nodes.Add(ite2)         '包装，分類E

                        Next

                        ' Each ListBox3 entry is processed once and added to all 32 combo boxes
                        ' and all 32 trees. An entry with fewer than four comma-separated parts
                        ' throws when index 3 is read.
                        For Each cItlB As String In Form7.ListBox3.Items   '登録原材料リストB
                            ' An entry is "field,id,name,category", so index 1 is the id, 2 the
                            ' name and 3 the category. The name is changed in place here so that
                            ' the suffixed form reaches every combo box and tree below.
                            Dim cIte As String() = Split(cItlB, ",")

                            ' The test finds a capital "J" anywhere in the id, not only at its
                            ' start, and is case-sensitive. For example, both "J10" and "AJ5" get
                            ' the suffix, while "j10" does not.
                            If cIte(1).Contains("J") Then
                                cIte(2) = cIte(2) & JikaAddWord     '事業所自社は追加語句
                            End If
                            ' Every item has the form "id,name" with the optional suffix. When a
                            ' slot is restored later, its text is built in exactly the same way so
                            ' that it matches one of these items.
                            Form7.ComboBox1.Items.Add(cIte(1) & "," & cIte(2))         '配合，ペア種１
                            Form7.ComboBox2.Items.Add(cIte(1) & "," & cIte(2))         '配合，ペア種２
                            Form7.ComboBox3.Items.Add(cIte(1) & "," & cIte(2))         '配合，ペア種３
                            Form7.ComboBox4.Items.Add(cIte(1) & "," & cIte(2))         '配合，ペア種４
                            Form7.ComboBox5.Items.Add(cIte(1) & "," & cIte(2))         '配合，ペア種５

                            Form7.ComboBox6.Items.Add(cIte(1) & "," & cIte(2))         '配合，ペア種６
                            Form7.ComboBox7.Items.Add(cIte(1) & "," & cIte(2))         '配合，ペア種７
                            Form7.ComboBox8.Items.Add(cIte(1) & "," & cIte(2))         '配合，ペア種８
                            Form7.ComboBox9.Items.Add(cIte(1) & "," & cIte(2))         '配合，ペア種９
                            Form7.ComboBox10.Items.Add(cIte(1) & "," & cIte(2))        '配合，ペア種１０

                            Form7.ComboBox11.Items.Add(cIte(1) & "," & cIte(2))        '配合，ペア種１１
                            Form7.ComboBox12.Items.Add(cIte(1) & "," & cIte(2))        '配合，ペア種１２
                            Form7.ComboBox13.Items.Add(cIte(1) & "," & cIte(2))        '配合，ペア種１３
                            Form7.ComboBox14.Items.Add(cIte(1) & "," & cIte(2))        '配合，ペア種１４
                            Form7.ComboBox15.Items.Add(cIte(1) & "," & cIte(2))        '配合，ペア種１５

                            Form7.ComboBox15_1.Items.Add(cIte(1) & "," & cIte(2))        '配合，ペア種１６
                            Form7.ComboBox15_2.Items.Add(cIte(1) & "," & cIte(2))        '配合，ペア種１７
                            Form7.ComboBox15_3.Items.Add(cIte(1) & "," & cIte(2))        '配合，ペア種１８
                            Form7.ComboBox15_4.Items.Add(cIte(1) & "," & cIte(2))        '配合，ペア種１９
                            Form7.ComboBox15_5.Items.Add(cIte(1) & "," & cIte(2))        '配合，ペア種２０

                            ' The packaging slots get ingredient entries, so the "J" suffix rule
                            ' applies to them as well. The packaging restore below appends
                            ' JikaAddWord in the same cases.
                            Form7.ComboBox16.Items.Add(cIte(1) & "," & cIte(2))        '包装,  コンビネーション１
                            Form7.ComboBox17.Items.Add(cIte(1) & "," & cIte(2))        '包装   コンビネーション２
                            Form7.ComboBox18.Items.Add(cIte(1) & "," & cIte(2))        '包装,  コンビネーション３
                            Form7.ComboBox19.Items.Add(cIte(1) & "," & cIte(2))        '包装   コンビネーション４
                            Form7.ComboBox20.Items.Add(cIte(1) & "," & cIte(2))        '包装   コンビネーション５
                            Form7.ComboBox21.Items.Add(cIte(1) & "," & cIte(2))        '包装   コンビネーション６
                            Form7.ComboBox22.Items.Add(cIte(1) & "," & cIte(2))        '包装   コンビネーション７
                            Form7.ComboBox23.Items.Add(cIte(1) & "," & cIte(2))        '包装   コンビネーション８
                            Form7.ComboBox24.Items.Add(cIte(1) & "," & cIte(2))        '包装   コンビネーション９
                            Form7.ComboBox25.Items.Add(cIte(1) & "," & cIte(2))        '包装   コンビネーション１0

                            Form7.ComboBox26.Items.Add(cIte(1) & "," & cIte(2))        '包装   コンビネーション１1
                            Form7.ComboBox27.Items.Add(cIte(1) & "," & cIte(2))        '包装   コンビネーション１2
                            ' Jui must be reset to 0 before each tree's loop. Without the reset,
                            ' the position would run past the last category and pick the wrong
                            ' node or none.
                            Dim Jui As Integer = 0
                            ' The category is matched by exact text. An entry whose category is
                            ' not in GenBunrui still appears in every combo box but in none of the
                            ' trees. If GenBunrui held the same name twice, the entry would be
                            ' added under both nodes.
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    ' Jui always matches the loop position in GenBunrui, and the
                                    ' trees got exactly one top node per GenBunrui entry.
                                    ' Nodes(Jui) is therefore always within range.
                                    Form7.TreeView1.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種１
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    ' This is the same placement as for TreeView1. Each of the 32
                                    ' trees is handled by its own copy of the loop, so a change to
                                    ' the matching rule must be made in every copy.
                                    Form7.TreeView2.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種２
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView3.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種３
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView4.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種４
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView5.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種５
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView6.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種６
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView7.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種７
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView8.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種８
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView9.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種９
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    ' The pattern continues unchanged for every tree up to
                                    ' TreeView32.
                                    Form7.TreeView10.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種１0
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView11.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種11
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView12.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種12
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView13.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種13
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView14.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種14
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView15.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種15
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView16.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種16
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView17.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種17
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView18.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種18
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView19.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種19
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView20.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種20
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView21.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種21
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView22.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種22
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView23.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種23
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView24.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種24
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView25.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種25
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView26.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種26
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView27.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種27
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView28.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種28
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView29.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種29
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView30.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種30
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    Form7.TreeView31.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種31
                                End If
                                Jui = Jui + 1
                            Next
                            Jui = 0
                            For Each cBun As String In GenBunrui         '配合，ペア種分類　

                                If cIte(3) = cBun Then
                                    ' This is the last ingredient tree. After this loop, each of
                                    ' the 32 trees has the entry under its matching category node,
                                    ' or nowhere if the category was not found.
                                    Form7.TreeView32.Nodes(Jui).Nodes.Add(cIte(1) & "," & cIte(2))    '配合，ペア種32
                                End If
                                Jui = Jui + 1
                            Next

                        Next
                        ' cIte2 is declared once outside the loop and reassigned for each recipe
                        ' entry.
                        Dim cIte2 As String()
                        For Each cItl6 As String In Form7.ListBox6.Items   '登録原材料リストB

                            ' A recipe entry is "field,id,name,category". Index 3 is compared
                            ' against PkgBunrui.
                            cIte2 = Split(cItl6, ",")                'レシピ番号、レシピ名称

                            ' HouAddWord is appended to every recipe entry without any test,
                            ' unlike JikaAddWord, which depends on the id. The extras restore
                            ' below appends it unconditionally to match.
                            Form7.ComboBox31.Items.Add(cIte2(1) & "," & cIte2(2) & HouAddWord)         '包装，おまけ1
                            Form7.ComboBox32.Items.Add(cIte2(1) & "," & cIte2(2) & HouAddWord)         '包装，おまけ2
                            Form7.ComboBox33.Items.Add(cIte2(1) & "," & cIte2(2) & HouAddWord)         '包装，おまけ3
                            Form7.ComboBox34.Items.Add(cIte2(1) & "," & cIte2(2) & HouAddWord)         '包装，おまけ4
                            Form7.ComboBox35.Items.Add(cIte2(1) & "," & cIte2(2) & HouAddWord)         '包装，おまけ5
                            Dim Ju As Integer = 0
                            ' Ju plays the role of Jui for PkgBunrui, and is reset to 0 before
                            ' each of the five tree loops.
                            For Each Pkg As String In PkgBunrui           '包装分類

                                If cIte2(3) = Pkg Then
                                    ' A recipe entry whose category is not in PkgBunrui appears in
                                    ' the five extras combo boxes but in none of the five trees.
                                    Form7.TreeView33.Nodes(Ju).Nodes.Add(cIte2(1) & "," & cIte2(2) & HouAddWord)         '包装，おまけTreeView33
                                End If
                                Ju = Ju + 1
                            Next

                            Ju = 0
                            For Each Pkg As String In PkgBunrui           '包装分類

                                If cIte2(3) = Pkg Then
                                    Form7.TreeView34.Nodes(Ju).Nodes.Add(cIte2(1) & "," & cIte2(2) & HouAddWord)         '包装，おまけTreeView34
                                End If
                                Ju = Ju + 1
                            Next

                            Ju = 0
                            For Each Pkg As String In PkgBunrui           '包装分類

                                If cIte2(3) = Pkg Then
                                    Form7.TreeView35.Nodes(Ju).Nodes.Add(cIte2(1) & "," & cIte2(2) & HouAddWord)         '包装，おまけTreeView35
                                End If
                                Ju = Ju + 1
                            Next

                            Ju = 0
                            For Each Pkg As String In PkgBunrui           '包装分類

                                If cIte2(3) = Pkg Then
                                    Form7.TreeView36.Nodes(Ju).Nodes.Add(cIte2(1) & "," & cIte2(2) & HouAddWord)         '包装，おまけTreeView36
                                End If
                                Ju = Ju + 1
                            Next

                            Ju = 0
                            For Each Pkg As String In PkgBunrui           '包装分類

                                If cIte2(3) = Pkg Then
                                    Form7.TreeView37.Nodes(Ju).Nodes.Add(cIte2(1) & "," & cIte2(2) & HouAddWord)         '包装，おまけTreeView37
                                End If
                                Ju = Ju + 1
                            Next
                        Next

                        '以上、ListBox表示項目ーーーーーーーーーーーーーーーーEND

                        '原材料部分ーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーー

                        'コア種１ーーーー①　原材料部分ーーーーーーーーー
                        If cItem(5) <> "" Then
                            ' Field 5 holds up to 20 ingredient slots separated by "<>", each
                            ' "id#name#value#kind". A slot must have at least four "#" parts.
                            ' Slots after the 20th have no branch and are ignored. An empty field
                            ' 5 leaves all ingredient slots blank.
                            Dim cItemCvv As String() = Split(cItem(5), "<>")                       'コア種１ーーーー①　原材料部分

                            ' The counter is raised before it is tested, so the first slot is
                            ' number 1.
                            Dim cItemCv As Integer = 0                                              '1.コアＡからに番目を代入する
                            ' The counter decides which slot controls receive each entry. A stored
                            ' list with fewer than 20 entries leaves the remaining slots at their
                            ' blank state.
                            For Each cItemC As String In cItemCvv

                                cItemCv = cItemCv + 1
                                ' An empty entry, such as one produced by a trailing "<>" in field
                                ' 5, splits into a single element. Reading its name part then
                                ' throws and goes to the Catch, if it falls within the first 20
                                ' slots.
                                Dim cItem4 As String() = Split(cItemC, "#")     'レコード

                                If cItemCv = 1 Then
                                    ' This repeats the "J" test used when the items were built, so
                                    ' a stored id such as "J10" with name "Soy" becomes "J10,Soy"
                                    ' followed by JikaAddWord. That matches the list item exactly.
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox1.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種１
                                    Else
                                        Form7.ComboBox1.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種１
                                    End If

                                    ' Slot n's value box is TextBox(n+4) for slots 1 to 15. For
                                    ' example, slot 1 uses TextBox5 and slot 15 uses TextBox19.
                                    ' HaigoKind follows the slot number directly.
                                    Form7.TextBox5.Text = cItem4(2)         '配合，値１
                                    Form7.HaigoKind1.Text = cItem4(3)       '配合，種類１
                                    ' The combo box text was just built as "id,name", so it always
                                    ' contains a comma. This test can only pass if the combo box
                                    ' does not keep text that matches none of its items. The
                                    ' yellow background therefore marks a slot that has a stored
                                    ' value but whose entry is not among the loaded items.
                                    If Form7.ComboBox1.Text = "" And Form7.TextBox5.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox1.BackColor = Color.Yellow
                                    End If
                                End If
                                ' Slot 2 fills ComboBox2, TextBox6 and HaigoKind2. Only one If in
                                ' this chain can match on each pass, because the counter has a
                                ' single value.
                                If cItemCv = 2 Then
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox2.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種２
                                    Else
                                        Form7.ComboBox2.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種２
                                    End If

                                    Form7.TextBox6.Text = cItem4(2)         '配合，値２
                                    Form7.HaigoKind2.Text = cItem4(3)       '配合，種類２
                                    If Form7.ComboBox2.Text = "" And Form7.TextBox6.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox2.BackColor = Color.Yellow
                                    End If
                                End If
                                If cItemCv = 3 Then
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox3.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種３
                                    Else
                                        Form7.ComboBox3.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種３
                                    End If

                                    Form7.TextBox7.Text = cItem4(2)         '配合，値３
                                    Form7.HaigoKind3.Text = cItem4(3)       '配合，種類３
                                    If Form7.ComboBox3.Text = "" And Form7.TextBox7.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox3.BackColor = Color.Yellow
                                    End If
                                End If
                                If cItemCv = 4 Then
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox4.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種４
                                    Else
                                        Form7.ComboBox4.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種４
                                    End If

                                    Form7.TextBox8.Text = cItem4(2)         '配合，値４
                                    Form7.HaigoKind4.Text = cItem4(3)       '配合，種類４
                                    If Form7.ComboBox4.Text = "" And Form7.TextBox8.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox4.BackColor = Color.Yellow
                                    End If
                                End If
                                ' Slot 5 fills ComboBox5, TextBox9 and HaigoKind5, with the same
                                ' highlight test on the value box.
                                If cItemCv = 5 Then
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox5.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種５
                                    Else
                                        Form7.ComboBox5.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種５
                                    End If

                                    Form7.TextBox9.Text = cItem4(2)         '配合，値５
                                    Form7.HaigoKind5.Text = cItem4(3)       '配合，種類５
                                    If Form7.ComboBox5.Text = "" And Form7.TextBox9.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox5.BackColor = Color.Yellow
                                    End If
                                End If
                                If cItemCv = 6 Then
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox6.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種６
                                    Else
                                        Form7.ComboBox6.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種６
                                    End If

                                    Form7.TextBox10.Text = cItem4(2)         '配合，値６
                                    Form7.HaigoKind6.Text = cItem4(3)       '配合，種類６
                                    If Form7.ComboBox6.Text = "" And Form7.TextBox10.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox6.BackColor = Color.Yellow
                                    End If
                                End If
                                If cItemCv = 7 Then
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox7.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種７
                                    Else
                                        Form7.ComboBox7.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種７
                                    End If

                                    Form7.TextBox11.Text = cItem4(2)         '配合，値７
                                    Form7.HaigoKind7.Text = cItem4(3)       '配合，種類７
                                    If Form7.ComboBox7.Text = "" And Form7.TextBox11.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox7.BackColor = Color.Yellow
                                    End If
                                End If
                                ' Slot 8 uses TextBox12, following the n+4 rule: 8 plus 4 gives
                                ' 12.
                                If cItemCv = 8 Then
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox8.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種８
                                    Else
                                        Form7.ComboBox8.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種８
                                    End If

                                    Form7.TextBox12.Text = cItem4(2)         '配合，値８
                                    Form7.HaigoKind8.Text = cItem4(3)       '配合，種類８
                                    If Form7.ComboBox8.Text = "" And Form7.TextBox12.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox8.BackColor = Color.Yellow
                                    End If
                                End If
                                If cItemCv = 9 Then
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox9.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種９
                                    Else
                                        Form7.ComboBox9.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種９
                                    End If

                                    Form7.TextBox13.Text = cItem4(2)         '配合，値９
                                    Form7.HaigoKind9.Text = cItem4(3)       '配合，種類９
                                    If Form7.ComboBox9.Text = "" And Form7.TextBox13.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox9.BackColor = Color.Yellow
                                    End If
                                End If
                                If cItemCv = 10 Then
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox10.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種１0
                                    Else
                                        Form7.ComboBox10.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種１0
                                    End If

                                    Form7.TextBox14.Text = cItem4(2)         '配合，値１0
                                    Form7.HaigoKind10.Text = cItem4(3)       '配合，種類１0
                                    If Form7.ComboBox10.Text = "" And Form7.TextBox14.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox10.BackColor = Color.Yellow
                                    End If
                                End If
                                ' Slot 11 uses TextBox15, since 11 plus 4 gives 15.
                                If cItemCv = 11 Then
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox11.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種１1
                                    Else
                                        Form7.ComboBox11.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種１1
                                    End If

                                    Form7.TextBox15.Text = cItem4(2)         '配合，値１1
                                    Form7.HaigoKind11.Text = cItem4(3)       '配合，種類１1
                                    If Form7.ComboBox11.Text = "" And Form7.TextBox15.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox11.BackColor = Color.Yellow
                                    End If
                                End If
                                If cItemCv = 12 Then
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox12.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種１2
                                    Else
                                        Form7.ComboBox12.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種１2
                                    End If

                                    Form7.TextBox16.Text = cItem4(2)         '配合，値１2
                                    Form7.HaigoKind12.Text = cItem4(3)       '配合，種類１2
                                    If Form7.ComboBox12.Text = "" And Form7.TextBox16.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox12.BackColor = Color.Yellow
                                    End If
                                End If
                                If cItemCv = 13 Then
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox13.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種１3
                                    Else
                                        Form7.ComboBox13.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種１3
                                    End If

                                    Form7.TextBox17.Text = cItem4(2)         '配合，値１3
                                    Form7.HaigoKind13.Text = cItem4(3)       '配合，種類１3
                                    If Form7.ComboBox13.Text = "" And Form7.TextBox17.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox13.BackColor = Color.Yellow
                                    End If
                                End If
                                If cItemCv = 14 Then
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox14.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種１4
                                    Else
                                        Form7.ComboBox14.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種１4
                                    End If

                                    Form7.TextBox18.Text = cItem4(2)         '配合，値１4
                                    Form7.HaigoKind14.Text = cItem4(3)       '配合，種類１4
                                    If Form7.ComboBox14.Text = "" And Form7.TextBox18.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox14.BackColor = Color.Yellow
                                    End If
                                End If
                                ' Slot 15 is the last one that follows the n+4 rule, and it uses
                                ' TextBox19.
                                If cItemCv = 15 Then
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox15.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種１5
                                    Else
                                        Form7.ComboBox15.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種１5
                                    End If

                                    Form7.TextBox19.Text = cItem4(2)         '配合，値１5
                                    Form7.HaigoKind15.Text = cItem4(3)       '配合，種類１5
                                    If Form7.ComboBox15.Text = "" And Form7.TextBox19.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox15.BackColor = Color.Yellow
                                    End If
                                End If
                                ' Slots 16 to 20 leave the numbering pattern: they use
                                ' ComboBox15_1 to ComboBox15_5 and TextBox19_1 to TextBox19_5,
                                ' while HaigoKind still follows the slot number.
                                If cItemCv = 16 Then
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox15_1.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種１6
                                    Else
                                        Form7.ComboBox15_1.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種１6
                                    End If

                                    Form7.TextBox19_1.Text = cItem4(2)         '配合，値１6
                                    Form7.HaigoKind16.Text = cItem4(3)       '配合，種類１6
                                    If Form7.ComboBox15_1.Text = "" And Form7.TextBox19_1.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox15_1.BackColor = Color.Yellow
                                    End If
                                End If
                                If cItemCv = 17 Then
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox15_2.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種１7
                                    Else
                                        Form7.ComboBox15_2.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種１7
                                    End If

                                    Form7.TextBox19_2.Text = cItem4(2)         '配合，値１7
                                    Form7.HaigoKind17.Text = cItem4(3)       '配合，種類１7
                                    If Form7.ComboBox15_2.Text = "" And Form7.TextBox19_2.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox15_2.BackColor = Color.Yellow
                                    End If
                                End If
                                If cItemCv = 18 Then
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox15_3.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種１8
                                    Else
                                        Form7.ComboBox15_3.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種１8
                                    End If

                                    Form7.TextBox19_3.Text = cItem4(2)         '配合，値１8
                                    Form7.HaigoKind18.Text = cItem4(3)       '配合，種類１8
                                    If Form7.ComboBox15_3.Text = "" And Form7.TextBox19_3.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox15_3.BackColor = Color.Yellow
                                    End If
                                End If
                                If cItemCv = 19 Then
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox15_4.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種１9
                                    Else
                                        Form7.ComboBox15_4.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種１9
                                    End If

                                    Form7.TextBox19_4.Text = cItem4(2)         '配合，値１9
                                    Form7.HaigoKind19.Text = cItem4(3)       '配合，種類１9
                                    If Form7.ComboBox15_4.Text = "" And Form7.TextBox19_4.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox15_4.BackColor = Color.Yellow
                                    End If
                                End If
                                ' This is the last ingredient slot. A 21st or later entry in field
                                ' 5 runs through the loop but matches no branch, so its values are
                                ' not shown and are not checked for missing parts.
                                If cItemCv = 20 Then
                                    If cItem4(0).Contains("J") Then
                                        Form7.ComboBox15_5.Text = cItem4(0) & "," & cItem4(1) & JikaAddWord         '配合，ペア種20
                                    Else
                                        Form7.ComboBox15_5.Text = cItem4(0) & "," & cItem4(1)         '配合，ペア種20
                                    End If

                                    Form7.TextBox19_5.Text = cItem4(2)         '配合，値20
                                    Form7.HaigoKind20.Text = cItem4(3)       '配合，種類20
                                    If Form7.ComboBox15_5.Text = "" And Form7.TextBox19_5.Text <> "" Then     '文字数不足値変更
                                        Form7.ComboBox15_5.BackColor = Color.Yellow
                                    End If
                                End If
                            Next
                        End If
                        '原材料部分ーーーーー

                        '包装部分２

                        If cItem(10) <> "" Then

                            ' Field 10 holds up to 12 packaging slots separated by "<>", each
                            ' "id#name#quantity#size" with at least four parts. Slots after the
                            ' 12th are ignored.
                            Dim cItemCvz As String() = Split(cItem(10), "<>")       'コア種３（代表使用分離のみ..）

                            ' The packaging counter works like the ingredient counter and needs
                            ' the same blank-slot handling. An empty entry from a trailing "<>"
                            ' throws when its name part is read.
                            Dim cItemCz As Integer = 0                              '包装１から人目を代入する
                            For Each cItemCA As String In cItemCvz

                                ' Counting starts at 0 and is raised before the test, so the first
                                ' slot fills ComboBox16.
                                cItemCz = cItemCz + 1
                                ' Each slot is split on "#". A slot that lacks the quantity or
                                ' size part throws when index 2 or 3 is read.
                                Dim cItemCW As String() = Split(cItemCA, "#")           'コア種３のレコード

                                If cItemCz = 1 Then
                                    If cItemCW(0).Contains("J") Then
                                        ' Packaging combo boxes hold ListBox3 entries, so the
                                        ' stored id gets the same "J" suffix test as the
                                        ' ingredient slots. That way the restored text can equal a
                                        ' list item.
                                        Form7.ComboBox16.Text = cItemCW(0) & "," & cItemCW(1) & JikaAddWord     '包装,  コンビネーション１　ケース
                                    Else
                                        Form7.ComboBox16.Text = cItemCW(0) & "," & cItemCW(1)     '包装,  コンビネーション１　ケース
                                    End If

                                    ' Packaging slot n uses TextBox(25+2n) for quantity and
                                    ' TextBox(26+2n) for size. For example, slot 1 gives 27 and
                                    ' 28, slot 6 gives 37 and 38, and slot 12 gives 49 and 50.
                                    Form7.TextBox27.Text = cItemCW(2)         '包装，数量１
                                    Form7.TextBox28.Text = cItemCW(3)         '包装，サイズ１
                                    ' Packaging slots are highlighted only when both quantity and
                                    ' size are filled. This differs from the ingredient slots,
                                    ' which need only the value, and from the extras, which need
                                    ' only the quantity.
                                    If Form7.ComboBox16.Text = "" And Form7.TextBox27.Text <> "" And Form7.TextBox28.Text <> "" Then   '場所未記入で他稼働枠に値が存在する時
                                        Form7.ComboBox16.BackColor = Color.Yellow
                                    End If
                                End If
                                ' Slot 2 uses TextBox29 and TextBox30 under the two-box rule
                                ' above.
                                If cItemCz = 2 Then
                                    If cItemCW(0).Contains("J") Then
                                        Form7.ComboBox17.Text = cItemCW(0) & "," & cItemCW(1) & JikaAddWord     '包装　   コンビネーション２
                                    Else
                                        Form7.ComboBox17.Text = cItemCW(0) & "," & cItemCW(1)     '包装　   コンビネーション２
                                    End If

                                    Form7.TextBox29.Text = cItemCW(2)         '包装，数量２
                                    Form7.TextBox30.Text = cItemCW(3)         '包装，サイズ２
                                    If Form7.ComboBox17.Text = "" And Form7.TextBox29.Text <> "" And Form7.TextBox30.Text <> "" Then   '場所未記入で他稼働枠に値が存在する時
                                        Form7.ComboBox17.BackColor = Color.Yellow
                                    End If
                                End If
                                If cItemCz = 3 Then
                                    If cItemCW(0).Contains("J") Then
                                        Form7.ComboBox18.Text = cItemCW(0) & "," & cItemCW(1) & JikaAddWord     '包装　   コンビネーション３
                                    Else
                                        Form7.ComboBox18.Text = cItemCW(0) & "," & cItemCW(1)     '包装　   コンビネーション３
                                    End If

                                    Form7.TextBox31.Text = cItemCW(2)         '包装，数量３
                                    Form7.TextBox32.Text = cItemCW(3)         '包装，サイズ３
                                    If Form7.ComboBox18.Text = "" And Form7.TextBox31.Text <> "" And Form7.TextBox32.Text <> "" Then   '場所未記入で他稼働枠に値が存在する時
                                        Form7.ComboBox18.BackColor = Color.Yellow
                                    End If
                                End If
                                If cItemCz = 4 Then
                                    If cItemCW(0).Contains("J") Then
                                        Form7.ComboBox19.Text = cItemCW(0) & "," & cItemCW(1) & JikaAddWord     '包装　   コンビネーション４
                                    Else
                                        Form7.ComboBox19.Text = cItemCW(0) & "," & cItemCW(1)     '包装　   コンビネーション４
                                    End If

                                    Form7.TextBox33.Text = cItemCW(2)         '包装，数量４
                                    Form7.TextBox34.Text = cItemCW(3)         '包装，サイズ４
                                    If Form7.ComboBox19.Text = "" And Form7.TextBox33.Text <> "" And Form7.TextBox34.Text <> "" Then   '場所未記入で他稼働枠に値が存在する時
                                        Form7.ComboBox19.BackColor = Color.Yellow
                                    End If
                                End If
                                If cItemCz = 5 Then
                                    If cItemCW(0).Contains("J") Then
                                        Form7.ComboBox20.Text = cItemCW(0) & "," & cItemCW(1) & JikaAddWord     '包装　   コンビネーション５
                                    Else
                                        Form7.ComboBox20.Text = cItemCW(0) & "," & cItemCW(1)     '包装　   コンビネーション５
                                    End If

                                    Form7.TextBox35.Text = cItemCW(2)         '包装，数量５
                                    Form7.TextBox36.Text = cItemCW(3)         '包装，サイズ５
                                    If Form7.ComboBox20.Text = "" And Form7.TextBox35.Text <> "" And Form7.TextBox36.Text <> "" Then   '場所未記入で他稼働枠に値が存在する時
                                        Form7.ComboBox20.BackColor = Color.Yellow
                                    End If
                                End If
                                ' Slot 6 follows the same rule: 25 plus 12 gives TextBox37, and 26
                                ' plus 12 gives TextBox38.
                                If cItemCz = 6 Then
                                    If cItemCW(0).Contains("J") Then
                                        Form7.ComboBox21.Text = cItemCW(0) & "," & cItemCW(1) & JikaAddWord     '包装　   コンビネーション6
                                    Else
                                        Form7.ComboBox21.Text = cItemCW(0) & "," & cItemCW(1)     '包装　   コンビネーション6
                                    End If

                                    Form7.TextBox37.Text = cItemCW(2)         '包装，数量6
                                    Form7.TextBox38.Text = cItemCW(3)         '包装，サイズ6
                                    If Form7.ComboBox21.Text = "" And Form7.TextBox37.Text <> "" And Form7.TextBox38.Text <> "" Then   '場所未記入で他稼働枠に値が存在する時
                                        Form7.ComboBox21.BackColor = Color.Yellow
                                    End If
                                End If
                                If cItemCz = 7 Then
                                    If cItemCW(0).Contains("J") Then
                                        Form7.ComboBox22.Text = cItemCW(0) & "," & cItemCW(1) & JikaAddWord     '包装　   コンビネーション7
                                    Else
                                        Form7.ComboBox22.Text = cItemCW(0) & "," & cItemCW(1)     '包装　   コンビネーション7
                                    End If

                                    Form7.TextBox39.Text = cItemCW(2)         '包装，数量7
                                    Form7.TextBox40.Text = cItemCW(3)         '包装，サイズ7
                                    If Form7.ComboBox22.Text = "" And Form7.TextBox39.Text <> "" And Form7.TextBox40.Text <> "" Then   '場所未記入で他稼働枠に値が存在する時
                                        Form7.ComboBox22.BackColor = Color.Yellow
                                    End If
                                End If

                                If cItemCz = 8 Then
                                    If cItemCW(0).Contains("J") Then
                                        Form7.ComboBox23.Text = cItemCW(0) & "," & cItemCW(1) & JikaAddWord     '包装　   コンビネーション8
                                    Else
                                        Form7.ComboBox23.Text = cItemCW(0) & "," & cItemCW(1)     '包装　   コンビネーション8
                                    End If

                                    Form7.TextBox41.Text = cItemCW(2)         '包装，数量8
                                    Form7.TextBox42.Text = cItemCW(3)         '包装，サイズ8
                                    If Form7.ComboBox23.Text = "" And Form7.TextBox41.Text <> "" And Form7.TextBox42.Text <> "" Then   '場所未記入で他稼働枠に値が存在する時
                                        Form7.ComboBox23.BackColor = Color.Yellow
                                    End If
                                End If

                                If cItemCz = 9 Then
                                    If cItemCW(0).Contains("J") Then
                                        Form7.ComboBox24.Text = cItemCW(0) & "," & cItemCW(1) & JikaAddWord     '包装　   コンビネーション9
                                    Else
                                        Form7.ComboBox24.Text = cItemCW(0) & "," & cItemCW(1)     '包装　   コンビネーション9
                                    End If

                                    Form7.TextBox43.Text = cItemCW(2)         '包装，数量9
                                    Form7.TextBox44.Text = cItemCW(3)         '包装，サイズ9
                                    If Form7.ComboBox24.Text = "" And Form7.TextBox43.Text <> "" And Form7.TextBox44.Text <> "" Then   '場所未記入で他稼働枠に値が存在する時
                                        Form7.ComboBox24.BackColor = Color.Yellow
                                    End If
                                End If

                                ' Slot 10 uses TextBox45 and TextBox46.
                                If cItemCz = 10 Then
                                    If cItemCW(0).Contains("J") Then
                                        Form7.ComboBox25.Text = cItemCW(0) & "," & cItemCW(1) & JikaAddWord     '包装　   コンビネーション10
                                    Else
                                        Form7.ComboBox25.Text = cItemCW(0) & "," & cItemCW(1)     '包装　   コンビネーション10
                                    End If

                                    Form7.TextBox45.Text = cItemCW(2)         '包装，数量10
                                    Form7.TextBox46.Text = cItemCW(3)         '包装，サイズ10
                                    If Form7.ComboBox25.Text = "" And Form7.TextBox45.Text <> "" And Form7.TextBox46.Text <> "" Then   '場所未記入で他稼働枠に値が存在する時
                                        Form7.ComboBox25.BackColor = Color.Yellow
                                    End If
                                End If

                                If cItemCz = 11 Then
                                    If cItemCW(0).Contains("J") Then
                                        Form7.ComboBox26.Text = cItemCW(0) & "," & cItemCW(1) & JikaAddWord     '包装　   コンビネーション11
                                    Else
                                        Form7.ComboBox26.Text = cItemCW(0) & "," & cItemCW(1)     '包装　   コンビネーション11
                                    End If

                                    Form7.TextBox47.Text = cItemCW(2)         '包装，数量11
                                    Form7.TextBox48.Text = cItemCW(3)         '包装，サイズ11
                                    If Form7.ComboBox26.Text = "" And Form7.TextBox47.Text <> "" And Form7.TextBox48.Text <> "" Then   '場所未記入で他稼働枠に値が存在する時
                                        Form7.ComboBox26.BackColor = Color.Yellow
                                    End If
                                End If

                                ' This is the last packaging slot. A 13th or later entry in field
                                ' 10 matches no branch and is not shown.
                                If cItemCz = 12 Then
                                    If cItemCW(0).Contains("J") Then
                                        Form7.ComboBox27.Text = cItemCW(0) & "," & cItemCW(1) & JikaAddWord     '包装　   コンビネーション12
                                    Else
                                        Form7.ComboBox27.Text = cItemCW(0) & "," & cItemCW(1)     '包装　   コンビネーション12
                                    End If

                                    Form7.TextBox49.Text = cItemCW(2)         '包装，数量12
                                    Form7.TextBox50.Text = cItemCW(3)         '包装，サイズ12
                                    If Form7.ComboBox27.Text = "" And Form7.TextBox49.Text <> "" And Form7.TextBox50.Text <> "" Then   '場所未記入で他稼働枠に値が存在する時
                                        Form7.ComboBox27.BackColor = Color.Yellow
                                    End If
                                End If

                            Next
                        End If
                        '包装部分ーーーーーーーーーー

                        '包装部分２

                        If cItem(20) <> "" Then

                            ' Field 20 holds up to 5 extra items, each "id#name#quantity" with at
                            ' least three parts. Slots after the 5th are ignored.
                            Dim cItemCvz As String() = Split(cItem(20), "<>")       'コア種３（代表使用分離のみ..）

                            ' A separate counter with the same name as in the packaging block can
                            ' be declared here, because each lives inside its own If block.
                            Dim cItemCz As Integer = 0                              '包装１から人目を代入する
                            For Each cItemCA As String In cItemCvz

                                cItemCz = cItemCz + 1
                                ' Each extra is split on "#". Only indices 0 to 2 are read, so a
                                ' size part is not needed.
                                Dim cItemCW As String() = Split(cItemCA, "#")           'コア種３のレコード

                                If cItemCz = 1 Then
                                    ' No "J" test is made here. Every restored extra gets
                                    ' HouAddWord, which matches how every ListBox6 entry was given
                                    ' that suffix.
                                    Form7.ComboBox31.Text = cItemCW(0) & "," & cItemCW(1) & HouAddWord     'おまけ　1
                                    ' Extra slot n uses TextBox(64+n) for its quantity, so slot 1
                                    ' uses TextBox65 and slot 5 uses TextBox69. Each extra entry
                                    ' needs at least three "#" parts.
                                    Form7.TextBox65.Text = cItemCW(2)         '数量1
                                    ' The built text always contains a comma and HouAddWord, so
                                    ' this can only be true when the combo box does not keep text
                                    ' that matches none of its items.
                                    If Form7.ComboBox31.Text = "" And Form7.TextBox65.Text <> "" Then   '文字数不足値変更
                                        Form7.ComboBox31.BackColor = Color.Yellow
                                    End If
                                End If
                                If cItemCz = 2 Then
                                    Form7.ComboBox32.Text = cItemCW(0) & "," & cItemCW(1) & HouAddWord     'おまけ　2  
                                    Form7.TextBox66.Text = cItemCW(2)         '数量2  
                                    If Form7.ComboBox32.Text = "" And Form7.TextBox66.Text <> "" Then   '文字数不足値変更
                                        Form7.ComboBox32.BackColor = Color.Yellow
                                    End If
                                End If
                                If cItemCz = 3 Then
                                    Form7.ComboBox33.Text = cItemCW(0) & "," & cItemCW(1) & HouAddWord     'おまけ　3  
                                    Form7.TextBox67.Text = cItemCW(2)         '数量3
                                    If Form7.ComboBox33.Text = "" And Form7.TextBox67.Text <> "" Then   '文字数不足値変更
                                        Form7.ComboBox33.BackColor = Color.Yellow
                                    End If
                                End If
                                If cItemCz = 4 Then
                                    Form7.ComboBox34.Text = cItemCW(0) & "," & cItemCW(1) & HouAddWord     'おまけ　4  
                                    Form7.TextBox68.Text = cItemCW(2)         '数量4
                                    If Form7.ComboBox34.Text = "" And Form7.TextBox68.Text <> "" Then   '文字数不足値変更
                                        Form7.ComboBox34.BackColor = Color.Yellow
                                    End If
                                End If
                                ' This is the last extras slot. A sixth or later entry in field 20
                                ' is not shown.
                                If cItemCz = 5 Then
                                    Form7.ComboBox35.Text = cItemCW(0) & "," & cItemCW(1) & HouAddWord     'おまけ　5
                                    Form7.TextBox69.Text = cItemCW(2)         '数量5  
                                    If Form7.ComboBox35.Text = "" And Form7.TextBox69.Text <> "" Then   '文字数不足値変更
                                        Form7.ComboBox35.BackColor = Color.Yellow
                                    End If
                                End If


                            Next
                        End If
                        '包装部分ーーーーーーーーーー

                        'セレクト枠の広さーーーーーーーーーーーーーーーーーー　最初に一回
                        Dim width1 As Integer = 0
                        ' The widest ComboBox1 item sets the dropdown width of all 32 slot combo
                        ' boxes, which hold the same items. Twenty pixels are added for the scroll
                        ' bar and margins. For example, a longest item measuring 180 pixels gives
                        ' a width of 200.
                        For Each s As String In Form7.ComboBox1.Items
                            ' The measurement uses the combo box's own font, so the width follows
                            ' the font set on the form. Only ComboBox1 is measured, since the
                            ' other 31 slot combo boxes received the same items in the same loop.
                            width1 = Math.Max(width1, TextRenderer.MeasureText(s, Form7.ComboBox1.Font).Width)
                        Next
                        width1 += 20
                        ' The width is only ever increased, never narrowed below what the designer
                        ' set.
                        If Form7.ComboBox1.DropDownWidth < width1 Then
                            ' All 32 widths are set only when ComboBox1 is narrower than the
                            ' measured width. If ComboBox1 is already wide enough, none of the
                            ' others is changed, even if its designer width is smaller.
                            Form7.ComboBox1.DropDownWidth = width1
                            Form7.ComboBox2.DropDownWidth = width1
                            Form7.ComboBox3.DropDownWidth = width1
                            Form7.ComboBox4.DropDownWidth = width1
                            Form7.ComboBox5.DropDownWidth = width1
                            Form7.ComboBox6.DropDownWidth = width1
                            Form7.ComboBox7.DropDownWidth = width1
                            Form7.ComboBox8.DropDownWidth = width1
                            Form7.ComboBox9.DropDownWidth = width1
                            Form7.ComboBox10.DropDownWidth = width1
                            Form7.ComboBox11.DropDownWidth = width1
                            Form7.ComboBox12.DropDownWidth = width1
                            Form7.ComboBox13.DropDownWidth = width1
                            Form7.ComboBox14.DropDownWidth = width1
                            Form7.ComboBox15.DropDownWidth = width1
                            Form7.ComboBox15_1.DropDownWidth = width1
                            Form7.ComboBox15_2.DropDownWidth = width1
                            Form7.ComboBox15_3.DropDownWidth = width1
                            Form7.ComboBox15_4.DropDownWidth = width1
                            Form7.ComboBox15_5.DropDownWidth = width1
                            Form7.ComboBox16.DropDownWidth = width1
                            Form7.ComboBox17.DropDownWidth = width1
                            Form7.ComboBox18.DropDownWidth = width1
                            Form7.ComboBox19.DropDownWidth = width1
                            Form7.ComboBox20.DropDownWidth = width1
                            Form7.ComboBox21.DropDownWidth = width1
                            Form7.ComboBox22.DropDownWidth = width1
                            Form7.ComboBox23.DropDownWidth = width1
                            Form7.ComboBox24.DropDownWidth = width1
                            Form7.ComboBox25.DropDownWidth = width1
                            Form7.ComboBox26.DropDownWidth = width1
                            Form7.ComboBox27.DropDownWidth = width1

                        End If

                        'おまけ　コンボボックス
                        Dim width3 As Integer = 0
                        ' The extras combo boxes share one item list, so ComboBox31 alone decides
                        ' the width for all five, again with 20 pixels added.
                        For Each s As String In Form7.ComboBox31.Items
                            ' With no recipes loaded, only the blank item is measured. Its
                            ' measured width plus 20 then decides whether the extras boxes change.
                            width3 = Math.Max(width3, TextRenderer.MeasureText(s, Form7.ComboBox31.Font).Width)
                        Next
                        width3 += 20
                        ' As above, ComboBox31 alone is compared, and the other four extras boxes
                        ' follow its result.
                        If Form7.ComboBox31.DropDownWidth < width3 Then
                            Form7.ComboBox31.DropDownWidth = width3
                            Form7.ComboBox32.DropDownWidth = width3
                            Form7.ComboBox33.DropDownWidth = width3
                            Form7.ComboBox34.DropDownWidth = width3
                            Form7.ComboBox35.DropDownWidth = width3

                        End If

                        'セレクト枠の広さーーーーーーーーーーーーーーーーーー　END


                        Form7.TextBox20.Text = cItem(6)         '表記単位名　数値trim付き文字列
                        ' Fields 6 and 11 are copied without "<br>" conversion.
                        Form7.TextBox26.Text = cItem(11)        '材料・包装，表記，数値trim付き文字列
                        ' The product number is shown from field 0 of the matched line, which is
                        ' the same text that was compared with the selection.
                        Form7.TextBox21.Text = cItem(0)         '商品番号

                        Form7.TextBox57.Text = cItem(16)        '進行度　
                        ' The rate is compared as exact text. "0.1" shows 10% and "0.08" shows 8%,
                        ' while any other spelling such as "0.10" leaves ComboBox30 unchanged.
                        If cItem(18) = "0.1" Then               '消費税
                            ' The displayed rate is set as text and does not depend on the box's
                            ' item list.
                            Form7.ComboBox30.Text = "10%"
                        ElseIf cItem(18) = "0.08" Then
                            Form7.ComboBox30.Text = "8%"
                        End If

                        ' An empty Config1 is treated the same as tax-exclusive, which makes that
                        ' the default label.
                        If Config1 = "税抜き" Or Config1 = "" Then       '税込表示、　税抜き　初期
                            Form7.Label35.Text = "(税抜き)"
                        Else                                            '税込表示
                            Form7.Label35.Text = "(税込み)"
                        End If

                        ' VB's And does not short-circuit, so the file check also runs when field
                        ' 9 is empty. The whole test is still False in that case, and no picture
                        ' is loaded.
                        If cItem(9) <> "" And My.Computer.FileSystem.FileExists(Dir & "\ItemsImage\" & cItem(0) & cItem(9)) Then   '画像があれば…
                            'PictureBox1に画像を表示
                            Using fs1 As System.IO.FileStream =
                          New System.IO.FileStream(Dir & "\ItemsImage\" & cItem(0) & cItem(9), System.IO.FileMode.Open, System.IO.FileAccess.Read)
                                ' The stream is opened read-only and disposed as soon as the Using
                                ' block ends, right after ImageCopy returns. The image given to
                                ' PictureBox1 must therefore not depend on fs1 staying open.
                                Form7.PictureBox1.Image = ImageCopy(fs1)
                            End Using
                        End If

                        ' Only the first line whose product number matches is used. Later lines
                        ' with the same number in File2 are never read.
                        Exit Do

                    End If

                Loop
            Else

                ' This runs only when File2 does not exist. A file that exists but has no matching
                ' line ends silently without showing Form7.
                Call MsgBox("予期せぬエラー")

            End If


        Catch ex As Exception

            ' Any error in the block, including an index out of range from a short record, slot or
            ' entry, ends processing here with its message. Controls filled before the error keep
            ' their values.
            Call MsgBox(ex.Message)

        Finally
            'ファイルを閉じるーーーーーーーーーーーーーーーーーーーーーーーー
            FileClose(1)    '　商品マスター
            ' These run on every path, including an early exit or an exception, so none of the
            ' four file numbers is left open for the next call.
            FileClose(2)    '　個人原材料
            ' File number 22 is used for File6 and is closed here whether or not that file was
            ' opened.
            FileClose(22)    '　原材料
            ' File number 23 is used for File12. Closing all four numbers here lets the next call
            ' open them again with the same numbers.
            FileClose(23)    '　自由なレシピ原型

        End Try


    End Sub


End Class
