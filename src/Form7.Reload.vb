' Rebuilds the form's pick lists from up to three comma-separated files. Shokika empties every
' list box, combo box and tree view, reads rows from the files into ListBox1 through ListBox6, and
' then fills the combo boxes and category trees from those list boxes. Two parallel paths run side
' by side. One feeds ListBox1–3, ComboBox1–27 with ComboBox15_1–15_5, and TreeView1–32 using the
' categories in GenBunrui. The other feeds ListBox4–6, ComboBox31–35 and TreeView33–37 using
' PkgBunrui. The list boxes carry the data between reading and display, so the file reads must
' finish before the combo and tree loops run.
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Can be run again on an open form, because it captures the current combo texts before
    ''' clearing anything. On a read error it shows the message and stops before any tree roots, or
    ''' any combo rows beyond the blank one, are added.
    ''' </summary>
    Public Sub Shokika()
        ' Each combo's Text is copied here before its Items are cleared below. The copies are
        ' written back only inside the two row loops near the end of the method.
        Dim ComboBox1Text As String = ""
        ComboBox1Text = ComboBox1.Text
        Dim ComboBox2Text As String = ""
        ComboBox2Text = ComboBox2.Text
        Dim ComboBox3Text As String = ""
        ComboBox3Text = ComboBox3.Text
        Dim ComboBox4Text As String = ""
        ComboBox4Text = ComboBox4.Text
        Dim ComboBox5Text As String = ""
        ComboBox5Text = ComboBox5.Text
        'ComboBox
        Dim ComboBox6Text As String = ""
        ComboBox6Text = ComboBox6.Text
        Dim ComboBox7Text As String = ""
        ComboBox7Text = ComboBox7.Text
        Dim ComboBox8Text As String = ""
        ComboBox8Text = ComboBox8.Text
        Dim ComboBox9Text As String = ""
        ComboBox9Text = ComboBox9.Text
        Dim ComboBox10Text As String = ""
        ComboBox10Text = ComboBox10.Text
        Dim ComboBox11Text As String = ""
        ComboBox11Text = ComboBox11.Text
        Dim ComboBox12Text As String = ""
        ComboBox12Text = ComboBox12.Text
        Dim ComboBox13Text As String = ""
        ComboBox13Text = ComboBox13.Text
        Dim ComboBox14Text As String = ""
        ComboBox14Text = ComboBox14.Text
        Dim ComboBox15Text As String = ""
        ComboBox15Text = ComboBox15.Text
        Dim ComboBox15_1Text As String = ""
        ComboBox15_1Text = ComboBox15_1.Text
        Dim ComboBox15_2Text As String = ""
        ComboBox15_2Text = ComboBox15_2.Text
        Dim ComboBox15_3Text As String = ""
        ComboBox15_3Text = ComboBox15_3.Text
        Dim ComboBox15_4Text As String = ""
        ComboBox15_4Text = ComboBox15_4.Text
        Dim ComboBox15_5Text As String = ""
        ComboBox15_5Text = ComboBox15_5.Text
        Dim ComboBox16Text As String = ""
        ComboBox16Text = ComboBox16.Text
        Dim ComboBox17Text As String = ""
        ComboBox17Text = ComboBox17.Text
        Dim ComboBox18Text As String = ""
        ComboBox18Text = ComboBox18.Text
        Dim ComboBox19Text As String = ""
        ComboBox19Text = ComboBox19.Text
        Dim ComboBox20Text As String = ""
        ComboBox20Text = ComboBox20.Text
        Dim ComboBox21Text As String = ""
        ComboBox21Text = ComboBox21.Text
        Dim ComboBox22Text As String = ""
        ComboBox22Text = ComboBox22.Text
        Dim ComboBox23Text As String = ""
        ComboBox23Text = ComboBox23.Text
        Dim ComboBox24Text As String = ""
        ComboBox24Text = ComboBox24.Text
        Dim ComboBox25Text As String = ""
        ComboBox25Text = ComboBox25.Text
        Dim ComboBox26Text As String = ""
        ComboBox26Text = ComboBox26.Text
        Dim ComboBox27Text As String = ""
        ComboBox27Text = ComboBox27.Text
        ' ComboBox31–35 belong to the ListBox6 group filled in the last loop; their texts are
        ' captured here along with the rest.
        Dim ComboBox31Text As String = ""
        ComboBox31Text = ComboBox31.Text
        Dim ComboBox32Text As String = ""
        ComboBox32Text = ComboBox32.Text
        Dim ComboBox33Text As String = ""
        ComboBox33Text = ComboBox33.Text
        Dim ComboBox34Text As String = ""
        ComboBox34Text = ComboBox34.Text
        Dim ComboBox35Text As String = ""
        ComboBox35Text = ComboBox35.Text
        'データ
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ListBox3.Items.Clear()
        ListBox4.Items.Clear()
        ListBox5.Items.Clear()
        ListBox6.Items.Clear()
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        ComboBox4.Items.Clear()
        ComboBox5.Items.Clear()
        ComboBox6.Items.Clear()
        ComboBox7.Items.Clear()
        ComboBox8.Items.Clear()
        ComboBox9.Items.Clear()
        ComboBox10.Items.Clear()
        ComboBox11.Items.Clear()
        ComboBox12.Items.Clear()
        ComboBox13.Items.Clear()
        ComboBox14.Items.Clear()
        ComboBox15.Items.Clear()
        ComboBox15_1.Items.Clear()
        ComboBox15_2.Items.Clear()
        ComboBox15_3.Items.Clear()
        ComboBox15_4.Items.Clear()
        ComboBox15_5.Items.Clear()
        ComboBox16.Items.Clear()
        ComboBox17.Items.Clear()
        ComboBox18.Items.Clear()
        ComboBox19.Items.Clear()
        ComboBox20.Items.Clear()
        ComboBox21.Items.Clear()
        ComboBox22.Items.Clear()
        ComboBox23.Items.Clear()
        ComboBox24.Items.Clear()
        ComboBox25.Items.Clear()
        ComboBox26.Items.Clear()
        ComboBox27.Items.Clear()
        ComboBox31.Items.Clear()
        ComboBox32.Items.Clear()
        ComboBox33.Items.Clear()
        ComboBox34.Items.Clear()
        ComboBox35.Items.Clear()
        ' All 37 trees are emptied so the roots can be re-added from scratch. The child loops find
        ' roots by position, and leftover roots would shift those positions.
        TreeView1.Nodes.Clear()
        TreeView2.Nodes.Clear()
        TreeView3.Nodes.Clear()
        TreeView4.Nodes.Clear()
        TreeView5.Nodes.Clear()
        TreeView6.Nodes.Clear()
        TreeView7.Nodes.Clear()
        TreeView8.Nodes.Clear()
        TreeView9.Nodes.Clear()
        TreeView10.Nodes.Clear()
        TreeView11.Nodes.Clear()
        TreeView12.Nodes.Clear()
        TreeView13.Nodes.Clear()
        TreeView14.Nodes.Clear()
        TreeView15.Nodes.Clear()
        TreeView16.Nodes.Clear()
        TreeView17.Nodes.Clear()
        TreeView18.Nodes.Clear()
        TreeView19.Nodes.Clear()
        TreeView20.Nodes.Clear()
        TreeView21.Nodes.Clear()
        TreeView22.Nodes.Clear()
        TreeView23.Nodes.Clear()
        TreeView24.Nodes.Clear()
        TreeView25.Nodes.Clear()
        TreeView26.Nodes.Clear()
        TreeView27.Nodes.Clear()
        TreeView28.Nodes.Clear()
        TreeView29.Nodes.Clear()
        TreeView30.Nodes.Clear()
        TreeView31.Nodes.Clear()
        TreeView32.Nodes.Clear()
        TreeView33.Nodes.Clear()
        TreeView34.Nodes.Clear()
        TreeView35.Nodes.Clear()
        TreeView36.Nodes.Clear()
        TreeView37.Nodes.Clear()
        '空白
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

        Try
            '前回下位部品
            If My.Computer.FileSystem.FileExists(File) Then
                ' File numbers 1, 12 and 13 are the ones closed in Finally. If a number changes
                ' here, the matching FileClose must change with it.
                FileOpen(1, File, OpenMode.Input)
                Do Until EOF(1)
                    ' StrBuff is a member, not a local, so after the loops it still holds the last
                    ' line read from the last file opened.
                    StrBuff = LineInput(1)
                    ' A row here needs at least 18 fields because index 17 is read. A shorter line
                    ' raises IndexOutOfRangeException, and so does a blank line, since Split of an
                    ' empty string gives a single empty element. The exception lands in the Catch
                    ' and ends the whole reload.
                    Dim CutArray As String() = Split(StrBuff, ",")
                    ' Column 6 decides where the row goes: filled rows go to ListBox1 and empty
                    ' ones to ListBox2, each stored as 'col6,col0,col1,col17'. For example, a line
                    ' whose fields 0, 1, 6 and 17 are P1, Bolt, K9 and M becomes 'K9,P1,Bolt,M' in
                    ' ListBox1.
                    If CutArray(6) <> "" Then
                        ListBox1.Items.Add(CutArray(6) & "," & CutArray(0) & "," & CutArray(1) & "," & CutArray(17))
                    Else
                        ListBox2.Items.Add(CutArray(6) & "," & CutArray(0) & "," & CutArray(1) & "," & CutArray(17))
                    End If
                Loop
            End If
            '前回下位部品
            If My.Computer.FileSystem.FileExists(File6) Then
                ' This file uses different columns. Column 2 picks ListBox1 or ListBox2 and column
                ' 13 gives the category, so each row needs at least 14 fields. Its rows land in
                ' the same two list boxes as the first file, after that file's rows.
                FileOpen(12, File6, OpenMode.Input)
                Do Until EOF(12)
                    StrBuff = LineInput(12)
                    Dim CutArray As String() = Split(StrBuff, ",")
                    If CutArray(2) <> "" Then
                        ListBox1.Items.Add(CutArray(2) & "," & CutArray(0) & "," & CutArray(1) & "," & CutArray(13))
                    Else
                        ListBox2.Items.Add(CutArray(2) & "," & CutArray(0) & "," & CutArray(1) & "," & CutArray(13))
                    End If
                Loop
            End If
            '下位
            If My.Computer.FileSystem.FileExists(File12) Then
                ' Rows from this file go to the separate ListBox4/ListBox5 pair. The row is keyed
                ' on column 2 and takes its category from column 7, so it needs at least 8 fields.
                FileOpen(13, File12, OpenMode.Input)
                Do Until EOF(13)
                    StrBuff = LineInput(13)
                    Dim CutArray As String() = Split(StrBuff, ",")
                    If CutArray(2) <> "" Then
                        ListBox4.Items.Add(CutArray(2) & "," & CutArray(0) & "," & CutArray(1) & "," & CutArray(7))
                    Else
                        ListBox5.Items.Add(CutArray(2) & "," & CutArray(0) & "," & CutArray(1) & "," & CutArray(7))
                    End If
                Loop
            End If
            ' ListBox3 is ListBox1 followed by ListBox2, so rows with a filled key column come
            ' before rows without one. The combos and trees below take their item order from
            ' ListBox3.
            Dim MaterialEntry As String = ""
            For Each MaterialEntry In ListBox1.Items
                ListBox3.Items.Add(MaterialEntry)
            Next
            For Each MaterialEntry In ListBox2.Items
                ListBox3.Items.Add(MaterialEntry)
            Next
            ' ListBox6 is built the same way, from ListBox4 then ListBox5, and it drives
            ' ComboBox31–35 and TreeView33–37.
            Dim PackagingEntry As String = ""
            For Each PackagingEntry In ListBox4.Items
                ListBox6.Items.Add(PackagingEntry)
            Next
            For Each PackagingEntry In ListBox5.Items
                ListBox6.Items.Add(PackagingEntry)
            Next

        Catch ex As Exception
            ' Any failure while reading, including a short row, shows only the exception message.
            ' Rows already added to the list boxes stay. The Return skips everything after the
            ' Try, so the combos keep only the blank item and every tree view stays empty.
            MsgBox(ex.Message)
            Return
        Finally
            ' Finally runs on both the normal path and the Return in Catch, so the three file
            ' numbers are released whichever way the block ends.
            FileClose(1)
            FileClose(12)
            FileClose(13)
        End Try

        ' Roots are added in the order GenBunrui enumerates, so root k of each of TreeView1–32
        ' carries the k-th category name. The row loop below finds a root by that position, not by
        ' matching its text.
        Dim GenBunruiName As String = ""
        For Each GenBunruiName In GenBunrui
            TreeView1.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView2.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView3.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView4.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView5.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView6.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView7.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView8.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView9.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView10.Nodes.Add(GenBunruiName)
        Next

        For Each GenBunruiName In GenBunrui
            TreeView11.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView12.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView13.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView14.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView15.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView16.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView17.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView18.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView19.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView20.Nodes.Add(GenBunruiName)
        Next

        For Each GenBunruiName In GenBunrui
            TreeView21.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView22.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView23.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView24.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView25.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView26.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView27.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView28.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView29.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView30.Nodes.Add(GenBunruiName)
        Next

        For Each GenBunruiName In GenBunrui
            TreeView31.Nodes.Add(GenBunruiName)
        Next
        For Each GenBunruiName In GenBunrui
            TreeView32.Nodes.Add(GenBunruiName)
        Next
        ' TreeView33–37 take their roots from PkgBunrui instead, to match the rows of ListBox6.
        Dim PkgBunruiName As String = ""
        For Each PkgBunruiName In PkgBunrui
            TreeView33.Nodes.Add(PkgBunruiName)
        Next
        For Each PkgBunruiName In PkgBunrui
            TreeView34.Nodes.Add(PkgBunruiName)
        Next
        For Each PkgBunruiName In PkgBunrui
            TreeView35.Nodes.Add(PkgBunruiName)
        Next
        For Each PkgBunruiName In PkgBunrui
            TreeView36.Nodes.Add(PkgBunruiName)
        Next
        For Each PkgBunruiName In PkgBunrui
            TreeView37.Nodes.Add(PkgBunruiName)
        Next
        ' Each ListBox3 entry has the layout 'key,col0,col1,category' built during the read. After
        ' Split, index 1 is col0, index 2 is col1 and index 3 is the category; index 0 is not used
        ' here.
        For Each RowEntry In ListBox3.Items
            Dim CutArray As String() = Split(RowEntry, ",")
            ' The test is a case-sensitive substring check anywhere in col0. For example, 'AJ-5'
            ' with col1 'Nut' becomes 'AJ-5,Nut' followed by JikaAddWord, while 'aj-5' is left as
            ' is. The changed col1 feeds both the combo text and the tree node.
            If CutArray(1).Contains("J") Then
                CutArray(2) += JikaAddWord
            End If
            ' The same 'col0,col1' string goes to all 32 combos of this group, in ListBox3 order
            ' after the blank item. ComboBox31–35 are not touched in this loop.
            ComboBox1.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox2.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox3.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox4.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox5.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox6.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox7.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox8.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox9.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox10.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox11.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox12.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox13.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox14.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox15.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox15_1.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox15_2.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox15_3.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox15_4.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox15_5.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox16.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox17.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox18.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox19.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox20.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox21.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox22.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox23.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox24.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox25.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox26.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox27.Items.Add(CutArray(1) & "," & CutArray(2))

            ' The saved texts are written back on every row, so they are set again after each
            ' batch of adds. When ListBox3 is empty, this loop body never runs and the saved texts
            ' are not reassigned.
            ComboBox1.Text = ComboBox1Text
            ComboBox2.Text = ComboBox2Text
            ComboBox3.Text = ComboBox3Text
            ComboBox4.Text = ComboBox4Text
            ComboBox5.Text = ComboBox5Text
            'ComboBox
            ComboBox6.Text = ComboBox6Text
            ComboBox7.Text = ComboBox7Text
            ComboBox8.Text = ComboBox8Text
            ComboBox9.Text = ComboBox9Text
            ComboBox10.Text = ComboBox10Text
            ComboBox11.Text = ComboBox11Text
            ComboBox12.Text = ComboBox12Text
            ComboBox13.Text = ComboBox13Text
            ComboBox14.Text = ComboBox14Text
            ComboBox15.Text = ComboBox15Text
            ComboBox15_1.Text = ComboBox15_1Text
            ComboBox15_2.Text = ComboBox15_2Text
            ComboBox15_3.Text = ComboBox15_3Text
            ComboBox15_4.Text = ComboBox15_4Text
            ComboBox15_5.Text = ComboBox15_5Text
            ComboBox16.Text = ComboBox16Text
            ComboBox17.Text = ComboBox17Text
            ComboBox18.Text = ComboBox18Text
            ComboBox19.Text = ComboBox19Text
            ComboBox20.Text = ComboBox20Text
            ComboBox21.Text = ComboBox21Text
            ComboBox22.Text = ComboBox22Text
            ComboBox23.Text = ComboBox23Text
            ComboBox24.Text = ComboBox24Text
            ComboBox25.Text = ComboBox25Text
            ComboBox26.Text = ComboBox26Text
            ComboBox27.Text = ComboBox27Text
            ' NodeNumber tracks the position in Module1.GenBunrui and is reset to 0 before each
            ' tree's pass. When the category equals the k-th name, the entry is added under root
            ' k. Example: with names A, B, C and a row whose category is B, the match happens at
            ' NodeNumber 1, so the child goes under TreeView1.Nodes(1).
            Dim NodeNumber = 0
            Dim BunruiName As String = ""
            For Each BunruiName In Module1.GenBunrui
                ' A category that matches no name gets no tree node but still appears in the
                ' combos. A name listed twice makes the row appear under each matching root.
                ' Module1.GenBunrui must enumerate in the same order and length as the list used
                ' for the roots; otherwise Nodes(NodeNumber) points at the wrong root or past the
                ' last one.
                If CutArray(3) = BunruiName Then
                    TreeView1.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            ' Each remaining pass repeats the same position match for one more tree, so TreeView1
            ' through TreeView32 end up with identical children.
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView2.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView3.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView4.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView5.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView6.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView7.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView8.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView9.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView10.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next

            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView11.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView12.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView13.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView14.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView15.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView16.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView17.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView18.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView19.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView20.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next

            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView21.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView22.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView23.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView24.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView25.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView26.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView27.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView28.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView29.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView30.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next

            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView31.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.GenBunrui
                If CutArray(3) = BunruiName Then
                    TreeView32.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
        Next

        ' ListBox6 entries use the same 'key,col0,col1,category' layout. Here HouAddWord is
        ' appended to col1 on every row, with no check on col0.
        For Each RowEntry In ListBox6.Items
            Dim CutArray As String() = Split(RowEntry, ",")
            CutArray(2) += HouAddWord
            ' Only ComboBox31–35 receive these rows, each as 'col0,col1' after its blank item.
            ComboBox31.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox32.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox33.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox34.Items.Add(CutArray(1) & "," & CutArray(2))
            ComboBox35.Items.Add(CutArray(1) & "," & CutArray(2))
            ' As in the first loop, the saved texts are restored on each row and are not
            ' reassigned when ListBox6 is empty.
            ComboBox31.Text = ComboBox31Text
            ComboBox32.Text = ComboBox32Text
            ComboBox33.Text = ComboBox33Text
            ComboBox34.Text = ComboBox34Text
            ComboBox35.Text = ComboBox35Text
            ' This is the same position match as above, but over Module1.PkgBunrui. Its order and
            ' length must match the roots added to TreeView33–37 from PkgBunrui.
            Dim NodeNumber = 0
            Dim BunruiName As String = ""
            For Each BunruiName In Module1.PkgBunrui

                If CutArray(3) = BunruiName Then
                    TreeView33.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            ' The remaining passes give TreeView34 through TreeView37 the same children as
            ' TreeView33.
            NodeNumber = 0
            For Each BunruiName In Module1.PkgBunrui
                If CutArray(3) = BunruiName Then
                    TreeView34.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.PkgBunrui
                If CutArray(3) = BunruiName Then
                    TreeView35.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.PkgBunrui
                If CutArray(3) = BunruiName Then
                    TreeView36.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next
            NodeNumber = 0
            For Each BunruiName In Module1.PkgBunrui
                If CutArray(3) = BunruiName Then
                    TreeView37.Nodes(NodeNumber).Nodes.Add(CutArray(1) & "," & CutArray(2))
                End If
                NodeNumber += 1
            Next

        Next
    End Sub

End Class
