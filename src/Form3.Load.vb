' Fills this form's pickers when it loads, using the settings and three comma-separated files
' named by File, File6 and File12. ConfigData_Read runs first so that Config1 can set the tax
' label. Rows from File and File6 flow through ListBox1/ListBox2 into ListBox3, which then feeds
' ComboBox1–27 (with ComboBox15_1–15_5) and the category trees TreeView1–32. Rows from File12 flow
' through ListBox4/ListBox5 into ListBox6, which feeds ComboBox31–35 and TreeView33–37. The order
' matters: each tree's top-level category nodes must exist before items are attached to them by
' index, and drop-down widths are measured only after the combos are full.
Option Strict Off
Imports System.IO.Compression

Partial Public Class Form3
    Inherits Form


    ''' <summary>
    ''' Two Try levels are used: an inner one that covers only the file reading, and an outer one
    ''' for all the control filling. Any exception shows its message and ends the handler, so
    ''' controls filled up to that point keep what they already hold.
    ''' </summary>
    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Nothing converts to False for a Boolean, so both radio buttons drop out of the Tab
            ' order.
            RadioButton1.TabStop = Nothing
            RadioButton2.TabStop = Nothing

            ' This must run before Config1 is read below, because ConfigData_Read is what loads
            ' it.
            ConfigData_Read()
            ' An empty Config1 is treated the same as "税抜き", so a missing setting gives the
            ' "(税抜き)" label. Any other value gives "(税込み)".
            If Config1 = "税抜き" Or Config1 = "" Then
                Label35.Text = "(税抜き)"
            Else
                Label35.Text = "(税込み)"
            End If
            ' Label8 reuses Label35's text, so the price caption always shows the same tax wording
            ' as the label.
            Label8.Text = "販売価格" & Label35.Text

            Dim aa As String() = Split(Config4, "<>")
            '▼コードNo.生成表示用　分類名を全て付加

            For Each s As String In ItemBunrui
                ' ComboBox29 gets the ItemBunrui names with no leading blank entry, unlike the
                ' combos below.
                ComboBox29.Items.Add(s)
            Next


            ' A blank entry is added first so that index 0 of each combo is an empty choice. It
            ' must come before the data rows are added later, or it would not stay at the top.
            ComboBox1.Items.Add("")
            ComboBox2.Items.Add("")
            ComboBox3.Items.Add("")
            ComboBox4.Items.Add("")
            ComboBox5.Items.Add("")
            ComboBox6.Items.Add("")
            ComboBox7.Items.Add("")
            ComboBox8.Items.Add("")
            ComboBox9.Items.Add("")
            ComboBox10.Items.Add("")
            ComboBox11.Items.Add("")
            ComboBox12.Items.Add("")
            ComboBox13.Items.Add("")
            ComboBox14.Items.Add("")
            ComboBox15.Items.Add("")
            ComboBox15_1.Items.Add("")
            ComboBox15_2.Items.Add("")
            ComboBox15_3.Items.Add("")
            ComboBox15_4.Items.Add("")
            ComboBox15_5.Items.Add("")
            ComboBox16.Items.Add("")
            ComboBox17.Items.Add("")
            ComboBox18.Items.Add("")
            ComboBox19.Items.Add("")
            ComboBox20.Items.Add("")
            ComboBox21.Items.Add("")
            ComboBox22.Items.Add("")
            ComboBox23.Items.Add("")
            ComboBox24.Items.Add("")
            ComboBox25.Items.Add("")
            ComboBox26.Items.Add("")
            ComboBox27.Items.Add("")

            ComboBox31.Items.Add("")
            ComboBox32.Items.Add("")
            ComboBox33.Items.Add("")
            ComboBox34.Items.Add("")
            ComboBox35.Items.Add("")

            ' If any line fails (for example, a row with too few fields), the Catch below shows
            ' the message and leaves the whole Load handler. The trees and combos are then not
            ' filled, but the Finally still runs and closes file numbers 1, 12 and 13.
            Try

                ' File is read with file number 1. Each line is split on plain commas, so a row
                ' needs at least 18 fields. A shorter row makes aaa(17) throw an out-of-range
                ' error.
                If My.Computer.FileSystem.FileExists(File) Then

                    'ファイルを入力モードでオープン
                    FileOpen(1, File, OpenMode.Input)
                    '最後までループ
                    Do Until EOF(1)
                        ' 1行読み込む
                        StrBuff = LineInput(1)
                        Dim aaa As String() = Split(StrBuff, ",")
                        ' A non-empty field 6 sends the row to ListBox1 and an empty one to
                        ' ListBox2. Either way, the row is stored as
                        ' "field6,field0,field1,field17". So later code sees the code at position
                        ' 1, the name at position 2 and the category at position 3; for example,
                        ' "X,A01,Tea,Drinks".
                        If aaa(6) <> "" Then
                            ListBox1.Items.Add(aaa(6) & "," & aaa(0) & "," & aaa(1) & "," & aaa(17))
                        Else
                            ListBox2.Items.Add(aaa(6) & "," & aaa(0) & "," & aaa(1) & "," & aaa(17))
                        End If

                    Loop
                End If




                ' File6 is read with file number 12 into the same two lists, after File's rows. It
                ' uses fields 2, 0, 1 and 13, so each row needs at least 14 fields. The four-part
                ' layout stays the same as for File.
                If My.Computer.FileSystem.FileExists(File6) Then

                    'ファイルを入力モードでオープン
                    FileOpen(12, File6, OpenMode.Input)
                    '最後までループ
                    Do Until EOF(12)
                        ' 1行読み込む
                        StrBuff = LineInput(12)
                        Dim aaa As String() = Split(StrBuff, ",")
                        If aaa(2) <> "" Then
                            ListBox1.Items.Add(aaa(2) & "," & aaa(0) & "," & aaa(1) & "," & aaa(13))
                        Else
                            ListBox2.Items.Add(aaa(2) & "," & aaa(0) & "," & aaa(1) & "," & aaa(13))
                        End If

                    Loop
                End If

                ' File12 is read with file number 13 into a separate pair of lists, ListBox4 and
                ' ListBox5. It uses fields 2, 0, 1 and 7, so each row needs at least 8 fields.
                ' These rows only ever reach the packaging combos and trees.
                If My.Computer.FileSystem.FileExists(File12) Then

                    'ファイルを入力モードでオープン
                    FileOpen(13, File12, OpenMode.Input)
                    '最後までループ
                    Do Until EOF(13)
                        ' 1行読み込む
                        StrBuff = LineInput(13)
                        Dim aaa As String() = Split(StrBuff, ",")
                        If aaa(2) <> "" Then
                            ListBox4.Items.Add(aaa(2) & "," & aaa(0) & "," & aaa(1) & "," & aaa(7))
                        Else
                            ListBox5.Items.Add(aaa(2) & "," & aaa(0) & "," & aaa(1) & "," & aaa(7))
                        End If

                    Loop
                End If

                ' ListBox3 is built as all of ListBox1 followed by all of ListBox2. So rows whose
                ' first field is filled, from both files, come before rows with that field empty,
                ' and that order carries into every combo and tree. Option Strict Off lets each
                ' Object item be assigned to a String.
                Dim st As String = ""
                For Each st In ListBox1.Items
                    ListBox3.Items.Add(st)
                Next
                For Each st In ListBox2.Items
                    ListBox3.Items.Add(st)
                Next

                ' The same merge for the File12 rows: ListBox4 entries first, then ListBox5, into
                ' ListBox6.
                Dim st2 As String = ""
                For Each st2 In ListBox4.Items
                    ListBox6.Items.Add(st2)
                Next
                For Each st2 In ListBox5.Items
                    ListBox6.Items.Add(st2)
                Next

            Catch ex As Exception
                ' Exit Sub skips the rest of the handler, but the Finally below still closes the
                ' files first.
                MsgBox(ex.Message)
                Exit Sub
            Finally

                'すべてのファイルをクローズ
                FileClose(1)
                ' File numbers 12 and 13 are closed here as well as 1, whichever files were
                ' actually opened.
                FileClose(12)
                FileClose(13)

            End Try


            ' One top-level node is added per GenBunrui entry, in GenBunrui's order. Later loops
            ' find a category's node by its position in GenBunrui, so these nodes must be added
            ' first and in this same order. The same holds for TreeView2–32 below.
            Dim xx As String = ""
            For Each xx In GenBunrui
                TreeView1.Nodes.Add(xx)
            Next

            For Each xx In GenBunrui
                TreeView2.Nodes.Add(xx)
            Next

            For Each xx In GenBunrui
                TreeView3.Nodes.Add(xx)
            Next


            For Each xx In GenBunrui
                TreeView4.Nodes.Add(xx)
            Next

            For Each xx In GenBunrui
                TreeView5.Nodes.Add(xx)
            Next
            For Each xx In GenBunrui
                TreeView6.Nodes.Add(xx)
            Next
            For Each xx In GenBunrui
                TreeView7.Nodes.Add(xx)
            Next
            For Each xx In GenBunrui
                TreeView8.Nodes.Add(xx)
            Next

            For Each xx In GenBunrui
                TreeView9.Nodes.Add(xx)
            Next

            For Each xx In GenBunrui
                TreeView10.Nodes.Add(xx)
            Next

            For Each xx In GenBunrui
                TreeView11.Nodes.Add(xx)
            Next

            For Each xx In GenBunrui
                TreeView12.Nodes.Add(xx)
            Next

            For Each xx In GenBunrui
                TreeView13.Nodes.Add(xx)
            Next

            For Each xx In GenBunrui
                TreeView14.Nodes.Add(xx)
            Next

            For Each xx In GenBunrui
                TreeView15.Nodes.Add(xx)
            Next

            For Each xx In GenBunrui
                TreeView16.Nodes.Add(xx)
            Next
            For Each xx In GenBunrui
                TreeView17.Nodes.Add(xx)
            Next
            For Each xx In GenBunrui
                TreeView18.Nodes.Add(xx)
            Next
            For Each xx In GenBunrui
                TreeView19.Nodes.Add(xx)
            Next
            For Each xx In GenBunrui
                TreeView20.Nodes.Add(xx)
            Next
            For Each xx In GenBunrui
                TreeView21.Nodes.Add(xx)
            Next
            For Each xx In GenBunrui
                TreeView22.Nodes.Add(xx)
            Next
            For Each xx In GenBunrui
                TreeView23.Nodes.Add(xx)
            Next
            For Each xx In GenBunrui
                TreeView24.Nodes.Add(xx)
            Next
            For Each xx In GenBunrui
                TreeView25.Nodes.Add(xx)
            Next
            For Each xx In GenBunrui
                TreeView26.Nodes.Add(xx)
            Next
            For Each xx In GenBunrui
                TreeView27.Nodes.Add(xx)
            Next
            For Each xx In GenBunrui
                TreeView28.Nodes.Add(xx)
            Next
            For Each xx In GenBunrui
                TreeView29.Nodes.Add(xx)
            Next
            For Each xx In GenBunrui
                TreeView30.Nodes.Add(xx)
            Next
            For Each xx In GenBunrui
                TreeView31.Nodes.Add(xx)
            Next
            For Each xx In GenBunrui
                TreeView32.Nodes.Add(xx)
            Next

            '▼包装材
            Dim yy As String = ""
            ' The packaging trees TreeView33–37 get their top-level nodes from PkgBunrui instead.
            ' Later loops index into them using PkgBunrui's order.
            For Each yy In PkgBunrui
                TreeView33.Nodes.Add(yy)
            Next

            For Each yy In PkgBunrui
                TreeView34.Nodes.Add(yy)
            Next
            For Each yy In PkgBunrui
                TreeView35.Nodes.Add(yy)
            Next
            For Each yy In PkgBunrui
                TreeView36.Nodes.Add(yy)
            Next
            For Each yy In PkgBunrui
                TreeView37.Nodes.Add(yy)
            Next


            Dim st1 As String
            ' Each ListBox3 entry is split back into its four parts: ss(1) is the code, ss(2) the
            ' name and ss(3) the category.
            For Each st1 In ListBox3.Items
                Dim ss As String() = Split(st1, ",")
                ' The Contains check is case-sensitive, so only an uppercase "J" in the code adds
                ' JikaAddWord to the name. For example, code "J05" with name "Tea" is shown as
                ' "Tea" followed by JikaAddWord, while "j05" is left unchanged.
                If ss(1).Contains("J") Then
                    ss(2) &= JikaAddWord
                End If

                ' Every combo gets the same "code,name" text; for example, "A01,Tea" from the
                ' entry "X,A01,Tea,Drinks". All 32 combos are expected to hold identical item
                ' lists, which the width step at the end relies on.
                ComboBox1.Items.Add(ss(1) & "," & ss(2))
                ComboBox2.Items.Add(ss(1) & "," & ss(2))
                ComboBox3.Items.Add(ss(1) & "," & ss(2))
                ComboBox4.Items.Add(ss(1) & "," & ss(2))
                ComboBox5.Items.Add(ss(1) & "," & ss(2))
                ComboBox6.Items.Add(ss(1) & "," & ss(2))
                ComboBox7.Items.Add(ss(1) & "," & ss(2))
                ComboBox8.Items.Add(ss(1) & "," & ss(2))
                ComboBox9.Items.Add(ss(1) & "," & ss(2))
                ComboBox10.Items.Add(ss(1) & "," & ss(2))
                ComboBox11.Items.Add(ss(1) & "," & ss(2))
                ComboBox12.Items.Add(ss(1) & "," & ss(2))
                ComboBox13.Items.Add(ss(1) & "," & ss(2))
                ComboBox14.Items.Add(ss(1) & "," & ss(2))
                ComboBox15.Items.Add(ss(1) & "," & ss(2))
                ComboBox15_1.Items.Add(ss(1) & "," & ss(2))
                ComboBox15_2.Items.Add(ss(1) & "," & ss(2))
                ComboBox15_3.Items.Add(ss(1) & "," & ss(2))
                ComboBox15_4.Items.Add(ss(1) & "," & ss(2))
                ComboBox15_5.Items.Add(ss(1) & "," & ss(2))
                ComboBox16.Items.Add(ss(1) & "," & ss(2))
                ComboBox17.Items.Add(ss(1) & "," & ss(2))
                ComboBox18.Items.Add(ss(1) & "," & ss(2))
                ComboBox19.Items.Add(ss(1) & "," & ss(2))
                ComboBox20.Items.Add(ss(1) & "," & ss(2))
                ComboBox21.Items.Add(ss(1) & "," & ss(2))
                ComboBox22.Items.Add(ss(1) & "," & ss(2))
                ComboBox23.Items.Add(ss(1) & "," & ss(2))
                ComboBox24.Items.Add(ss(1) & "," & ss(2))
                ComboBox25.Items.Add(ss(1) & "," & ss(2))
                ComboBox26.Items.Add(ss(1) & "," & ss(2))
                ComboBox27.Items.Add(ss(1) & "," & ss(2))
                ' i counts the position in GenBunrui and so matches the index of the top-level
                ' node made earlier. A row is added under every category equal to ss(3), so a name
                ' listed twice in GenBunrui gets the item twice. A category that is not in
                ' GenBunrui puts the item in the combos but in no tree.
                Dim i As Integer = 0
                For Each ss1 In GenBunrui
                    If ss(3) = ss1 Then
                        TreeView1.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                ' i must go back to 0 before each tree's loop. Otherwise it would start past the
                ' last node, and Nodes(i) would throw out of range in the outer Catch.
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView2.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView3.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView4.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView5.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next

                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView6.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next

                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView7.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next

                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView8.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next

                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView9.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next

                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView10.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next

                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView11.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next

                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView12.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next

                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView13.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next

                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView14.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next

                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView15.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView16.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView17.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView18.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView19.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView20.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView21.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView22.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView23.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView24.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView25.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView26.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView27.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView28.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView29.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView30.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView31.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In GenBunrui
                    If ss(3) = ss2 Then
                        TreeView32.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
            Next

            '▼包装材TB用
            Dim st3 As String
            ' Packaging rows always have HouAddWord appended to the name, with no check on the
            ' code. They go to ComboBox31–35 only.
            For Each st3 In ListBox6.Items

                Dim ss As String() = Split(st3, ",")
                ss(2) &= HouAddWord
                ComboBox31.Items.Add(ss(1) & "," & ss(2))
                ComboBox32.Items.Add(ss(1) & "," & ss(2))
                ComboBox33.Items.Add(ss(1) & "," & ss(2))
                ComboBox34.Items.Add(ss(1) & "," & ss(2))
                ComboBox35.Items.Add(ss(1) & "," & ss(2))

                ' These trees are indexed by position in PkgBunrui, which matches the order their
                ' top-level nodes were added earlier. i is reset before each of the five trees for
                ' the same reason as above.
                Dim i As Integer = 0
                For Each ss2 In PkgBunrui
                    If ss(3) = ss2 Then
                        TreeView33.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In PkgBunrui
                    If ss(3) = ss2 Then
                        TreeView34.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In PkgBunrui
                    If ss(3) = ss2 Then
                        TreeView35.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In PkgBunrui
                    If ss(3) = ss2 Then
                        TreeView36.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
                i = 0
                For Each ss2 In PkgBunrui
                    If ss(3) = ss2 Then
                        TreeView37.Nodes(i).Nodes.Add(ss(1) & "," & ss(2))
                    End If
                    i += 1
                Next
            Next

            'ドロップダウンの幅を広げる
            Dim itemDropDownWidth As Integer = 0
            ' The widest "code,name" text in ComboBox1 is measured in ComboBox1's own font. The
            ' extra 20 pixels leave room beyond the text itself. For example, a widest text of 180
            ' pixels gives a drop-down width of 200.
            For Each item As String In ComboBox1.Items
                itemDropDownWidth = System.Math.Max(itemDropDownWidth, TextRenderer.MeasureText(item, ComboBox1.Font).Width)
            Next
            itemDropDownWidth += 20
            ' Widths only grow: if ComboBox1 is already at least this wide, none of the combos
            ' change. All 32 combos take ComboBox1's measured width, assuming they share its items
            ' and font.
            If ComboBox1.DropDownWidth < itemDropDownWidth Then

                ComboBox1.DropDownWidth = itemDropDownWidth
                ComboBox2.DropDownWidth = itemDropDownWidth
                ComboBox3.DropDownWidth = itemDropDownWidth
                ComboBox4.DropDownWidth = itemDropDownWidth
                ComboBox5.DropDownWidth = itemDropDownWidth
                ComboBox6.DropDownWidth = itemDropDownWidth
                ComboBox7.DropDownWidth = itemDropDownWidth
                ComboBox8.DropDownWidth = itemDropDownWidth
                ComboBox9.DropDownWidth = itemDropDownWidth
                ComboBox10.DropDownWidth = itemDropDownWidth
                ComboBox11.DropDownWidth = itemDropDownWidth
                ComboBox12.DropDownWidth = itemDropDownWidth
                ComboBox13.DropDownWidth = itemDropDownWidth
                ComboBox14.DropDownWidth = itemDropDownWidth
                ComboBox15.DropDownWidth = itemDropDownWidth
                ComboBox15_1.DropDownWidth = itemDropDownWidth
                ComboBox15_2.DropDownWidth = itemDropDownWidth
                ComboBox15_3.DropDownWidth = itemDropDownWidth
                ComboBox15_4.DropDownWidth = itemDropDownWidth
                ComboBox15_5.DropDownWidth = itemDropDownWidth
                ComboBox16.DropDownWidth = itemDropDownWidth
                ComboBox17.DropDownWidth = itemDropDownWidth
                ComboBox18.DropDownWidth = itemDropDownWidth
                ComboBox19.DropDownWidth = itemDropDownWidth
                ComboBox20.DropDownWidth = itemDropDownWidth
                ComboBox21.DropDownWidth = itemDropDownWidth
                ComboBox22.DropDownWidth = itemDropDownWidth
                ComboBox23.DropDownWidth = itemDropDownWidth
                ComboBox24.DropDownWidth = itemDropDownWidth
                ComboBox25.DropDownWidth = itemDropDownWidth
                ComboBox26.DropDownWidth = itemDropDownWidth
                ComboBox27.DropDownWidth = itemDropDownWidth
            End If

            ' The packaging combos get the same treatment, measured against ComboBox31 alone and
            ' then applied to ComboBox31–35.
            Dim pkgDropDownWidth As Integer = 0
            For Each itemx As String In ComboBox31.Items
                pkgDropDownWidth = System.Math.Max(pkgDropDownWidth, TextRenderer.MeasureText(itemx, ComboBox31.Font).Width)
            Next
            pkgDropDownWidth += 20
            If ComboBox31.DropDownWidth < pkgDropDownWidth Then
                ComboBox31.DropDownWidth = pkgDropDownWidth
                ComboBox32.DropDownWidth = pkgDropDownWidth
                ComboBox33.DropDownWidth = pkgDropDownWidth
                ComboBox34.DropDownWidth = pkgDropDownWidth
                ComboBox35.DropDownWidth = pkgDropDownWidth
            End If

            ' This is set last, after every list has been filled.
            ComboBox28.Text = "個別に入力"


        Catch ex As Exception
            ' This catches anything outside the file reading, such as a Nodes(i) index error while
            ' building the trees. The Finally then closes file number 1 again.
            MsgBox(ex.Message)
            Exit Sub
        Finally

            'すべてのファイルをクローズ
            FileClose(1)


        End Try
    End Sub


End Class
