' Rebuilds the selection controls of the form from up to two comma-separated files, and maximizes
' the form when it does not fit the screen. Shokika reads File and File6 into ListBox1 or
' ListBox2, depending on whether a key field is filled, and merges both into ListBox3. It then
' fills each of the fifteen combo boxes and fifteen tree views from ListBox3. Tree roots come from
' GenBunrui, and their order matters because entries are attached by root index. Combo text typed
' or chosen before the call is put back after the lists are rebuilt.
Partial Public Class Form12
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Safe to call again at any time, because every list, combo item and tree node it fills is
    ''' cleared first.
    ''' </summary>
    Sub Shokika()

        ' The current Text of each combo box is saved before Items.Clear so it can be reassigned
        ' once the new items exist.
        Dim Syouhin1 As String = ""
        Syouhin1 = ComboBox1.Text
        Dim Syouhin2 As String = ""
        Syouhin2 = ComboBox2.Text
        Dim Syouhin3 As String = ""
        Syouhin3 = ComboBox3.Text
        Dim Syouhin4 As String = ""
        Syouhin4 = ComboBox4.Text
        Dim Syouhin5 As String = ""
        Syouhin5 = ComboBox5.Text
        Dim Syouhin6 As String = ""
        Syouhin6 = ComboBox6.Text
        Dim Syouhin7 As String = ""
        Syouhin7 = ComboBox7.Text
        Dim Syouhin8 As String = ""
        Syouhin8 = ComboBox8.Text
        Dim Syouhin9 As String = ""
        Syouhin9 = ComboBox9.Text
        Dim Syouhin10 As String = ""
        Syouhin10 = ComboBox10.Text
        Dim Syouhin11 As String = ""
        Syouhin11 = ComboBox11.Text
        Dim Syouhin12 As String = ""
        Syouhin12 = ComboBox12.Text
        Dim Syouhin13 As String = ""
        Syouhin13 = ComboBox13.Text
        Dim Syouhin14 As String = ""
        Syouhin14 = ComboBox14.Text
        Dim Syouhin15 As String = ""
        Syouhin15 = ComboBox15.Text


        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ListBox3.Items.Clear()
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

        ' Each combo box starts with an empty item, so a blank choice is always offered at index 0
        ' ahead of the file entries.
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

        ' Every file line is split on commas and indexed up to field 17 (File) or field 13
        ' (File6). A shorter line throws, which lands in the Catch below.
        Try

            If My.Computer.FileSystem.FileExists(File) Then
                FileOpen(1, File, OpenMode.Input)
                Do Until EOF(1)
                    StrBuff = LineInput(1)
                    Dim Strs() As String = Split(StrBuff, ",")
                    ' Lines whose field 6 is filled go to ListBox1, the others to ListBox2. Both
                    ' keep the same four-field layout, "key,field0,field1,group", which the loop
                    ' over ListBox3 depends on.
                    If Strs(6) <> "" Then
                        ListBox1.Items.Add(Strs(6) & "," & Strs(0) & "," & Strs(1) & "," & Strs(17))
                    Else
                        ListBox2.Items.Add(Strs(6) & "," & Strs(0) & "," & Strs(1) & "," & Strs(17))
                    End If
                Loop
            End If


            ' File6 has a different layout. Field 2 plays the role of field 6 in File, and field
            ' 13 plays the role of field 17, so its rows end up in the same four-field form.
            If My.Computer.FileSystem.FileExists(File6) Then
                FileOpen(12, File6, OpenMode.Input)
                Do Until EOF(12)
                    StrBuff = LineInput(12)
                    Dim Strs() As String = Split(StrBuff, ",")
                    If Strs(2) <> "" Then
                        ListBox1.Items.Add(Strs(2) & "," & Strs(0) & "," & Strs(1) & "," & Strs(13))
                    Else
                        ListBox2.Items.Add(Strs(2) & "," & Strs(0) & "," & Strs(1) & "," & Strs(13))
                    End If
                Loop
            End If

            Dim dt As String = ""

            ' ListBox3 receives all ListBox1 entries first, then all ListBox2 entries. Entries
            ' with a key therefore appear before those without one in every combo box and tree.
            For Each dt In ListBox1.Items
                ListBox3.Items.Add(dt)
            Next

            For Each dt In ListBox2.Items
                ListBox3.Items.Add(dt)
            Next

        Catch ex As Exception
            ' After an error the message is shown and the method returns before any tree or combo
            ' box is filled. The combo boxes are left holding only their blank item.
            MsgBox(ex.Message)
            Exit Sub
        Finally
            ' The Finally block runs on both normal and error exits, so the file numbers opened
            ' above are released either way.
            FileClose(1)
            FileClose(12)
            FileClose(13)
        End Try

        Dim buf As String = ""


        ' GenBunrui is added in the same order to every tree. Root index i of each tree therefore
        ' matches position i in GenBunrui, which the child loops rely on.
        For Each buf In GenBunrui

            TreeView1.Nodes.Add(buf)

        Next
        For Each buf In GenBunrui

            TreeView2.Nodes.Add(buf)

        Next
        For Each buf In GenBunrui

            TreeView3.Nodes.Add(buf)

        Next
        For Each buf In GenBunrui

            TreeView4.Nodes.Add(buf)

        Next
        For Each buf In GenBunrui

            TreeView5.Nodes.Add(buf)

        Next

        For Each buf In GenBunrui

            TreeView6.Nodes.Add(buf)

        Next

        For Each buf In GenBunrui

            TreeView7.Nodes.Add(buf)

        Next

        For Each buf In GenBunrui

            TreeView8.Nodes.Add(buf)

        Next

        For Each buf In GenBunrui

            TreeView9.Nodes.Add(buf)

        Next

        For Each buf In GenBunrui

            TreeView10.Nodes.Add(buf)

        Next

        For Each buf In GenBunrui

            TreeView11.Nodes.Add(buf)

        Next

        For Each buf In GenBunrui

            TreeView12.Nodes.Add(buf)

        Next

        For Each buf In GenBunrui

            TreeView13.Nodes.Add(buf)

        Next

        For Each buf In GenBunrui

            TreeView14.Nodes.Add(buf)

        Next

        For Each buf In GenBunrui

            TreeView15.Nodes.Add(buf)

        Next

        Dim add As String


        For Each add In ListBox3.Items

            ' The fields were produced by a comma split, so they contain no commas. Re-splitting
            ' the joined entry gives back the same four parts: Strs(1) is field 0, Strs(2) is
            ' field 1, and Strs(3) is the group.
            Dim Strs() As String = Split(add, ",")

            ' When field 0 contains an uppercase "J", JikaAddWord is appended to field 1. This
            ' happens before the text is used, so both the combo items and the tree children show
            ' the extended label.
            If Strs(1).Contains("J") Then
                Strs(2) &= JikaAddWord
            End If

            ComboBox1.Items.Add(Strs(1) & "," & Strs(2))
            ComboBox2.Items.Add(Strs(1) & "," & Strs(2))
            ComboBox3.Items.Add(Strs(1) & "," & Strs(2))
            ComboBox4.Items.Add(Strs(1) & "," & Strs(2))
            ComboBox5.Items.Add(Strs(1) & "," & Strs(2))
            ComboBox6.Items.Add(Strs(1) & "," & Strs(2))
            ComboBox7.Items.Add(Strs(1) & "," & Strs(2))
            ComboBox8.Items.Add(Strs(1) & "," & Strs(2))
            ComboBox9.Items.Add(Strs(1) & "," & Strs(2))
            ComboBox10.Items.Add(Strs(1) & "," & Strs(2))
            ComboBox11.Items.Add(Strs(1) & "," & Strs(2))
            ComboBox12.Items.Add(Strs(1) & "," & Strs(2))
            ComboBox13.Items.Add(Strs(1) & "," & Strs(2))
            ComboBox14.Items.Add(Strs(1) & "," & Strs(2))
            ComboBox15.Items.Add(Strs(1) & "," & Strs(2))

            ' The saved texts are reassigned on every pass of the loop, so the last pass decides
            ' the final value. If ListBox3 is empty, this block never runs.
            ComboBox1.Text = Syouhin1
            ComboBox2.Text = Syouhin2
            ComboBox3.Text = Syouhin3
            ComboBox4.Text = Syouhin4
            ComboBox5.Text = Syouhin5
            ComboBox6.Text = Syouhin6
            ComboBox7.Text = Syouhin7
            ComboBox8.Text = Syouhin8
            ComboBox9.Text = Syouhin9
            ComboBox10.Text = Syouhin10
            ComboBox11.Text = Syouhin11
            ComboBox12.Text = Syouhin12
            ComboBox13.Text = Syouhin13
            ComboBox14.Text = Syouhin14
            ComboBox15.Text = Syouhin15


            Dim th As String
            Dim i As Integer

            i = 0

            ' GenBunrui is walked while i counts positions, and the entry goes under the root at
            ' index i whenever the group equals that element. For example, with GenBunrui =
            ' {"A","B"} and group "B", it is added under root 1. A group matching no element
            ' appears only in the combo boxes; a duplicated element gets the entry under each
            ' matching root.
            For Each th In GenBunrui
                If Strs(3) = th Then
                    TreeView1.Nodes(i).Nodes.Add(Strs(1) & "," & Strs(2))
                End If
                i += 1
            Next

            i = 0

            For Each th In GenBunrui
                If Strs(3) = th Then
                    TreeView2.Nodes(i).Nodes.Add(Strs(1) & "," & Strs(2))
                End If
                i += 1
            Next

            i = 0

            For Each th In GenBunrui
                If Strs(3) = th Then
                    TreeView3.Nodes(i).Nodes.Add(Strs(1) & "," & Strs(2))
                End If
                i += 1
            Next

            i = 0

            For Each th In GenBunrui
                If Strs(3) = th Then
                    TreeView4.Nodes(i).Nodes.Add(Strs(1) & "," & Strs(2))
                End If
                i += 1
            Next

            i = 0

            For Each th In GenBunrui
                If Strs(3) = th Then
                    TreeView5.Nodes(i).Nodes.Add(Strs(1) & "," & Strs(2))
                End If
                i += 1
            Next

            i = 0

            For Each th In GenBunrui
                If Strs(3) = th Then
                    TreeView6.Nodes(i).Nodes.Add(Strs(1) & "," & Strs(2))
                End If
                i += 1
            Next

            i = 0

            For Each th In GenBunrui
                If Strs(3) = th Then
                    TreeView7.Nodes(i).Nodes.Add(Strs(1) & "," & Strs(2))
                End If
                i += 1
            Next

            i = 0

            For Each th In GenBunrui
                If Strs(3) = th Then
                    TreeView8.Nodes(i).Nodes.Add(Strs(1) & "," & Strs(2))
                End If
                i += 1
            Next

            i = 0

            For Each th In GenBunrui
                If Strs(3) = th Then
                    TreeView9.Nodes(i).Nodes.Add(Strs(1) & "," & Strs(2))
                End If
                i += 1
            Next

            i = 0

            For Each th In GenBunrui
                If Strs(3) = th Then
                    TreeView10.Nodes(i).Nodes.Add(Strs(1) & "," & Strs(2))
                End If
                i += 1
            Next

            i = 0

            For Each th In GenBunrui
                If Strs(3) = th Then
                    TreeView11.Nodes(i).Nodes.Add(Strs(1) & "," & Strs(2))
                End If
                i += 1
            Next

            i = 0

            For Each th In GenBunrui
                If Strs(3) = th Then
                    TreeView12.Nodes(i).Nodes.Add(Strs(1) & "," & Strs(2))
                End If
                i += 1
            Next

            i = 0

            For Each th In GenBunrui
                If Strs(3) = th Then
                    TreeView13.Nodes(i).Nodes.Add(Strs(1) & "," & Strs(2))
                End If
                i += 1
            Next

            i = 0

            For Each th In GenBunrui
                If Strs(3) = th Then
                    TreeView14.Nodes(i).Nodes.Add(Strs(1) & "," & Strs(2))
                End If
                i += 1
            Next

            i = 0

            For Each th In GenBunrui
                If Strs(3) = th Then
                    TreeView15.Nodes(i).Nodes.Add(Strs(1) & "," & Strs(2))
                End If
                i += 1
            Next

        Next


        ' The drop-down width is sized to the widest ComboBox1 item in that box's font, plus 20
        ' pixels of margin. All combo boxes hold the same items, so one measurement serves all
        ' fifteen.
        Dim maxWidth As Integer = 0
        Dim it As String

        For Each it In ComboBox1.Items
            maxWidth = Math.Max(maxWidth, TextRenderer.MeasureText(it, ComboBox1.Font).Width)
        Next
        maxWidth += 20

        ' The boxes are only ever widened, never shrunk. For example, if the widest item is 180
        ' px, maxWidth becomes 200; with a current width of 150 all fifteen change to 200, and
        ' with 250 nothing changes. Only ComboBox1's width is compared.
        If ComboBox1.DropDownWidth < maxWidth Then
            ComboBox1.DropDownWidth = maxWidth
            ComboBox2.DropDownWidth = maxWidth
            ComboBox3.DropDownWidth = maxWidth
            ComboBox4.DropDownWidth = maxWidth
            ComboBox5.DropDownWidth = maxWidth
            ComboBox6.DropDownWidth = maxWidth
            ComboBox7.DropDownWidth = maxWidth
            ComboBox8.DropDownWidth = maxWidth
            ComboBox9.DropDownWidth = maxWidth
            ComboBox10.DropDownWidth = maxWidth
            ComboBox11.DropDownWidth = maxWidth
            ComboBox12.DropDownWidth = maxWidth
            ComboBox13.DropDownWidth = maxWidth
            ComboBox14.DropDownWidth = maxWidth
            ComboBox15.DropDownWidth = maxWidth

        End If


    End Sub

    ''' <summary>
    ''' Runs once the form is first displayed, when its final size is known.
    ''' </summary>
    Private Sub Form12_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        '作業領域の幅
        Dim w As Integer = System.Windows.Forms.SystemInformation.WorkingArea.Width
        '作業領域の高さ
        Dim h As Integer = System.Windows.Forms.SystemInformation.WorkingArea.Height
        '表示するフォームの幅
        Dim fw As Integer = Me.Width
        '表示するフォームの高さ
        Dim fh As Integer = Me.Height

        ' The form is maximized if either dimension exceeds the working area, which excludes the
        ' taskbar. For example, with a 1366×728 area and a 1024×768 form, the height alone
        ' triggers maximization.
        If w < fw Or h < fh Then

            Me.WindowState = FormWindowState.Maximized

        End If

    End Sub

End Class
