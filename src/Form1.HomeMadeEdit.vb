' Opens the editing form for a homemade ingredient picked in ListBox2. It finds that ID's record
' in File6 and fills Form13's text boxes, unit radio buttons and image from it. It also rebuilds
' the candidate lists for the ingredient's blend slots. Rows from File and File6 go into ListBox1
' or ListBox2, are merged into ListBox3, and from there fill fifteen slot combo boxes and fifteen
' category trees keyed by GenBunrui. The stored blend list in field 5 is then split and written
' into slots 1 to 15. GenBunrui, JikaAddWord, Dir, File, File6, IngStrBuff and the default Form13
' instance are shared state used here but not declared here.
Imports System.Text
Imports System.IO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles both menu items, so the two entry points behave the same. All work runs inside one
    ''' outer Try, so an error outside the inner file block ends in a single message box instead of
    ''' an unhandled exception.
    ''' </summary>
    Private Sub 自家製原材料の修正削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 自家製原材料の修正削除ToolStripMenuItem.Click, 自家製原材料の修正削除ToolStripMenuItem1.Click

        Try

            ' Bunrui is reused both to fill the category combo and to add the top-level nodes of
            ' every tree, always in GenBunrui order.
            Dim Bunrui As String
            ' s holds the selected list entry split on commas, and s(0) is the ID searched for in
            ' File6.
            Dim s() As String
            Dim strData() As String

            ' With nothing selected, SelectedItem is Nothing, and a VB string comparison treats
            ' Nothing as equal to "", so the no-selection message also appears in that case.
            If ListBox2.SelectedItem = "" Then

                MsgBox("自家製原材料が選択されていません", MsgBoxStyle.Information, "お知らせ")

            Else

                ' Closing the default Form13 instance disposes it, so the next reference to Form13
                ' gets a fresh form whose lists, trees and combos start empty; without this,
                ' repeated edits would pile up duplicate items.
                Form13.Close()

                ' The category combo is filled before the record is found, so it is populated even
                ' when no matching line exists and the form is never shown.
                For Each Bunrui In GenBunrui
                    Form13.ComboBox29.Items.Add(Bunrui)
                Next

                ' The selected entry is expected to start with the ID, for example "J7,..." gives
                ' s(0) = "J7"; only that first part is used for matching.
                s = Split(ListBox2.SelectedItem, ",")

                ' Only IDs containing the letter "J" are edited here; any other ID gets a message
                ' pointing to the ordinary ingredient edit menu and the handler stops before
                ' opening the form.
                If Not s(0).Contains("J") Then
                    MsgBox("原材料は「原材料の修正・削除」から修正または削除してください。", MsgBoxStyle.Information, "お知らせ")
                    Exit Sub
                End If

                ' When File6 is absent, the else branch at the end reports that no homemade
                ' ingredients are registered yet.
                If My.Computer.FileSystem.FileExists(File6) = True Then
                    ' The Finally below closes VB file numbers 2 and 22 whether the search
                    ' succeeds or throws, so a failed read does not leave those numbers open for
                    ' the next call.
                    Try
                        Dim buff As String = ""


                        ' The whole file is read at once as Shift_JIS and closed right away, so
                        ' the later FileOpen on the same path does not run while this reader still
                        ' holds it.
                        Dim objReader As IO.StreamReader = New IO.StreamReader(File6, System.Text.Encoding.GetEncoding("shift_jis"))
                        buff = objReader.ReadToEnd()
                        objReader.Close() '閉じる

                        ' Records are one per line; splitting on vbNewLine leaves an empty last
                        ' element when the file ends with a line break.
                        strData = Split(buff, vbNewLine)

                        Dim line As String = ""
                        ' The loop stops at the first empty line, so the trailing empty element
                        ' ends it cleanly. A blank line in the middle of the file also hides every
                        ' record after it.
                        For Each line In strData

                            If line = "" Then
                                Exit For
                            End If

                            Dim field() As String
                            ' Fields are plain comma-separated with no quoting, so a comma typed
                            ' into a stored text field would shift every later index.
                            field = Split(line, ",")

                            ' Multi-line text is stored with "<br>" in place of line breaks so
                            ' that each record stays on one physical line. Here it is turned back
                            ' into real line breaks for fields 3, 4, 14 and 6.
                            field(3) = Replace(field(3), "<br>", vbNewLine)
                            field(4) = Replace(field(4), "<br>", vbNewLine)
                            ' This runs for every line before the ID test, so any non-empty line
                            ' with fewer than 15 fields throws. The inner Catch then reports it
                            ' and ends the search.
                            field(14) = Replace(field(14), "<br>", vbNewLine)
                            field(6) = Replace(field(6), "<br>", vbNewLine)

                            ' Exact match on the ID. Only the first matching line is used, because
                            ' both exits below leave the loop after it is loaded.
                            If field(0) = s(0) Then

                                ' The form is shown before its controls are filled. An exception
                                ' later in this block leaves it open and partly filled.
                                Form13.Show()
                                Form13.Activate()

                                'ラジオボタンのTabStopをオフにする
                                Form13.RadioButton1.TabStop = False
                                Form13.RadioButton2.TabStop = False

                                ' Fields 7 and 8 go to the quantity boxes, and field 9 is the
                                ' image file name.
                                Form13.TextBox51.Text = field(7) '単位数量
                                Form13.TextBox52.Text = field(8)
                                Form13.TextBox53.Text = field(9) 'イメージファイル名

                                ' The image path is Dir & "\IngImage\" & ID & field 9. For
                                ' example, ID "J7" with field 9 "a.jpg" gives
                                ' Dir\IngImage\J7a.jpg. With no name stored, TextBox54 is left
                                ' empty.
                                If field(9) <> "" Then
                                    Form13.TextBox54.Text = Dir & "\IngImage\" & field(0) & field(9)
                                End If

                                ' Field 12 selects the unit. "%" checks RadioButton1 and "g"
                                ' checks RadioButton2; any other value leaves both unchecked.
                                If field(12) = "%" Then
                                    Form13.RadioButton1.Checked = True
                                ElseIf field(12) = "g" Then
                                    Form13.RadioButton2.Checked = True
                                End If

                                ' Each of the fifteen slot combos gets a blank first item, so a
                                ' slot can be set back to empty from its drop-down.
                                Form13.ComboBox1.Items.Add("")
                                Form13.ComboBox2.Items.Add("")
                                Form13.ComboBox3.Items.Add("")
                                Form13.ComboBox4.Items.Add("")
                                Form13.ComboBox5.Items.Add("")
                                Form13.ComboBox6.Items.Add("")
                                Form13.ComboBox7.Items.Add("")
                                Form13.ComboBox8.Items.Add("")
                                Form13.ComboBox9.Items.Add("")
                                Form13.ComboBox10.Items.Add("")
                                Form13.ComboBox11.Items.Add("")
                                Form13.ComboBox12.Items.Add("")
                                Form13.ComboBox13.Items.Add("")
                                Form13.ComboBox14.Items.Add("")
                                Form13.ComboBox15.Items.Add("")

                                Form13.TextBox1.Text = field(1) '名称
                                Form13.TextBox2.Text = field(2) '栄養
                                Form13.TextBox3.Text = field(3) '説明
                                Form13.TextBox4.Text = field(4) '食味
                                ' Field 13 is the record's category and is shown in the category
                                ' combo filled earlier from GenBunrui.
                                Form13.ComboBox29.Text = field(13) '分類
                                Form13.TextBox55.Text = field(14) 'メモ
                                Form13.TextBox56.Text = field(6) 'ゾーン
                                ' Reading field 33 requires a line of at least 34 fields; a
                                ' shorter matching line throws here and goes to the inner Catch.
                                Form13.TextBox20.Text = field(33)

                                ' File is read line by line through VB file number 2. It holds the
                                ' non-homemade ingredients, which become candidate slot items
                                ' together with the homemade ones.
                                If My.Computer.FileSystem.FileExists(File) = True Then
                                    FileOpen(2, File, OpenMode.Input)

                                    Do Until EOF(2)
                                        IngStrBuff = LineInput(2)
                                        Dim ln() As String
                                        ln = Split(IngStrBuff, ",")

                                        ' Rows with a non-empty column 6 go to ListBox1, all
                                        ' others to ListBox2. Each item is rebuilt as
                                        ' "col6,ID,name,category". Later code reads positions 1, 2
                                        ' and 3 as ID, name and category, so this order must stay
                                        ' in step with that code.
                                        If ln(6) <> "" Then

                                            Form13.ListBox1.Items.Add(ln(6) & "," & ln(0) & "," & ln(1) & "," & ln(17))
                                        Else

                                            Form13.ListBox2.Items.Add(ln(6) & "," & ln(0) & "," & ln(1) & "," & ln(17))
                                        End If
                                    Loop

                                End If

                                If My.Computer.FileSystem.FileExists(File6) = True Then

                                    ' File6 is read again, this time through file number 22, so
                                    ' that the homemade ingredients join the same candidate lists.
                                    ' Here column 2 is the sort key and column 13 the category.
                                    FileOpen(22, File6, OpenMode.Input)

                                    Do Until EOF(22)
                                        IngStrBuff = LineInput(22)
                                        Dim ln() As String
                                        ln = Split(IngStrBuff, ",")

                                        ' Same layout as above, "col2,ID,name,category", so items
                                        ' from both files can be parsed the same way.
                                        If ln(2) <> "" Then

                                            Form13.ListBox1.Items.Add(ln(2) & "," & ln(0) & "," & ln(1) & "," & ln(13))
                                        Else

                                            Form13.ListBox2.Items.Add(ln(2) & "," & ln(0) & "," & ln(1) & "," & ln(13))
                                        End If
                                    Loop

                                End If

                                Dim objbuff2 As String = ""

                                ' ListBox3 becomes the merged candidate list. All ListBox1 items
                                ' come first and all ListBox2 items after, so the combos and trees
                                ' list items with a non-empty first column first.
                                For Each objbuff2 In Form13.ListBox1.Items
                                    Form13.ListBox3.Items.Add(objbuff2)
                                Next

                                For Each objbuff2 In Form13.ListBox2.Items
                                    Form13.ListBox3.Items.Add(objbuff2)
                                Next

                                ' Each of the fifteen trees gets one top-level node per GenBunrui
                                ' entry, in the same order. This keeps node index a below equal to
                                ' the category's position in GenBunrui.
                                For Each Bunrui In GenBunrui
                                    Form13.TreeView1.Nodes.Add(Bunrui)
                                Next

                                For Each Bunrui In GenBunrui
                                    Form13.TreeView2.Nodes.Add(Bunrui)
                                Next

                                For Each Bunrui In GenBunrui
                                    Form13.TreeView3.Nodes.Add(Bunrui)
                                Next

                                For Each Bunrui In GenBunrui
                                    Form13.TreeView4.Nodes.Add(Bunrui)
                                Next

                                For Each Bunrui In GenBunrui
                                    Form13.TreeView5.Nodes.Add(Bunrui)
                                Next

                                For Each Bunrui In GenBunrui
                                    Form13.TreeView6.Nodes.Add(Bunrui)
                                Next

                                For Each Bunrui In GenBunrui
                                    Form13.TreeView10.Nodes.Add(Bunrui)
                                Next

                                For Each Bunrui In GenBunrui
                                    Form13.TreeView11.Nodes.Add(Bunrui)
                                Next

                                For Each Bunrui In GenBunrui
                                    Form13.TreeView12.Nodes.Add(Bunrui)
                                Next

                                For Each Bunrui In GenBunrui
                                    Form13.TreeView13.Nodes.Add(Bunrui)
                                Next

                                For Each Bunrui In GenBunrui
                                    Form13.TreeView14.Nodes.Add(Bunrui)
                                Next

                                For Each Bunrui In GenBunrui
                                    Form13.TreeView15.Nodes.Add(Bunrui)
                                Next

                                For Each Bunrui In GenBunrui
                                    Form13.TreeView16.Nodes.Add(Bunrui)
                                Next

                                For Each Bunrui In GenBunrui
                                    Form13.TreeView17.Nodes.Add(Bunrui)
                                Next

                                For Each Bunrui In GenBunrui
                                    Form13.TreeView18.Nodes.Add(Bunrui)
                                Next

                                ' Each merged item is turned into one "ID,name" entry in every
                                ' slot combo and a child node under its category in every tree.
                                For Each IngItem As String In Form13.ListBox3.Items
                                    Dim LL() As String = Split(IngItem, ",")

                                    ' Homemade IDs get JikaAddWord added to the displayed name.
                                    ' The blend loader below adds the same suffix, so the text it
                                    ' assigns matches these combo items.
                                    If LL(1).Contains("J") Then
                                        LL(2) += JikaAddWord
                                    End If

                                    ' The ingredient being edited is left out of its own candidate
                                    ' lists, so it cannot be chosen as a part of itself.
                                    If s(0) <> LL(1) Then

                                        Form13.ComboBox1.Items.Add(LL(1) & "," & LL(2))
                                        Form13.ComboBox2.Items.Add(LL(1) & "," & LL(2))
                                        Form13.ComboBox3.Items.Add(LL(1) & "," & LL(2))
                                        Form13.ComboBox4.Items.Add(LL(1) & "," & LL(2))
                                        Form13.ComboBox5.Items.Add(LL(1) & "," & LL(2))
                                        Form13.ComboBox6.Items.Add(LL(1) & "," & LL(2))
                                        Form13.ComboBox7.Items.Add(LL(1) & "," & LL(2))
                                        Form13.ComboBox8.Items.Add(LL(1) & "," & LL(2))
                                        Form13.ComboBox9.Items.Add(LL(1) & "," & LL(2))
                                        Form13.ComboBox10.Items.Add(LL(1) & "," & LL(2))
                                        Form13.ComboBox11.Items.Add(LL(1) & "," & LL(2))
                                        Form13.ComboBox12.Items.Add(LL(1) & "," & LL(2))
                                        Form13.ComboBox13.Items.Add(LL(1) & "," & LL(2))
                                        Form13.ComboBox14.Items.Add(LL(1) & "," & LL(2))
                                        Form13.ComboBox15.Items.Add(LL(1) & "," & LL(2))

                                        ' a counts the position in GenBunrui while scanning it, so
                                        ' a match on category g adds the child under top-level
                                        ' node a. An item whose category is not in GenBunrui
                                        ' appears in the combos but in no tree. A category listed
                                        ' twice in GenBunrui gets the child under each matching
                                        ' node.
                                        Dim a As Integer = 0
                                        Dim g As String
                                        For Each g In GenBunrui
                                            If LL(3) = g Then
                                                Form13.TreeView1.Nodes(a).Nodes.Add(LL(1) & "," & LL(2))
                                            End If
                                            a += 1
                                        Next

                                        ' a must be reset to 0 before each tree's scan; otherwise
                                        ' the index would continue from the previous tree and go
                                        ' past its top-level nodes.
                                        a = 0
                                        For Each g In GenBunrui
                                            If LL(3) = g Then
                                                Form13.TreeView2.Nodes(a).Nodes.Add(LL(1) & "," & LL(2))
                                            End If
                                            a += 1
                                        Next

                                        a = 0
                                        For Each g In GenBunrui
                                            If LL(3) = g Then
                                                Form13.TreeView3.Nodes(a).Nodes.Add(LL(1) & "," & LL(2))
                                            End If
                                            a += 1
                                        Next

                                        a = 0
                                        For Each g In GenBunrui
                                            If LL(3) = g Then
                                                Form13.TreeView4.Nodes(a).Nodes.Add(LL(1) & "," & LL(2))
                                            End If
                                            a += 1
                                        Next

                                        a = 0
                                        For Each g In GenBunrui
                                            If LL(3) = g Then
                                                Form13.TreeView5.Nodes(a).Nodes.Add(LL(1) & "," & LL(2))
                                            End If
                                            a += 1
                                        Next

                                        a = 0
                                        For Each g In GenBunrui
                                            If LL(3) = g Then
                                                Form13.TreeView6.Nodes(a).Nodes.Add(LL(1) & "," & LL(2))
                                            End If
                                            a += 1
                                        Next

                                        a = 0
                                        For Each g In GenBunrui
                                            If LL(3) = g Then
                                                Form13.TreeView10.Nodes(a).Nodes.Add(LL(1) & "," & LL(2))
                                            End If
                                            a += 1
                                        Next

                                        a = 0
                                        For Each g In GenBunrui
                                            If LL(3) = g Then
                                                Form13.TreeView11.Nodes(a).Nodes.Add(LL(1) & "," & LL(2))
                                            End If
                                            a += 1
                                        Next

                                        a = 0
                                        For Each g In GenBunrui
                                            If LL(3) = g Then
                                                Form13.TreeView12.Nodes(a).Nodes.Add(LL(1) & "," & LL(2))
                                            End If
                                            a += 1
                                        Next

                                        a = 0
                                        For Each g In GenBunrui
                                            If LL(3) = g Then
                                                Form13.TreeView13.Nodes(a).Nodes.Add(LL(1) & "," & LL(2))
                                            End If
                                            a += 1
                                        Next

                                        a = 0
                                        For Each g In GenBunrui
                                            If LL(3) = g Then
                                                Form13.TreeView14.Nodes(a).Nodes.Add(LL(1) & "," & LL(2))
                                            End If
                                            a += 1
                                        Next

                                        a = 0
                                        For Each g In GenBunrui
                                            If LL(3) = g Then
                                                Form13.TreeView15.Nodes(a).Nodes.Add(LL(1) & "," & LL(2))
                                            End If
                                            a += 1
                                        Next

                                        a = 0
                                        For Each g In GenBunrui
                                            If LL(3) = g Then
                                                Form13.TreeView16.Nodes(a).Nodes.Add(LL(1) & "," & LL(2))
                                            End If
                                            a += 1
                                        Next

                                        a = 0
                                        For Each g In GenBunrui
                                            If LL(3) = g Then
                                                Form13.TreeView17.Nodes(a).Nodes.Add(LL(1) & "," & LL(2))
                                            End If
                                            a += 1
                                        Next

                                        a = 0
                                        For Each g In GenBunrui
                                            If LL(3) = g Then
                                                Form13.TreeView18.Nodes(a).Nodes.Add(LL(1) & "," & LL(2))
                                            End If
                                            a += 1
                                        Next

                                    End If
                                Next

                                ' The drop-down width is measured only on ComboBox1, because all
                                ' fifteen slot combos were given the same items above.
                                Dim width1 As Integer = 0

                                For Each addTreeItem As String In Form13.ComboBox1.Items
                                    width1 = Math.Max(width1, TextRenderer.MeasureText(addTreeItem, Form13.ComboBox1.Font).Width)
                                Next

                                ' 20 pixels are added to the widest text so long names are not cut
                                ' off, for example a widest text of 180 gives 200. The width is
                                ' only widened, never narrowed, and all fifteen combos are kept
                                ' equal.
                                width1 = width1 + 20
                                If Form13.ComboBox1.DropDownWidth < width1 Then
                                    Form13.ComboBox1.DropDownWidth = width1
                                    Form13.ComboBox2.DropDownWidth = width1
                                    Form13.ComboBox3.DropDownWidth = width1
                                    Form13.ComboBox4.DropDownWidth = width1
                                    Form13.ComboBox5.DropDownWidth = width1
                                    Form13.ComboBox6.DropDownWidth = width1
                                    Form13.ComboBox7.DropDownWidth = width1
                                    Form13.ComboBox8.DropDownWidth = width1
                                    Form13.ComboBox9.DropDownWidth = width1
                                    Form13.ComboBox10.DropDownWidth = width1
                                    Form13.ComboBox11.DropDownWidth = width1
                                    Form13.ComboBox12.DropDownWidth = width1
                                    Form13.ComboBox13.DropDownWidth = width1
                                    Form13.ComboBox14.DropDownWidth = width1
                                    Form13.ComboBox15.DropDownWidth = width1
                                End If


                                ' Field 5 holds the blend list. Entries are separated by "<>" and
                                ' each entry is "ID#name#amount#kind". An empty field leaves every
                                ' slot blank.
                                If field(5) <> "" Then

                                    ' For example "J3#A#50#x<>101#B#5#y" gives two entries. Slot 1
                                    ' gets "J3,A" plus JikaAddWord with amount "50" and kind "x";
                                    ' slot 2 gets "101,B" with amount "5" and kind "y".
                                    Dim aStrData() As String = Split(field(5), "<>")
                                    Dim U As Integer = 0

                                    For Each HaigoItem As String In aStrData
                                        ' U is the 1-based slot number of the current entry. Only
                                        ' values 1 to 15 match a slot below, so entries after the
                                        ' fifteenth are read but not shown.
                                        U = U + 1

                                        ' Each entry needs at least four "#" parts; fewer makes
                                        ' the index 3 read below throw, which the inner Catch
                                        ' reports.
                                        Dim aStrData2() As String = Split(HaigoItem, "#")

                                        ' The same pattern repeats for each slot: combo text from
                                        ' ID and name, amount into TextBox(U+4), kind into
                                        ' HaigoKind(U).
                                        If U = 1 Then
                                            If aStrData2(0).Contains("J") Then
                                                Form13.ComboBox1.Text = aStrData2(0) & "," & aStrData2(1) & JikaAddWord
                                            Else
                                                Form13.ComboBox1.Text = aStrData2(0) & "," & aStrData2(1)
                                            End If
                                            Form13.TextBox5.Text = aStrData2(2)
                                            Form13.HaigoKind1.Text = aStrData2(3)
                                            ' A slot whose combo shows no text while an amount is
                                            ' present is painted yellow, so a part that has an
                                            ' amount but no visible ingredient stands out to the
                                            ' user.
                                            If Form13.ComboBox1.Text = "" And Form13.TextBox5.Text <> "" Then
                                                Form13.ComboBox1.BackColor = Color.Yellow
                                            End If
                                        End If

                                        ' Slot 2 uses ComboBox2, TextBox6 and HaigoKind2; each
                                        ' later slot shifts these controls by one.
                                        If U = 2 Then
                                            If aStrData2(0).Contains("J") Then
                                                Form13.ComboBox2.Text = aStrData2(0) & "," & aStrData2(1) & JikaAddWord
                                            Else
                                                Form13.ComboBox2.Text = aStrData2(0) & "," & aStrData2(1)
                                            End If
                                            Form13.TextBox6.Text = aStrData2(2)
                                            Form13.HaigoKind2.Text = aStrData2(3)
                                            If Form13.ComboBox2.Text = "" And Form13.TextBox6.Text <> "" Then
                                                Form13.ComboBox2.BackColor = Color.Yellow
                                            End If
                                        End If

                                        ' Slot 3 follows the same steps as slot 1 with ComboBox3,
                                        ' TextBox7 and HaigoKind3.
                                        If U = 3 Then
                                            If aStrData2(0).Contains("J") Then
                                                Form13.ComboBox3.Text = aStrData2(0) & "," & aStrData2(1) & JikaAddWord
                                            Else
                                                Form13.ComboBox3.Text = aStrData2(0) & "," & aStrData2(1)
                                            End If
                                            Form13.TextBox7.Text = aStrData2(2)
                                            Form13.HaigoKind3.Text = aStrData2(3)
                                            If Form13.ComboBox3.Text = "" And Form13.TextBox7.Text <> "" Then
                                                Form13.ComboBox3.BackColor = Color.Yellow
                                            End If
                                        End If

                                        ' Slot 4 follows the same steps as slot 1 with ComboBox4,
                                        ' TextBox8 and HaigoKind4.
                                        If U = 4 Then
                                            If aStrData2(0).Contains("J") Then
                                                Form13.ComboBox4.Text = aStrData2(0) & "," & aStrData2(1) & JikaAddWord
                                            Else
                                                Form13.ComboBox4.Text = aStrData2(0) & "," & aStrData2(1)
                                            End If
                                            Form13.TextBox8.Text = aStrData2(2)
                                            Form13.HaigoKind4.Text = aStrData2(3)
                                            If Form13.ComboBox4.Text = "" And Form13.TextBox8.Text <> "" Then
                                                Form13.ComboBox4.BackColor = Color.Yellow
                                            End If
                                        End If

                                        ' Slot 5 follows the same steps as slot 1 with ComboBox5,
                                        ' TextBox9 and HaigoKind5.
                                        If U = 5 Then
                                            If aStrData2(0).Contains("J") Then
                                                Form13.ComboBox5.Text = aStrData2(0) & "," & aStrData2(1) & JikaAddWord
                                            Else
                                                Form13.ComboBox5.Text = aStrData2(0) & "," & aStrData2(1)
                                            End If
                                            Form13.TextBox9.Text = aStrData2(2)
                                            Form13.HaigoKind5.Text = aStrData2(3)
                                            If Form13.ComboBox5.Text = "" And Form13.TextBox9.Text <> "" Then
                                                Form13.ComboBox5.BackColor = Color.Yellow
                                            End If
                                        End If

                                        ' Slot 6 follows the same steps as slot 1 with ComboBox6,
                                        ' TextBox10 and HaigoKind6.
                                        If U = 6 Then
                                            If aStrData2(0).Contains("J") Then
                                                Form13.ComboBox6.Text = aStrData2(0) & "," & aStrData2(1) & JikaAddWord
                                            Else
                                                Form13.ComboBox6.Text = aStrData2(0) & "," & aStrData2(1)
                                            End If
                                            Form13.TextBox10.Text = aStrData2(2)
                                            Form13.HaigoKind6.Text = aStrData2(3)
                                            If Form13.ComboBox6.Text = "" And Form13.TextBox10.Text <> "" Then
                                                Form13.ComboBox6.BackColor = Color.Yellow
                                            End If
                                        End If

                                        ' Slot 7 follows the same steps as slot 1 with ComboBox7,
                                        ' TextBox11 and HaigoKind7.
                                        If U = 7 Then
                                            If aStrData2(0).Contains("J") Then
                                                Form13.ComboBox7.Text = aStrData2(0) & "," & aStrData2(1) & JikaAddWord
                                            Else
                                                Form13.ComboBox7.Text = aStrData2(0) & "," & aStrData2(1)
                                            End If
                                            Form13.TextBox11.Text = aStrData2(2)
                                            Form13.HaigoKind7.Text = aStrData2(3)
                                            If Form13.ComboBox7.Text = "" And Form13.TextBox11.Text <> "" Then
                                                Form13.ComboBox7.BackColor = Color.Yellow
                                            End If
                                        End If

                                        ' Slot 8 follows the same steps as slot 1 with ComboBox8,
                                        ' TextBox12 and HaigoKind8.
                                        If U = 8 Then
                                            If aStrData2(0).Contains("J") Then
                                                Form13.ComboBox8.Text = aStrData2(0) & "," & aStrData2(1) & JikaAddWord
                                            Else
                                                Form13.ComboBox8.Text = aStrData2(0) & "," & aStrData2(1)
                                            End If
                                            Form13.TextBox12.Text = aStrData2(2)
                                            Form13.HaigoKind8.Text = aStrData2(3)
                                            If Form13.ComboBox8.Text = "" And Form13.TextBox12.Text <> "" Then
                                                Form13.ComboBox8.BackColor = Color.Yellow
                                            End If
                                        End If

                                        ' Slot 9 follows the same steps as slot 1 with ComboBox9,
                                        ' TextBox13 and HaigoKind9.
                                        If U = 9 Then
                                            If aStrData2(0).Contains("J") Then
                                                Form13.ComboBox9.Text = aStrData2(0) & "," & aStrData2(1) & JikaAddWord
                                            Else
                                                Form13.ComboBox9.Text = aStrData2(0) & "," & aStrData2(1)
                                            End If
                                            Form13.TextBox13.Text = aStrData2(2)
                                            Form13.HaigoKind9.Text = aStrData2(3)
                                            If Form13.ComboBox9.Text = "" And Form13.TextBox13.Text <> "" Then
                                                Form13.ComboBox9.BackColor = Color.Yellow
                                            End If
                                        End If

                                        ' Slot 10 follows the same steps as slot 1 with
                                        ' ComboBox10, TextBox14 and HaigoKind10.
                                        If U = 10 Then
                                            If aStrData2(0).Contains("J") Then
                                                Form13.ComboBox10.Text = aStrData2(0) & "," & aStrData2(1) & JikaAddWord
                                            Else
                                                Form13.ComboBox10.Text = aStrData2(0) & "," & aStrData2(1)
                                            End If
                                            Form13.TextBox14.Text = aStrData2(2)
                                            Form13.HaigoKind10.Text = aStrData2(3)
                                            If Form13.ComboBox10.Text = "" And Form13.TextBox14.Text <> "" Then
                                                Form13.ComboBox10.BackColor = Color.Yellow
                                            End If
                                        End If

                                        ' Slot 11 follows the same steps as slot 1 with
                                        ' ComboBox11, TextBox15 and HaigoKind11.
                                        If U = 11 Then
                                            If aStrData2(0).Contains("J") Then
                                                Form13.ComboBox11.Text = aStrData2(0) & "," & aStrData2(1) & JikaAddWord
                                            Else
                                                Form13.ComboBox11.Text = aStrData2(0) & "," & aStrData2(1)
                                            End If
                                            Form13.TextBox15.Text = aStrData2(2)
                                            Form13.HaigoKind11.Text = aStrData2(3)
                                            If Form13.ComboBox11.Text = "" And Form13.TextBox15.Text <> "" Then
                                                Form13.ComboBox11.BackColor = Color.Yellow
                                            End If
                                        End If

                                        ' Slot 12 follows the same steps as slot 1 with
                                        ' ComboBox12, TextBox16 and HaigoKind12.
                                        If U = 12 Then
                                            If aStrData2(0).Contains("J") Then
                                                Form13.ComboBox12.Text = aStrData2(0) & "," & aStrData2(1) & JikaAddWord
                                            Else
                                                Form13.ComboBox12.Text = aStrData2(0) & "," & aStrData2(1)
                                            End If
                                            Form13.TextBox16.Text = aStrData2(2)
                                            Form13.HaigoKind12.Text = aStrData2(3)
                                            If Form13.ComboBox12.Text = "" And Form13.TextBox16.Text <> "" Then
                                                Form13.ComboBox12.BackColor = Color.Yellow
                                            End If
                                        End If

                                        ' Slot 13 follows the same steps as slot 1 with
                                        ' ComboBox13, TextBox17 and HaigoKind13.
                                        If U = 13 Then
                                            If aStrData2(0).Contains("J") Then
                                                Form13.ComboBox13.Text = aStrData2(0) & "," & aStrData2(1) & JikaAddWord
                                            Else
                                                Form13.ComboBox13.Text = aStrData2(0) & "," & aStrData2(1)
                                            End If
                                            Form13.TextBox17.Text = aStrData2(2)
                                            Form13.HaigoKind13.Text = aStrData2(3)
                                            If Form13.ComboBox13.Text = "" And Form13.TextBox17.Text <> "" Then
                                                Form13.ComboBox13.BackColor = Color.Yellow
                                            End If
                                        End If

                                        ' Slot 14 follows the same steps as slot 1 with
                                        ' ComboBox14, TextBox18 and HaigoKind14.
                                        If U = 14 Then
                                            If aStrData2(0).Contains("J") Then
                                                Form13.ComboBox14.Text = aStrData2(0) & "," & aStrData2(1) & JikaAddWord
                                            Else
                                                Form13.ComboBox14.Text = aStrData2(0) & "," & aStrData2(1)
                                            End If
                                            Form13.TextBox18.Text = aStrData2(2)
                                            Form13.HaigoKind14.Text = aStrData2(3)
                                            If Form13.ComboBox14.Text = "" And Form13.TextBox18.Text <> "" Then
                                                Form13.ComboBox14.BackColor = Color.Yellow
                                            End If
                                        End If

                                        ' Slot 15 is the last one. Entries after it in field 5
                                        ' have no matching controls and are skipped.
                                        If U = 15 Then
                                            If aStrData2(0).Contains("J") Then
                                                Form13.ComboBox15.Text = aStrData2(0) & "," & aStrData2(1) & JikaAddWord
                                            Else
                                                Form13.ComboBox15.Text = aStrData2(0) & "," & aStrData2(1)
                                            End If
                                            Form13.TextBox19.Text = aStrData2(2)
                                            Form13.HaigoKind15.Text = aStrData2(3)
                                            If Form13.ComboBox15.Text = "" And Form13.TextBox19.Text <> "" Then
                                                Form13.ComboBox15.BackColor = Color.Yellow
                                            End If
                                        End If

                                    Next
                                End If

                                ' The ID of the loaded record is kept in TextBox21, so the edit
                                ' form knows which record it is working on.
                                Form13.TextBox21.Text = field(0)

                                ' The picture is loaded only when a name is stored and the file
                                ' exists under Dir\IngImage, using the same path built for
                                ' TextBox54.
                                If field(9) <> "" And My.Computer.FileSystem.FileExists(Dir & "\IngImage\" & field(0) & field(9)) Then

                                    ' The image is built through ImageCopy from a read-only stream
                                    ' opened inside Using, so the stream is disposed when the
                                    ' block ends.
                                    Using imageStream As New FileStream(Dir & "\IngImage\" & field(0) & field(9), FileMode.Open, FileAccess.Read)
                                        Form13.PictureBox1.Image = ImageCopy(imageStream)
                                        imageStream.Close()
                                    End Using
                                    ' Once the image is loaded the search ends, like the plain
                                    ' exit below; both leave the loop after the first match.
                                    Exit For

                                End If
                                ' Reached when there is no image to load; it ends the search after
                                ' the first matching record.
                                Exit For
                            End If
                        Next

                    Catch ex As Exception
                        ' Any error while reading or parsing File, File6 or the matching record is
                        ' shown by its message, and the handler returns.
                        MsgBox(ex.Message)
                        Exit Sub
                    Finally
                        ' Closing both file numbers here covers every path out of the inner Try,
                        ' including the early return from the Catch.
                        FileClose(2)
                        FileClose(22)
                    End Try

                Else
                    ' Without File6 there is nothing to edit, so the form is not shown.
                    MsgBox("自家製原材料がまだ登録されていません。(データファイルがありません)")
                    Exit Sub
                End If


            End If

        Catch ex As Exception
            ' Catches errors raised outside the inner file block, such as while filling the
            ' category combo or splitting the selection, and shows their message.
            MsgBox(ex.Message)
        End Try


    End Sub


End Class
