' Manages one data-entry form's attached picture, its fifteen tree pickers and a full reset. A
' file confirmed in OpenFileDialog1 is loaded into PictureBox1, and the picture's size and
' extension are shown beside it. Button5 clears every field and reads a comma-separated file line
' by line into ListBox1, which then supplies the list items for all fifteen ComboBoxes. Each of
' Button6 to Button20 toggles a TreeView just below or above its matching ComboBox. The tree's
' LostFocus and node double-click handlers close it again, and a double-click also copies the
' node's text into the combo. Buttons numbered 38 upward show Form15 and write their own number
' into its TextBox2.
Partial Public Class Form12
    Inherits Form

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The dialog result is not checked here, because the loading happens in the FileOk
        ' handler; the dialog raises that event only when the user confirms a file, so Cancel
        ' leaves the form unchanged.
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Try
            ' The file is opened read-only with FileMode.Open, so a missing or locked file throws
            ' here. That error goes to the outer Catch before PictureBox1 or any text box has
            ' changed.
            Dim Istream As New System.IO.FileStream(OpenFileDialog1.FileName, IO.FileMode.Open, IO.FileAccess.Read)
            ' The inner Try keeps conversion errors apart. If the file cannot be turned into an
            ' image, its message is shown and the sub exits before the assignment completes, so
            ' PictureBox1 and TextBox21 to TextBox24 keep describing the previous picture.
            Try
                'Stream を画像に変換する
                PictureBox1.Image = ImageCopy(Istream)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            Finally
                ' Finally also runs on the Exit Sub path, so the stream is closed whether or not
                ' the conversion worked. The image that ImageCopy returned therefore has to stay
                ' usable after its source stream is closed.
                Istream.Close()
            End Try
            ' The path is written only after a successful conversion, so TextBox21 never names a
            ' file that failed to load.
            TextBox21.Text = OpenFileDialog1.FileName
            Istream.Close()

            ' Dimensions are read back from the image now held by PictureBox1, in pixels; for a
            ' 640 by 480 picture, TextBox22 and TextBox23 show 640 and 480.
            Dim wid As Double = PictureBox1.Image.Width
            Dim hei As Double = PictureBox1.Image.Height

            ' GetExtension keeps the leading dot, so photo.png gives .png, and a name with no
            ' extension gives an empty string.
            Dim extensionName As String = System.IO.Path.GetExtension(OpenFileDialog1.FileName)
            TextBox22.Text = CStr(wid)
            TextBox23.Text = CStr(hei)
            TextBox24.Text = extensionName
        Catch ex As Exception
            ' Failures from opening the file are shown as a message box and go no further; the
            ' form keeps whatever it showed before.
            MsgBox(ex.Message)
        End Try

    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Clears only the picture and its four description boxes; the entry rows, the combos and
        ' ListBox1 are left as they are, unlike the reset in Button5.
        PictureBox1.Image = Nothing
        TextBox21.Text = ""
        TextBox22.Text = ""
        TextBox23.Text = ""
        TextBox24.Text = ""
    End Sub

    ''' <summary>
    ''' Returns the whole form to a blank state and rebuilds the fifteen combo lists from File. The
    ''' order matters: each combo is cleared before its blank entry is added, and ListBox1 must be
    ''' filled from the file before the loop at jump2 copies its rows into the combos.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        TextBox1.Text = ""
        TextBox2.Text = ""
        ' ComboBox29 is refilled from GenBunrui rather than just cleared, so its choices are still
        ' there after a reset; any repeated value in GenBunrui appears more than once.
        ComboBox29.Items.Clear()
        For Each str2 As String In GenBunrui
            ComboBox29.Items.Add(str2)
        Next

        ' Each of the fifteen rows is a HaigoKind control, a ComboBox and a TextBox, cleared
        ' together here; the ComboBox items are added again further down.
        HaigoKind1.Text = ""
        ComboBox1.Items.Clear()
        TextBox5.Text = ""
        HaigoKind2.Text = ""
        ComboBox2.Items.Clear()
        TextBox6.Text = ""
        HaigoKind3.Text = ""
        ComboBox3.Items.Clear()
        TextBox7.Text = ""
        HaigoKind4.Text = ""
        ComboBox4.Items.Clear()
        TextBox8.Text = ""
        HaigoKind5.Text = ""
        ComboBox5.Items.Clear()
        TextBox9.Text = ""
        HaigoKind6.Text = ""
        ComboBox6.Items.Clear()
        TextBox10.Text = ""
        HaigoKind7.Text = ""
        ComboBox7.Items.Clear()
        TextBox11.Text = ""
        HaigoKind8.Text = ""
        ComboBox8.Items.Clear()
        TextBox12.Text = ""
        HaigoKind9.Text = ""
        ComboBox9.Items.Clear()
        TextBox13.Text = ""
        HaigoKind10.Text = ""
        ComboBox10.Items.Clear()
        TextBox14.Text = ""
        HaigoKind11.Text = ""
        ComboBox11.Items.Clear()
        TextBox15.Text = ""
        HaigoKind12.Text = ""
        ComboBox12.Items.Clear()
        TextBox16.Text = ""
        HaigoKind13.Text = ""
        ComboBox13.Items.Clear()
        TextBox17.Text = ""
        HaigoKind14.Text = ""
        ComboBox14.Items.Clear()
        TextBox18.Text = ""
        HaigoKind15.Text = ""
        ComboBox15.Items.Clear()
        TextBox19.Text = ""

        ' Two more text fields outside the fifteen rows are blanked as well.
        TextBox3.Text = ""
        TextBox4.Text = ""

        ' The same picture reset that Button4 performs.
        TextBox21.Text = ""
        TextBox22.Text = ""
        TextBox23.Text = ""
        TextBox24.Text = ""
        PictureBox1.Image = Nothing

        ' ListBox1 is emptied so the rows read below are not appended to those from an earlier
        ' reset.
        ListBox1.Items.Clear()

        ' A blank item goes in first, so index 0 of each combo is an empty choice ahead of the
        ' rows from the file.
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

        ' Dir is created when it is missing, but the read below depends only on File, whose
        ' existence is checked on its own.
        If My.Computer.FileSystem.DirectoryExists(Dir) Then

        Else
            My.Computer.FileSystem.CreateDirectory(Dir)
        End If

        If My.Computer.FileSystem.FileExists(File) Then

        Else
            ' When the file is absent, ListBox1 stays empty and the loop at jump2 adds nothing, so
            ' each combo ends up holding only its blank item.
            GoTo jump2
        End If
        Try
            ' Uses the legacy file-number API with number 1. The Finally has to close it, because
            ' calling FileOpen again on a number that is still open throws.
            FileOpen(1, File, OpenMode.Input)   'ファイルをオープン、filehandleは１です。
            Do Until EOF(1)  'end of fileまでLoop

                StrBuff = LineInput(1)   '１行ずつStrBuffへ
                Dim strArray As String() = Split(StrBuff, ",")
                ' Each line needs at least seven comma-separated fields. ListBox1 gets field 6
                ' first, then fields 0 and 1, so A,B,c,d,e,f,G becomes G,A,B. A shorter line
                ' throws IndexOutOfRangeException, which is caught below.
                ListBox1.Items.Add(strArray(6) & "," & strArray(0) & "," & strArray(1))

            Loop

        Catch ex As Exception
            MsgBox(ex.Message)
            ' On a read error the sub exits after FileClose. Rows already added stay in ListBox1,
            ' but the combos keep only their blank item and the radio buttons are not reset.
            Exit Sub
        Finally
            FileClose(1)                                                       'ファイルをクローズ
        End Try
jump2:
        ' Every row in ListBox1 comes from the file read above, since the list was cleared earlier
        ' in this sub.
        For Each str As String In ListBox1.Items

            ' The parts were produced by splitting on commas, so none contains a comma and each
            ' row splits back into exactly three. Indices 1 and 2 are the file's fields 0 and 1,
            ' so G,A,B yields A,B.
            Dim strArray As String() = Split(str, ",")

            ' The same pair goes into all fifteen combos, so they share one list, in file order,
            ' after the blank item.
            ComboBox1.Items.Add(strArray(1) & "," & strArray(2))
            ComboBox2.Items.Add(strArray(1) & "," & strArray(2))
            ComboBox3.Items.Add(strArray(1) & "," & strArray(2))
            ComboBox4.Items.Add(strArray(1) & "," & strArray(2))
            ComboBox5.Items.Add(strArray(1) & "," & strArray(2))
            ComboBox6.Items.Add(strArray(1) & "," & strArray(2))
            ComboBox7.Items.Add(strArray(1) & "," & strArray(2))
            ComboBox8.Items.Add(strArray(1) & "," & strArray(2))
            ComboBox9.Items.Add(strArray(1) & "," & strArray(2))
            ComboBox10.Items.Add(strArray(1) & "," & strArray(2))
            ComboBox11.Items.Add(strArray(1) & "," & strArray(2))
            ComboBox12.Items.Add(strArray(1) & "," & strArray(2))
            ComboBox13.Items.Add(strArray(1) & "," & strArray(2))
            ComboBox14.Items.Add(strArray(1) & "," & strArray(2))
            ComboBox15.Items.Add(strArray(1) & "," & strArray(2))

        Next

        Try
            ' After every reset that gets this far, RadioButton1 is checked and RadioButton2 is
            ' cleared; a failure is reported without stopping the sub.
            RadioButton1.Checked = True
            RadioButton2.Checked = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Toggles TreeView1 as a drop-down for ComboBox1. When hidden, the tree is moved to sit
    ''' directly under the combo, given the combo's width, shown and focused; when visible, it is
    ''' hidden.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        If TreeView1.Visible = False Then

            TreeView1.Left = ComboBox1.Location.X
            ' Top is the combo's bottom edge: a combo at Y 120 with height 21 places the tree at
            ' 141. Location is relative to the combo's parent, so the tree lines up only when it
            ' shares that parent.
            TreeView1.Top = ComboBox1.Location.Y + ComboBox1.Height
            TreeView1.Width = ComboBox1.Width

            TreeView1.Visible = True
            ' Focus is needed so that clicking anywhere else raises LostFocus, and that event is
            ' what hides the tree.
            TreeView1.Focus()

        Else

            TreeView1.Visible = False

        End If

    End Sub


    ''' <summary>
    ''' Hides and collapses the tree when focus leaves it, unless focus has moved to Button6.
    ''' Clicking Button6 while the tree is open moves focus there before Click runs. If the tree
    ''' were hidden at that point, the click handler would find it hidden and open it again, so
    ''' skipping here lets the click close it.
    ''' </summary>
    Private Sub TreeView1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.LostFocus


        If Button6.Focused Then

        Else

            ' Collapsing means the tree reopens showing only its top level.
            TreeView1.CollapseAll()
            TreeView1.Visible = False

        End If


    End Sub


    Private Sub TreeView1_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick

        ' The text comes from SelectedNode, which the click on the node has set. It is written
        ' into the combo's edit text, which does not need to match any of the combo's items.
        ComboBox1.Text = TreeView1.SelectedNode.Text
        TreeView1.CollapseAll()
        TreeView1.Visible = False

    End Sub


    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        ' The same toggle as Button6, for TreeView2 placed under ComboBox2.
        If TreeView2.Visible = False Then

            TreeView2.Left = ComboBox2.Location.X
            TreeView2.Top = ComboBox2.Location.Y + ComboBox2.Height
            TreeView2.Width = ComboBox2.Width

            TreeView2.Visible = True
            TreeView2.Focus()

        Else

            TreeView2.Visible = False

        End If

    End Sub
    Private Sub TreeView2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView2.LostFocus

        ' Button7 is exempt for the same reason Button6 is exempt for TreeView1: the click that
        ' follows can then close the tree.
        If Button7.Focused Then

        Else

            TreeView2.CollapseAll()
            TreeView2.Visible = False

        End If
    End Sub
    Private Sub TreeView2_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView2.NodeMouseDoubleClick

        ' The picked node's text replaces whatever was typed or chosen in ComboBox2.
        ComboBox2.Text = TreeView2.SelectedNode.Text
        TreeView2.CollapseAll()
        TreeView2.Visible = False
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        If TreeView3.Visible = False Then

            TreeView3.Left = ComboBox3.Location.X
            ' Drops down below ComboBox3, like the first seven pickers.
            TreeView3.Top = ComboBox3.Location.Y + ComboBox3.Height
            TreeView3.Width = ComboBox3.Width

            TreeView3.Visible = True
            TreeView3.Focus()

        Else

            TreeView3.Visible = False

        End If
    End Sub
    Private Sub TreeView3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView3.LostFocus

        ' Leaving the tree by any route other than Button8 closes it.
        If Button8.Focused Then

        Else

            TreeView3.CollapseAll()
            TreeView3.Visible = False

        End If
    End Sub

    Private Sub TreeView3_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView3.NodeMouseDoubleClick

        ' ComboBox3 gets the node text; its item list is not changed.
        ComboBox3.Text = TreeView3.SelectedNode.Text
        TreeView3.CollapseAll()
        TreeView3.Visible = False
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        If TreeView4.Visible = False Then

            TreeView4.Left = ComboBox4.Location.X
            ' Below-the-combo placement again, for ComboBox4.
            TreeView4.Top = ComboBox4.Location.Y + ComboBox4.Height
            TreeView4.Width = ComboBox4.Width

            TreeView4.Visible = True
            TreeView4.Focus()

        Else

            TreeView4.Visible = False

        End If
    End Sub

    Private Sub TreeView4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView4.LostFocus
        If Button9.Focused Then

        Else

            TreeView4.CollapseAll()
            TreeView4.Visible = False

        End If

    End Sub

    Private Sub TreeView4_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView4.NodeMouseDoubleClick

        ' ComboBox4 receives the node text, and the tree closes collapsed.
        ComboBox4.Text = TreeView4.SelectedNode.Text
        TreeView4.CollapseAll()
        TreeView4.Visible = False
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        If TreeView5.Visible = False Then

            TreeView5.Left = ComboBox5.Location.X
            ' Below-the-combo placement for ComboBox5.
            TreeView5.Top = ComboBox5.Location.Y + ComboBox5.Height
            TreeView5.Width = ComboBox5.Width

            TreeView5.Visible = True
            TreeView5.Focus()

        Else

            TreeView5.Visible = False

        End If
    End Sub

    Private Sub TreeView5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView5.LostFocus
        If Button10.Focused Then

        Else

            TreeView5.CollapseAll()
            TreeView5.Visible = False
        End If
    End Sub

    Private Sub TreeView5_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView5.NodeMouseDoubleClick

        ' ComboBox5 receives the node text.
        ComboBox5.Text = TreeView5.SelectedNode.Text
        TreeView5.CollapseAll()
        TreeView5.Visible = False
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

        If TreeView6.Visible = False Then

            TreeView6.Left = ComboBox6.Location.X
            ' Below-the-combo placement for ComboBox6.
            TreeView6.Top = ComboBox6.Location.Y + ComboBox6.Height
            TreeView6.Width = ComboBox6.Width

            TreeView6.Visible = True
            TreeView6.Focus()

        Else

            TreeView6.Visible = False

        End If
    End Sub
    Private Sub TreeView6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView6.LostFocus
        If Button11.Focused Then

        Else

            TreeView6.CollapseAll()
            TreeView6.Visible = False
        End If
    End Sub
    Private Sub TreeView6_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView6.NodeMouseDoubleClick

        ' ComboBox6 receives the node text.
        ComboBox6.Text = TreeView6.SelectedNode.Text
        TreeView6.CollapseAll()
        TreeView6.Visible = False
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

        If TreeView7.Visible = False Then

            TreeView7.Left = ComboBox7.Location.X
            ' ComboBox7 has the last tree that opens downward.
            TreeView7.Top = ComboBox7.Location.Y + ComboBox7.Height
            TreeView7.Width = ComboBox7.Width

            TreeView7.Visible = True
            TreeView7.Focus()

        Else

            TreeView7.Visible = False

        End If
    End Sub

    Private Sub TreeView7_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView7.LostFocus
        If Button12.Focused Then

        Else

            TreeView7.CollapseAll()
            TreeView7.Visible = False
        End If
    End Sub
    Private Sub TreeView7_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView7.NodeMouseDoubleClick

        ' ComboBox7 receives the node text.
        ComboBox7.Text = TreeView7.SelectedNode.Text
        TreeView7.CollapseAll()
        TreeView7.Visible = False
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click

        If TreeView8.Visible = False Then

            TreeView8.Left = ComboBox8.Location.X
            ' From TreeView8 on, the tree opens upward, with its bottom edge on the combo's top: a
            ' combo at Y 400 and a tree 150 high give Top 250. If the combo is closer to the top
            ' of its parent than the tree's height, Top turns negative and the upper part of the
            ' tree is cut off.
            TreeView8.Top = ComboBox8.Location.Y - TreeView8.Height
            TreeView8.Width = ComboBox8.Width

            TreeView8.Visible = True
            TreeView8.Focus()

        Else

            TreeView8.Visible = False

        End If
    End Sub

    Private Sub TreeView8_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView8.LostFocus
        ' Button13 is exempt, as each opener button is for its own tree.
        If Button13.Focused Then

        Else

            TreeView8.CollapseAll()
            TreeView8.Visible = False
        End If
    End Sub
    Private Sub TreeView8_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView8.NodeMouseDoubleClick

        ' ComboBox8 receives the node text.
        ComboBox8.Text = TreeView8.SelectedNode.Text
        TreeView8.CollapseAll()
        TreeView8.Visible = False
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click

        If TreeView9.Visible = False Then

            TreeView9.Left = ComboBox9.Location.X
            ' Upward placement for ComboBox9, using TreeView9's current height.
            TreeView9.Top = ComboBox9.Location.Y - TreeView9.Height
            TreeView9.Width = ComboBox9.Width

            TreeView9.Visible = True
            TreeView9.Focus()

        Else

            TreeView9.Visible = False

        End If
    End Sub
    Private Sub TreeView9_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView9.LostFocus
        If Button14.Focused Then

        Else

            TreeView9.CollapseAll()
            TreeView9.Visible = False
        End If
    End Sub
    Private Sub TreeView9_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView9.NodeMouseDoubleClick

        ' ComboBox9 receives the node text.
        ComboBox9.Text = TreeView9.SelectedNode.Text
        TreeView9.CollapseAll()
        TreeView9.Visible = False
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click

        If TreeView10.Visible = False Then

            TreeView10.Left = ComboBox10.Location.X
            ' Upward placement for ComboBox10.
            TreeView10.Top = ComboBox10.Location.Y - TreeView10.Height
            TreeView10.Width = ComboBox10.Width

            TreeView10.Visible = True
            TreeView10.Focus()

        Else

            TreeView10.Visible = False

        End If
    End Sub

    Private Sub TreeView10_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView10.LostFocus

        If Button15.Focused Then

        Else

            TreeView10.CollapseAll()
            TreeView10.Visible = False
        End If
    End Sub

    Private Sub TreeView10_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView10.NodeMouseDoubleClick

        ' ComboBox10 receives the node text.
        ComboBox10.Text = TreeView10.SelectedNode.Text
        TreeView10.CollapseAll()
        TreeView10.Visible = False
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click

        If TreeView11.Visible = False Then

            TreeView11.Left = ComboBox11.Location.X
            ' Upward placement for ComboBox11.
            TreeView11.Top = ComboBox11.Location.Y - TreeView11.Height
            TreeView11.Width = ComboBox11.Width

            TreeView11.Visible = True
            TreeView11.Focus()

        Else

            TreeView11.Visible = False

        End If
    End Sub
    Private Sub TreeView11_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView11.LostFocus
        If Button16.Focused Then

        Else

            TreeView11.CollapseAll()
            TreeView11.Visible = False
        End If
    End Sub
    Private Sub TreeView11_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView11.NodeMouseDoubleClick

        ' ComboBox11 receives the node text.
        ComboBox11.Text = TreeView11.SelectedNode.Text
        TreeView11.CollapseAll()
        TreeView11.Visible = False
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        If TreeView12.Visible = False Then

            TreeView12.Left = ComboBox12.Location.X
            ' Upward placement for ComboBox12.
            TreeView12.Top = ComboBox12.Location.Y - TreeView12.Height
            TreeView12.Width = ComboBox12.Width

            TreeView12.Visible = True
            TreeView12.Focus()

        Else

            TreeView12.Visible = False

        End If
    End Sub
    Private Sub TreeView12_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView12.LostFocus
        If Button17.Focused Then

        Else

            TreeView12.CollapseAll()
            TreeView12.Visible = False
        End If
    End Sub
    Private Sub TreeView12_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView12.NodeMouseDoubleClick

        ' ComboBox12 receives the node text.
        ComboBox12.Text = TreeView12.SelectedNode.Text
        TreeView12.CollapseAll()
        TreeView12.Visible = False
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click

        If TreeView13.Visible = False Then

            TreeView13.Left = ComboBox13.Location.X
            ' Upward placement for ComboBox13.
            TreeView13.Top = ComboBox13.Location.Y - TreeView13.Height
            TreeView13.Width = ComboBox13.Width

            TreeView13.Visible = True
            TreeView13.Focus()

        Else

            TreeView13.Visible = False

        End If
    End Sub

    Private Sub TreeView13_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView13.LostFocus
        If Button18.Focused Then

        Else

            TreeView13.CollapseAll()
            TreeView13.Visible = False
        End If
    End Sub

    Private Sub TreeView13_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView13.NodeMouseDoubleClick

        ' ComboBox13 receives the node text.
        ComboBox13.Text = TreeView13.SelectedNode.Text
        TreeView13.CollapseAll()
        TreeView13.Visible = False
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click

        If TreeView14.Visible = False Then

            TreeView14.Left = ComboBox14.Location.X
            ' Upward placement for ComboBox14.
            TreeView14.Top = ComboBox14.Location.Y - TreeView14.Height
            TreeView14.Width = ComboBox14.Width

            TreeView14.Visible = True
            TreeView14.Focus()

        Else

            TreeView14.Visible = False

        End If
    End Sub
    Private Sub TreeView14_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView14.LostFocus
        If Button19.Focused Then

        Else

            TreeView14.CollapseAll()
            TreeView14.Visible = False
        End If
    End Sub
    Private Sub TreeView14_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView14.NodeMouseDoubleClick

        ' ComboBox14 receives the node text.
        ComboBox14.Text = TreeView14.SelectedNode.Text
        TreeView14.CollapseAll()
        TreeView14.Visible = False
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click

        If TreeView15.Visible = False Then

            TreeView15.Left = ComboBox15.Location.X
            ' Upward placement for the last picker, ComboBox15.
            TreeView15.Top = ComboBox15.Location.Y - TreeView15.Height
            TreeView15.Width = ComboBox15.Width

            TreeView15.Visible = True
            TreeView15.Focus()

        Else

            TreeView15.Visible = False

        End If
    End Sub

    Private Sub TreeView15_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView15.LostFocus
        ' Button20 is exempt, so its click can close TreeView15.
        If Button20.Focused Then

        Else

            TreeView15.CollapseAll()
            TreeView15.Visible = False
        End If
    End Sub
    Private Sub TreeView15_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView15.NodeMouseDoubleClick

        ' ComboBox15 receives the node text.
        ComboBox15.Text = TreeView15.SelectedNode.Text
        TreeView15.CollapseAll()
        TreeView15.Visible = False
    End Sub

    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click
        ' Form15 is the default instance, so every button here works with the same window. Show
        ' comes before the text is written, so the first time Form15 is shown, its Load runs while
        ' TextBox2 still holds its earlier value.
        Form15.Show()
        Form15.TextBox2.Text = "38"
        ' Activate brings Form15 to the front when Show finds it already open behind this form.
        Form15.Activate()
    End Sub

    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        Form15.Show()
        ' The only difference from Button38 is the number written into TextBox2, which matches the
        ' button's own number.
        Form15.TextBox2.Text = "39"
        Form15.Activate()
    End Sub

    Private Sub Button40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button40.Click
        Form15.Show()
        Form15.TextBox2.Text = "40"
        Form15.Activate()
    End Sub

    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button41.Click
        Form15.Show()
        Form15.TextBox2.Text = "41"
        Form15.Activate()
    End Sub

    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click
        Form15.Show()
        ' Writes 42; a later click on any of these buttons overwrites the value, so only the most
        ' recent number is kept.
        Form15.TextBox2.Text = "42"
        Form15.Activate()
    End Sub

    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click
        Form15.Show()
        Form15.TextBox2.Text = "43"
        Form15.Activate()
    End Sub

    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button44.Click
        Form15.Show()
        Form15.TextBox2.Text = "44"
        Form15.Activate()
    End Sub

    Private Sub Button45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button45.Click
        Form15.Show()
        ' Writes 45.
        Form15.TextBox2.Text = "45"
        Form15.Activate()
    End Sub

    Private Sub Button46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button46.Click
        Form15.Show()
        Form15.TextBox2.Text = "46"
        Form15.Activate()
    End Sub

    Private Sub Button47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button47.Click
        Form15.Show()
        Form15.TextBox2.Text = "47"
        Form15.Activate()
    End Sub

    Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button48.Click
        Form15.Show()
        ' Writes 48.
        Form15.TextBox2.Text = "48"
        Form15.Activate()
    End Sub

    Private Sub Button49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click
        Form15.Show()
        Form15.TextBox2.Text = "49"
        Form15.Activate()
    End Sub

    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click
        Form15.Show()
        Form15.TextBox2.Text = "50"
        Form15.Activate()
    End Sub

    Private Sub Button51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51.Click
        Form15.Show()
        ' Writes 51.
        Form15.TextBox2.Text = "51"
        Form15.Activate()
    End Sub

    Private Sub Button52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button52.Click
        Form15.Show()
        Form15.TextBox2.Text = "52"
        Form15.Activate()
    End Sub

    Private Sub Button53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form15.Show()
        ' Writes 53, keeping the one-to-one match between handler name and number.
        Form15.TextBox2.Text = "53"
        Form15.Activate()
    End Sub

    Private Sub Button54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form15.Show()
        Form15.TextBox2.Text = "54"
        Form15.Activate()
    End Sub

    Private Sub Button55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form15.Show()
        Form15.TextBox2.Text = "55"
        Form15.Activate()
    End Sub

    Private Sub Button56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form15.Show()
        ' Writes 56.
        Form15.TextBox2.Text = "56"
        Form15.Activate()
    End Sub

    Private Sub Button57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form15.Show()
        Form15.TextBox2.Text = "57"
        Form15.Activate()
    End Sub

    Private Sub Button58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form15.Show()
        Form15.TextBox2.Text = "58"
        Form15.Activate()
    End Sub

    Private Sub Button59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form15.Show()
        ' Writes 59.
        Form15.TextBox2.Text = "59"
        Form15.Activate()
    End Sub

    Private Sub Button60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form15.Show()
        Form15.TextBox2.Text = "60"
        Form15.Activate()
    End Sub

    Private Sub Button61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form15.Show()
        Form15.TextBox2.Text = "61"
        Form15.Activate()
    End Sub

    Private Sub Button62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form15.Show()
        ' Writes 62.
        Form15.TextBox2.Text = "62"
        Form15.Activate()
    End Sub

    Private Sub Button63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form15.Show()
        Form15.TextBox2.Text = "63"
        Form15.Activate()
    End Sub

    Private Sub Button64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form15.Show()
        Form15.TextBox2.Text = "64"
        Form15.Activate()
    End Sub

    Private Sub Button65_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form15.Show()
        ' Writes 65.
        Form15.TextBox2.Text = "65"
        Form15.Activate()
    End Sub

    Private Sub Button66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form15.Show()
        Form15.TextBox2.Text = "66"
        Form15.Activate()
    End Sub

    Private Sub Button67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form15.Show()
        Form15.TextBox2.Text = "67"
        Form15.Activate()
    End Sub

    Private Sub Button68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form15.Show()
        ' Writes 68.
        Form15.TextBox2.Text = "68"
        Form15.Activate()
    End Sub

    Private Sub Button69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form15.Show()
        ' Writes 69, the highest number written into Form15.TextBox2.
        Form15.TextBox2.Text = "69"
        Form15.Activate()
    End Sub
End Class
