' Rebuilds the form's pick lists from three comma-separated files. Shokika first saves the text
' shown in each combo box and empties every list box, combo box and tree view. It then reads File
' and File6 into one pair of list boxes and File12 into another, cutting each line down to four
' comma-joined parts: the field tested for blank, two more fields, and a category field. Each pair
' is merged so rows with a non-blank first part come first. The merged rows fill the combo boxes
' and the child nodes of trees whose roots come from GenBunrui or PkgBunrui, and the saved texts
' are written back.
Imports System.IO.Compression
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Drawing.Text
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads File, File6, File12, GenBunrui and PkgBunrui, so these must hold their values before
    ''' the call. Every control it fills is cleared first, so calling it again replaces the contents
    ''' rather than appending to them.
    ''' </summary>
    Public Sub Shokika()

        Dim TmpR As String
        Dim Tmp1 As String
        Dim Tmp2 As String
        Dim Tmp3 As String
        Dim Tmp4 As String

        Dim Tmpt As String
        Dim Tmpu As String
        Dim TmpNo As Integer

        ' Split returns a new array each time, so the one-element starting size of these arrays
        ' only matters before the first Split.
        Dim TmpS(0) As String
        Dim Tmp5(0) As String
        Dim Tmp6(0) As String
        Dim Tmp7(0) As String

        Dim Text1 As String = ""
        Dim Text2 As String = ""
        Dim Text3 As String = ""
        Dim Text4 As String = ""
        Dim Text5 As String = ""
        Dim Text6 As String = ""
        Dim Text7 As String = ""
        Dim Text8 As String = ""
        Dim Text9 As String = ""
        Dim Text10 As String = ""
        Dim Text11 As String = ""
        Dim Text12 As String = ""
        Dim Text13 As String = ""
        Dim Text14 As String = ""
        Dim Text15 As String = ""
        Dim Text15_1 As String = ""
        Dim Text15_2 As String = ""
        Dim Text15_3 As String = ""
        Dim Text15_4 As String = ""
        Dim Text15_5 As String = ""
        Dim Text16 As String = ""
        Dim Text17 As String = ""
        Dim Text18 As String = ""
        Dim Text19 As String = ""
        Dim Text20 As String = ""
        Dim Text21 As String = ""
        Dim Text22 As String = ""
        Dim Text23 As String = ""
        Dim Text24 As String = ""
        Dim Text25 As String = ""
        Dim Text26 As String = ""
        Dim Text27 As String = ""
        Dim Text31 As String = ""
        Dim Text32 As String = ""
        Dim Text33 As String = ""
        Dim Text34 As String = ""
        Dim Text35 As String = ""

        ' Each combo box's visible text is captured before its Items are cleared, so the earlier
        ' choice or typed text can be put back after the lists are rebuilt.
        Text1 = ComboBox1.Text
        Text2 = ComboBox2.Text
        Text3 = ComboBox3.Text
        Text4 = ComboBox4.Text
        Text5 = ComboBox5.Text
        Text6 = ComboBox6.Text
        Text7 = ComboBox7.Text
        Text8 = ComboBox8.Text
        Text9 = ComboBox9.Text
        Text10 = ComboBox10.Text
        Text11 = ComboBox11.Text
        Text12 = ComboBox12.Text
        Text13 = ComboBox13.Text
        Text14 = ComboBox14.Text
        Text15 = ComboBox15.Text
        Text15_1 = ComboBox15_1.Text
        Text15_2 = ComboBox15_2.Text
        Text15_3 = ComboBox15_3.Text
        Text15_4 = ComboBox15_4.Text
        Text15_5 = ComboBox15_5.Text
        Text16 = ComboBox16.Text
        Text17 = ComboBox17.Text
        Text18 = ComboBox18.Text
        Text19 = ComboBox19.Text
        Text20 = ComboBox20.Text
        Text21 = ComboBox21.Text
        Text22 = ComboBox22.Text
        Text23 = ComboBox23.Text
        Text24 = ComboBox24.Text
        Text25 = ComboBox25.Text
        Text26 = ComboBox26.Text
        Text27 = ComboBox27.Text
        Text31 = ComboBox31.Text
        Text32 = ComboBox32.Text
        Text33 = ComboBox33.Text
        Text34 = ComboBox34.Text
        Text35 = ComboBox35.Text

        ' ListBox1 and ListBox2 take the File and File6 rows, and ListBox4 and ListBox5 take the
        ' File12 rows. ListBox3 and ListBox6 hold the merged results that all the code below
        ' reads.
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

        ' The child loops further down look up roots by position, so each tree's roots must be
        ' re-added in exactly the GenBunrui or PkgBunrui order after this clearing.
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

        ' Each combo box gets a blank entry at index 0, ahead of the data rows, so an empty choice
        ' is always offered.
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

        ' Any exception while reading, including a line with too few fields for the indexes used
        ' below, shows its message and leaves the method. In that case the combo boxes hold only
        ' their blank entry, the trees stay empty, and the saved texts are not restored.
        Try
            ' A missing file is skipped without a message, and the other files are still read.
            If My.Computer.FileSystem.FileExists(File) Then
                ' The VB runtime file numbers used are 1 for File, 12 for File6 and 13 for File12.
                ' The Finally block closes the same three numbers.
                FileOpen(1, File, OpenMode.Input)
                Do Until EOF(1)
                    ' StrBuff is not declared in this method, so the last line read is still held
                    ' in it after the call returns.
                    StrBuff = LineInput(1)
                    ' Split keeps empty fields, so every array position matches a column: 'x,,y'
                    ' splits into three elements with an empty middle one.
                    TmpS = Split(StrBuff, ",")
                    ' Reading TmpS(6) and TmpS(17) needs at least 18 fields. Rows with a non-blank
                    ' seventh field go to ListBox1 and the rest go to ListBox2, both stored as
                    ' fields 6, 0, 1 and 17. For example, fields 0, 1, 6 and 17 of P1, Apple, K
                    ' and Fruit become 'K,P1,Apple,Fruit'.
                    If TmpS(6) <> "" Then
                        ListBox1.Items.Add(TmpS(6) & "," & TmpS(0) & "," & TmpS(1) & "," & TmpS(17))
                    Else
                        ListBox2.Items.Add(TmpS(6) & "," & TmpS(0) & "," & TmpS(1) & "," & TmpS(17))
                    End If
                Loop
            End If
            If My.Computer.FileSystem.FileExists(File6) Then
                FileOpen(12, File6, OpenMode.Input)
                Do Until EOF(12)
                    StrBuff = LineInput(12)
                    ' File6 rows use another layout: field 2 is tested and stored first and field
                    ' 13 is stored last, so at least 14 fields are needed. The result has the same
                    ' four-part shape as File rows and shares ListBox1 and ListBox2 with them.
                    Tmp6 = Split(StrBuff, ",")
                    If Tmp6(2) <> "" Then
                        ListBox1.Items.Add(Tmp6(2) & "," & Tmp6(0) & "," & Tmp6(1) & "," & Tmp6(13))
                    Else
                        ListBox2.Items.Add(Tmp6(2) & "," & Tmp6(0) & "," & Tmp6(1) & "," & Tmp6(13))
                    End If
                Loop
            End If
            If My.Computer.FileSystem.FileExists(File12) Then
                FileOpen(13, File12, OpenMode.Input)
                Do Until EOF(13)
                    StrBuff = LineInput(13)
                    ' File12 rows store fields 2, 0, 1 and 7, so at least 8 fields are needed.
                    ' They are kept in ListBox4 and ListBox5 because they feed the separate group
                    ' of combo boxes and trees at the end.
                    Tmp7 = Split(StrBuff, ",")
                    If Tmp7(2) <> "" Then
                        ListBox4.Items.Add(Tmp7(2) & "," & Tmp7(0) & "," & Tmp7(1) & "," & Tmp7(7))
                    Else
                        ListBox5.Items.Add(Tmp7(2) & "," & Tmp7(0) & "," & Tmp7(1) & "," & Tmp7(7))
                    End If
                Loop
            End If

            ' ListBox3 receives every ListBox1 item and then every ListBox2 item. As a result,
            ' rows whose first part is non-blank come before rows whose first part is blank.
            Tmp2 = ""
            For Each Tmp1 In ListBox1.Items
                Tmp2 = Tmp1
                ListBox3.Items.Add(Tmp2)
            Next
            For Each Tmp1 In ListBox2.Items
                Tmp2 = Tmp1
                ListBox3.Items.Add(Tmp2)
            Next

            ' ListBox6 is built the same way from ListBox4 and then ListBox5, so non-blank File12
            ' rows come first.
            Tmpt = ""
            For Each Tmpu In ListBox4.Items
                Tmpt = Tmpu
                ListBox6.Items.Add(Tmpt)
            Next
            For Each Tmpu In ListBox5.Items
                Tmpt = Tmpu
                ListBox6.Items.Add(Tmpt)
            Next

        Catch exep As Exception
            ' Exit Sub inside Catch still runs the Finally block, so the files are closed before
            ' the method returns.
            MsgBox(exep.Message)
            Exit Sub
        Finally
            ' All three numbers are closed on both the normal path and the error path, so they are
            ' free again for the next call.
            FileClose(1)
            FileClose(12)
            FileClose(13)
        End Try

        TmpR = ""
        ' TreeView1 through TreeView32 each receive the same GenBunrui roots in GenBunrui's
        ' enumeration order. That order is what makes a root's node index equal to its category's
        ' position in the child loops below.
        For Each TmpR In GenBunrui
            TreeView1.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView2.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView3.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView4.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView5.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView6.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView7.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView8.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView9.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView10.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView11.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView12.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView13.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView14.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView15.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView16.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView17.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView18.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView19.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView20.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView21.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView22.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView23.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView24.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView25.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView26.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView27.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView28.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView29.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView30.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView31.Nodes.Add(TmpR)
        Next

        For Each TmpR In GenBunrui
            TreeView32.Nodes.Add(TmpR)
        Next

        Tmp3 = ""

        ' TreeView33 through TreeView37 get PkgBunrui roots instead, matching the ListBox6 rows
        ' that fill them at the end.
        For Each Tmp3 In PkgBunrui
            TreeView33.Nodes.Add(Tmp3)
        Next

        For Each Tmp3 In PkgBunrui
            TreeView34.Nodes.Add(Tmp3)
        Next

        For Each Tmp3 In PkgBunrui
            TreeView35.Nodes.Add(Tmp3)
        Next

        For Each Tmp3 In PkgBunrui
            TreeView36.Nodes.Add(Tmp3)
        Next

        For Each Tmp3 In PkgBunrui
            TreeView37.Nodes.Add(Tmp3)
        Next

        ' Each merged row is split back into its four parts. Parts 1 and 2 form the visible
        ' 'part1,part2' entry and part 3 picks the tree category; part 0 is not used after the
        ' routing into ListBox1 or ListBox2.
        For Each Tmp1 In ListBox3.Items
            TmpS = Split(Tmp1, ",")
            ' String.Contains is case-sensitive, so a part 1 of 'J10' gets JikaAddWord appended to
            ' part 2 while 'j10' does not. The suffix is added before any combo or tree entry is
            ' built, so both show it.
            If TmpS(1).Contains("J") Then
                TmpS(2) += JikaAddWord
            End If
            ' The same 'part1,part2' string goes into ComboBox1 through ComboBox27 and the
            ' ComboBox15_ series, placed after the blank entry.
            ComboBox1.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox2.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox3.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox4.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox5.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox6.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox7.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox8.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox9.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox10.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox11.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox12.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox13.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox14.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox15.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox15_1.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox15_2.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox15_3.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox15_4.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox15_5.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox16.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox17.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox18.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox19.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox20.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox21.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox22.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox23.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox24.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox25.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox26.Items.Add(TmpS(1) & "," & TmpS(2))
            ComboBox27.Items.Add(TmpS(1) & "," & TmpS(2))

            ' The saved texts are written back after every added row, not once at the end. This
            ' loop body runs only when ListBox3 has at least one row, so with an empty ListBox3
            ' the texts are not put back.
            ComboBox1.Text = Text1
            ComboBox2.Text = Text2
            ComboBox3.Text = Text3
            ComboBox4.Text = Text4
            ComboBox5.Text = Text5
            ComboBox6.Text = Text6
            ComboBox7.Text = Text7
            ComboBox8.Text = Text8
            ComboBox9.Text = Text9
            ComboBox10.Text = Text10
            ComboBox11.Text = Text11
            ComboBox12.Text = Text12
            ComboBox13.Text = Text13
            ComboBox14.Text = Text14
            ComboBox15.Text = Text15
            ComboBox15_1.Text = Text15_1
            ComboBox15_2.Text = Text15_2
            ComboBox15_3.Text = Text15_3
            ComboBox15_4.Text = Text15_4
            ComboBox15_5.Text = Text15_5
            ComboBox16.Text = Text16
            ComboBox17.Text = Text17
            ComboBox18.Text = Text18
            ComboBox19.Text = Text19
            ComboBox20.Text = Text20
            ComboBox21.Text = Text21
            ComboBox22.Text = Text22
            ComboBox23.Text = Text23
            ComboBox24.Text = Text24
            ComboBox25.Text = Text25
            ComboBox26.Text = Text26
            ComboBox27.Text = Text27

            ' TmpNo counts positions in GenBunrui, which match root indexes because the roots were
            ' added by the same enumeration. With GenBunrui A, B, C and part 3 equal to B, the
            ' match comes at TmpNo 1 and the row becomes a child of the second root.
            TmpNo = 0
            For Each Tmp4 In GenBunrui
                ' The category is compared with = against each GenBunrui value. A row whose
                ' category matches none still appears in the combo boxes but in no tree, and a
                ' category listed twice in GenBunrui puts the row under both roots.
                If TmpS(3) = Tmp4 Then
                    TreeView1.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            ' This repeats for each tree. If GenBunrui gained entries after the roots were added,
            ' TmpNo could pass the last root, and this part lies outside the Try block.
            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView2.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView3.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView4.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView5.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView6.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView7.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView8.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView9.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView10.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView11.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView12.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView13.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView14.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView15.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView16.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView17.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView18.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView19.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView20.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView21.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView22.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView23.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView24.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView25.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView26.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView27.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView28.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView29.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView30.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView31.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

            ' TreeView32 is the last tree fed from ListBox3. The ListBox6 rows below go only to
            ' ComboBox31 through ComboBox35 and TreeView33 through TreeView37.
            TmpNo = 0
            For Each Tmp4 In GenBunrui
                If TmpS(3) = Tmp4 Then
                    TreeView32.Nodes(TmpNo).Nodes.Add(TmpS(1) & "," & TmpS(2))
                End If
                TmpNo += 1
            Next

        Next

        ' ListBox6 rows come only from File12 and have the same four-part shape, with part 3 taken
        ' from the source's eighth field.
        For Each Tmp4 In ListBox6.Items
            Tmp5 = Split(Tmp4, ",")
            ' HouAddWord is appended to every row's part 2, with no test like the J check above.
            Tmp5(2) += HouAddWord
            ' These five combo boxes list only File12 rows, each shown as 'part1,part2' after the
            ' blank entry.
            ComboBox31.Items.Add(Tmp5(1) & "," & Tmp5(2))
            ComboBox32.Items.Add(Tmp5(1) & "," & Tmp5(2))
            ComboBox33.Items.Add(Tmp5(1) & "," & Tmp5(2))
            ComboBox34.Items.Add(Tmp5(1) & "," & Tmp5(2))
            ComboBox35.Items.Add(Tmp5(1) & "," & Tmp5(2))

            ' As above, the saved texts are written back inside the loop, so they are restored
            ' only when ListBox6 has at least one row.
            ComboBox31.Text = Text31
            ComboBox32.Text = Text32
            ComboBox33.Text = Text33
            ComboBox34.Text = Text34
            ComboBox35.Text = Text35

            ' This uses the same position counting, now against the PkgBunrui roots. With
            ' PkgBunrui X, Y and part 3 equal to Y, TmpNo is 1 at the match and the row goes under
            ' the second root of each of the five trees.
            TmpNo = 0
            For Each Tmp3 In PkgBunrui
                If Tmp5(3) = Tmp3 Then
                    TreeView33.Nodes(TmpNo).Nodes.Add(Tmp5(1) & "," & Tmp5(2))
                End If
                TmpNo += 1
            Next
            TmpNo = 0
            For Each Tmp3 In PkgBunrui
                If Tmp5(3) = Tmp3 Then
                    TreeView34.Nodes(TmpNo).Nodes.Add(Tmp5(1) & "," & Tmp5(2))
                End If
                TmpNo += 1
            Next
            TmpNo = 0
            For Each Tmp3 In PkgBunrui
                If Tmp5(3) = Tmp3 Then
                    TreeView35.Nodes(TmpNo).Nodes.Add(Tmp5(1) & "," & Tmp5(2))
                End If
                TmpNo += 1
            Next
            TmpNo = 0
            For Each Tmp3 In PkgBunrui
                If Tmp5(3) = Tmp3 Then
                    TreeView36.Nodes(TmpNo).Nodes.Add(Tmp5(1) & "," & Tmp5(2))
                End If
                TmpNo += 1
            Next
            ' TreeView37 is the last tree filled. The method returns nothing; its whole result is
            ' the new contents of the controls.
            TmpNo = 0
            For Each Tmp3 In PkgBunrui
                If Tmp5(3) = Tmp3 Then
                    TreeView37.Nodes(TmpNo).Nodes.Add(Tmp5(1) & "," & Tmp5(2))
                End If
                TmpNo += 1
            Next

        Next

    End Sub

End Class
