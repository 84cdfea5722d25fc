' Loads a picture file into PictureBox1 and shows its size and extension, and runs a set of
' dropdown-style tree pickers. Button3 opens the file dialog, and its FileOk handler copies the
' file into memory, swaps the shown image and fills TextBox22 to TextBox25. Button5 disposes the
' image and clears those boxes along with TextBox51 to TextBox54. Each picker is a button, a
' TreeView and a ComboBox: the button toggles the tree into place against the combo box, a
' double-clicked node's text goes into the combo box, and losing focus closes the tree. TreeView1
' to TreeView6 and TreeView16 drop below their combo box, while TreeView17, TreeView18 and
' TreeView10 to TreeView15 open above it.
Option Explicit On
Partial Public Class Form13
    Inherits System.Windows.Forms.Form

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Passes the current text of TextBox21 as it stands, with no check here, so any handling
        ' of an empty value is up to JikaGenSakujo.
        JikaGenSakujo(Me.TextBox21.Text)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The result of ShowDialog is ignored because loading happens only in the FileOk handler,
        ' which the dialog raises when the user confirms a file.
        OpenFileDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads the chosen file and shows it in PictureBox1. It then puts the path in TextBox25, the
    ''' pixel width and height in TextBox22 and TextBox23, and the extension in TextBox24. Any
    ''' exception is shown in a message box.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Try

            ' The file is opened read-only with FileShare.Read, so other readers are allowed while
            ' the bytes are copied. If the file cannot be opened, the outer Catch reports it and
            ' nothing on the form changes.
            Dim fs As New System.IO.FileStream _
                (OpenFileDialog1.FileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)

            Try
                Try
                    ' An Image built by FromStream needs its stream for as long as the image
                    ' lives. Copying the whole file into a MemoryStream lets the file stream be
                    ' closed straight away instead of being held open by the image. The
                    ' MemoryStream is not disposed here, because the new image still depends on
                    ' it.
                    Dim ms As New System.IO.MemoryStream()
                    fs.CopyTo(ms)
                    ' CopyTo leaves the position at the end of the copied data, so rewinding to 0
                    ' lets FromStream read from the first byte.
                    ms.Position = 0
                    ' The previous image is set aside and disposed only after the new one is
                    ' assigned, so the picture box never refers to a disposed image. If FromStream
                    ' throws, the assignment does not happen and the old image stays shown.
                    Dim oldImage As System.Drawing.Image = Me.PictureBox1.Image
                    Me.PictureBox1.Image = System.Drawing.Image.FromStream(ms)
                    If oldImage IsNot Nothing Then oldImage.Dispose()
                Catch ex As Exception
                    ' Exit Sub still runs the Finally below, so the file stream is closed. The
                    ' path, size and extension boxes keep their earlier values.
                    MsgBox(ex.Message)
                    Exit Sub
                End Try
            Finally
                ' This runs on success, on the early exit above and on any other exception, so the
                ' file handle is released on every path out of this block.
                fs.Close()
            End Try

            TextBox25.Text = (OpenFileDialog1.FileName)

            fs.Close()

            ' Width and height are read back from the image now in the picture box, in pixels. For
            ' a 640 by 480 file, TextBox22 shows 640 and TextBox23 shows 480.
            Dim imgw As Double = Me.PictureBox1.Image.Width
            Dim imgh As Double = Me.PictureBox1.Image.Height
            ' GetExtension keeps the leading dot and the original case, so a file named photo.JPG
            ' gives ".JPG".
            Dim extension As String = System.IO.Path.GetExtension(OpenFileDialog1.FileName)

            ' The Double values become text through Visual Basic's implicit conversion.
            ' Whole-pixel sizes show with no decimal part.
            TextBox22.Text = imgw
            TextBox23.Text = imgh
            TextBox24.Text = extension
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        Me.Close()  '画面を閉じる
    End Sub

    ''' <summary>
    ''' Resets the picture panel. The image is detached from the box before it is disposed, so the
    ''' box is never left drawing a disposed image. Clicking with no image loaded only clears the
    ''' text boxes.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim oldImage As System.Drawing.Image = PictureBox1.Image
        PictureBox1.Image = Nothing
        If oldImage IsNot Nothing Then oldImage.Dispose()
        ' TextBox22 to TextBox25 are the boxes filled by the file dialog handler. TextBox51 to
        ' TextBox54 are cleared too, although nothing in this file writes them.
        TextBox22.Text = ""
        TextBox23.Text = ""
        TextBox24.Text = ""
        TextBox25.Text = ""
        TextBox51.Text = ""
        TextBox52.Text = ""
        TextBox53.Text = ""
        TextBox54.Text = ""
    End Sub

    ''' <summary>
    ''' Toggles TreeView1 as a dropdown list for ComboBox1. When the tree is hidden, it takes the
    ''' combo box's left edge and width and sits flush under it. For example, a combo box at (120,
    ''' 80) with height 21 gives the tree Left 120 and Top 101. When the tree is shown, a click
    ''' hides it.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If TreeView1.Visible = False Then
            TreeView1.Left = ComboBox1.Location.X
            TreeView1.Top = ComboBox1.Location.Y + ComboBox1.Height
            TreeView1.Width = ComboBox1.Width
            TreeView1.Visible = True
            ' Focus moves into the tree so that clicking anywhere else raises LostFocus, which
            ' closes it.
            TreeView1.Focus()
        Else
            TreeView1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Closes the tree when focus leaves it, except when focus goes to Button6. Clicking Button6
    ''' moves focus to the button before its Click runs. Without this check the tree would be hidden
    ''' here and then shown again by the toggle, so the button could never close it.
    ''' </summary>
    Private Sub TreeView1_LostFocus(sender As Object, e As EventArgs) Handles TreeView1.LostFocus
        If Me.Button6.Focused = False Then
            ' Collapsing before hiding means that the next time the tree opens, it shows only its
            ' root nodes.
            Me.TreeView1.CollapseAll()
            Me.TreeView1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Takes the text of SelectedNode rather than the node passed in e, and accepts any node,
    ''' parent or leaf. It then collapses and hides the tree the same way LostFocus does.
    ''' </summary>
    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        ComboBox1.Text = TreeView1.SelectedNode.Text
        Me.TreeView1.CollapseAll()
        TreeView1.Visible = False
        'TreeView1.NodeMouseDoubleClickのコードがButtonのクリックイベントに入ったりしない
    End Sub

    '2
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' This is the same toggle for TreeView2 under ComboBox2. The pickers' handlers differ only
        ' in the controls they name, so a behaviour change must be copied into each one to keep
        ' them alike.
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

    ''' <summary>
    ''' Button7 plays the same role for TreeView2 that Button6 plays for TreeView1: when focus moves
    ''' to it, the tree stays open so the click can close it.
    ''' </summary>
    Private Sub TreeView2_LostFocus(sender As Object, e As EventArgs) Handles TreeView2.LostFocus
        If Me.Button7.Focused = False Then
            Me.TreeView2.CollapseAll()
            Me.TreeView2.Visible = False
        End If
    End Sub

    Private Sub TreeView2_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView2.NodeMouseDoubleClick
        ' Only ComboBox2 is updated, and the tree keeps its nodes for the next opening.
        ComboBox2.Text = TreeView2.SelectedNode.Text
        Me.TreeView2.CollapseAll()
        TreeView2.Visible = False
        'TreeView1.NodeMouseDoubleClickのコードがButtonのクリックイベントに入ったりしない
    End Sub

    '3
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' TreeView3 drops below ComboBox3 and matches its width, as in the first picker.
        If TreeView3.Visible = False Then
            TreeView3.Left = ComboBox3.Location.X
            TreeView3.Top = ComboBox3.Location.Y + ComboBox3.Height
            TreeView3.Width = ComboBox3.Width
            TreeView3.Visible = True
            TreeView3.Focus()
        Else
            TreeView3.Visible = False
        End If
    End Sub

    Private Sub TreeView3_LostFocus(sender As Object, e As EventArgs) Handles TreeView3.LostFocus
        If Me.Button8.Focused = False Then
            Me.TreeView3.CollapseAll()
            Me.TreeView3.Visible = False
        End If
    End Sub

    Private Sub TreeView3_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView3.NodeMouseDoubleClick
        ComboBox3.Text = TreeView3.SelectedNode.Text
        Me.TreeView3.CollapseAll()
        TreeView3.Visible = False
        'TreeView1.NodeMouseDoubleClickのコードがButtonのクリックイベントに入ったりしない
    End Sub

    '4
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ' TreeView4 drops below ComboBox4 in the same way.
        If TreeView4.Visible = False Then
            TreeView4.Left = ComboBox4.Location.X
            TreeView4.Top = ComboBox4.Location.Y + ComboBox4.Height
            TreeView4.Width = ComboBox4.Width
            TreeView4.Visible = True
            TreeView4.Focus()
        Else
            TreeView4.Visible = False
        End If
    End Sub

    Private Sub TreeView4_LostFocus(sender As Object, e As EventArgs) Handles TreeView4.LostFocus
        If Me.Button9.Focused = False Then
            Me.TreeView4.CollapseAll()
            Me.TreeView4.Visible = False
        End If
    End Sub

    Private Sub TreeView4_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView4.NodeMouseDoubleClick
        ComboBox4.Text = TreeView4.SelectedNode.Text
        Me.TreeView4.CollapseAll()
        TreeView4.Visible = False
        'TreeView1.NodeMouseDoubleClickのコードがButtonのクリックイベントに入ったりしない
    End Sub

    '5
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        ' TreeView5 drops below ComboBox5 in the same way.
        If TreeView5.Visible = False Then
            TreeView5.Left = ComboBox5.Location.X
            TreeView5.Top = ComboBox5.Location.Y + ComboBox5.Height
            TreeView5.Width = ComboBox5.Width
            TreeView5.Visible = True
            TreeView5.Focus()
        Else
            TreeView5.Visible = False
        End If
    End Sub

    Private Sub TreeView5_LostFocus(sender As Object, e As EventArgs) Handles TreeView5.LostFocus
        If Me.Button10.Focused = False Then
            Me.TreeView5.CollapseAll()
            Me.TreeView5.Visible = False
        End If
    End Sub

    Private Sub TreeView5_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView5.NodeMouseDoubleClick
        ComboBox5.Text = TreeView5.SelectedNode.Text
        Me.TreeView5.CollapseAll()
        TreeView5.Visible = False
        'TreeView1.NodeMouseDoubleClickのコードがButtonのクリックイベントに入ったりしない
    End Sub

    '6
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        ' TreeView6 drops below ComboBox6; it is the last picker in the sequence whose tree and
        ' combo box share a number.
        If TreeView6.Visible = False Then
            TreeView6.Left = ComboBox6.Location.X
            TreeView6.Top = ComboBox6.Location.Y + ComboBox6.Height
            TreeView6.Width = ComboBox6.Width
            TreeView6.Visible = True
            TreeView6.Focus()
        Else
            TreeView6.Visible = False
        End If
    End Sub

    Private Sub TreeView6_LostFocus(sender As Object, e As EventArgs) Handles TreeView6.LostFocus
        If Me.Button11.Focused = False Then
            Me.TreeView6.CollapseAll()
            Me.TreeView6.Visible = False
        End If
    End Sub

    Private Sub TreeView6_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView6.NodeMouseDoubleClick
        ComboBox6.Text = TreeView6.SelectedNode.Text
        Me.TreeView6.CollapseAll()
        TreeView6.Visible = False
        'TreeView1.NodeMouseDoubleClickのコードがButtonのクリックイベントに入ったりしない
    End Sub

    '16
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        ' From here the numbers no longer match: Button12 toggles TreeView16, which drops below
        ' ComboBox7, and its double-click handler writes back into ComboBox7.
        If TreeView16.Visible = False Then
            TreeView16.Left = ComboBox7.Location.X
            TreeView16.Top = ComboBox7.Location.Y + ComboBox7.Height
            TreeView16.Width = ComboBox7.Width
            TreeView16.Visible = True
            TreeView16.Focus()
        Else
            TreeView16.Visible = False
        End If
    End Sub

    Private Sub TreeView16_LostFocus(sender As Object, e As EventArgs) Handles TreeView16.LostFocus
        If Me.Button12.Focused = False Then
            Me.TreeView16.CollapseAll()
            Me.TreeView16.Visible = False
        End If
    End Sub

    Private Sub TreeView16_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView16.NodeMouseDoubleClick
        ComboBox7.Text = TreeView16.SelectedNode.Text
        Me.TreeView16.CollapseAll()
        TreeView16.Visible = False
        'TreeView1.NodeMouseDoubleClickのコードがButtonのクリックイベントに入ったりしない
    End Sub

    '17
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        ' From here on the trees open above their combo box. Top is the combo box's Y minus the
        ' tree's own height, so the tree's bottom edge meets the combo box's top. For a combo box
        ' at Y 300 and a tree 150 high, Top becomes 150. Only the left edge and width follow the
        ' combo box; the height stays as set on the form.
        If TreeView17.Visible = False Then
            TreeView17.Left = ComboBox8.Location.X
            TreeView17.Top = ComboBox8.Location.Y - TreeView17.Height
            TreeView17.Width = ComboBox8.Width
            TreeView17.Visible = True
            TreeView17.Focus()
        Else
            TreeView17.Visible = False
        End If
    End Sub

    Private Sub TreeView17_LostFocus(sender As Object, e As EventArgs) Handles TreeView17.LostFocus
        If Me.Button13.Focused = False Then
            Me.TreeView17.CollapseAll()
            Me.TreeView17.Visible = False
        End If
    End Sub

    Private Sub TreeView17_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView17.NodeMouseDoubleClick
        ' TreeView17 writes into ComboBox8, which is the combo box it is positioned against.
        ComboBox8.Text = TreeView17.SelectedNode.Text
        Me.TreeView17.CollapseAll()
        TreeView17.Visible = False
        'TreeView1.NodeMouseDoubleClickのコードがButtonのクリックイベントに入ったりしない
    End Sub

    '18
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        ' Button14, TreeView18 and ComboBox9 form another picker that opens upward.
        If TreeView18.Visible = False Then
            TreeView18.Left = ComboBox9.Location.X
            TreeView18.Top = ComboBox9.Location.Y - TreeView18.Height
            TreeView18.Width = ComboBox9.Width
            TreeView18.Visible = True
            TreeView18.Focus()
        Else
            TreeView18.Visible = False
        End If
    End Sub

    Private Sub TreeView18_LostFocus(sender As Object, e As EventArgs) Handles TreeView18.LostFocus
        If Me.Button14.Focused = False Then
            Me.TreeView18.CollapseAll()
            Me.TreeView18.Visible = False
        End If
    End Sub

    Private Sub TreeView18_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView18.NodeMouseDoubleClick
        ComboBox9.Text = TreeView18.SelectedNode.Text
        Me.TreeView18.CollapseAll()
        TreeView18.Visible = False
        'TreeView1.NodeMouseDoubleClickのコードがButtonのクリックイベントに入ったりしない
    End Sub

    '10
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        ' Button15 toggles TreeView10, which opens above ComboBox10.
        If TreeView10.Visible = False Then
            TreeView10.Left = ComboBox10.Location.X
            TreeView10.Top = ComboBox10.Location.Y - TreeView10.Height
            TreeView10.Width = ComboBox10.Width
            TreeView10.Visible = True
            TreeView10.Focus()
        Else
            TreeView10.Visible = False
        End If
    End Sub

    Private Sub TreeView10_LostFocus(sender As Object, e As EventArgs) Handles TreeView10.LostFocus
        If Me.Button15.Focused = False Then
            Me.TreeView10.CollapseAll()
            Me.TreeView10.Visible = False
        End If
    End Sub

    Private Sub TreeView10_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView10.NodeMouseDoubleClick
        ComboBox10.Text = TreeView10.SelectedNode.Text
        Me.TreeView10.CollapseAll()
        TreeView10.Visible = False
        'TreeView1.NodeMouseDoubleClickのコードがButtonのクリックイベントに入ったりしない
    End Sub

    '11
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        ' Button16 toggles TreeView11, which opens above ComboBox11.
        If TreeView11.Visible = False Then
            TreeView11.Left = ComboBox11.Location.X
            TreeView11.Top = ComboBox11.Location.Y - TreeView11.Height
            TreeView11.Width = ComboBox11.Width
            TreeView11.Visible = True
            TreeView11.Focus()
        Else
            TreeView11.Visible = False
        End If
    End Sub

    Private Sub TreeView11_LostFocus(sender As Object, e As EventArgs) Handles TreeView11.LostFocus
        If Me.Button16.Focused = False Then
            Me.TreeView11.CollapseAll()
            Me.TreeView11.Visible = False
        End If
    End Sub

    Private Sub TreeView11_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView11.NodeMouseDoubleClick
        ComboBox11.Text = TreeView11.SelectedNode.Text
        Me.TreeView11.CollapseAll()
        TreeView11.Visible = False
        'TreeView1.NodeMouseDoubleClickのコードがButtonのクリックイベントに入ったりしない
    End Sub

    '12
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        ' This picker works like the others, except that the tree is shown only when ComboBox12
        ' has a non-zero width. Because that width is copied to the tree, a zero width leaves the
        ' tree hidden.
        If TreeView12.Visible = False Then
            TreeView12.Left = ComboBox12.Location.X
            TreeView12.Top = ComboBox12.Location.Y - TreeView12.Height
            TreeView12.Width = ComboBox12.Width
            If ComboBox12.Width = 0 Then
                TreeView12.Visible = False
            Else
                TreeView12.Visible = True
            End If

            ' Focus is still called when the tree stayed hidden. A hidden control cannot take
            ' focus, so in that case focus stays where it was and a later click runs the same
            ' check again.
            TreeView12.Focus()
        Else
            TreeView12.Visible = False
        End If
    End Sub

    Private Sub TreeView12_LostFocus(sender As Object, e As EventArgs) Handles TreeView12.LostFocus
        If Me.Button17.Focused = False Then
            Me.TreeView12.CollapseAll()
            Me.TreeView12.Visible = False
        End If
    End Sub

    Private Sub TreeView12_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView12.NodeMouseDoubleClick
        ' ComboBox12 takes the selected node's text, just as in the other pickers.
        ComboBox12.Text = TreeView12.SelectedNode.Text
        Me.TreeView12.CollapseAll()
        TreeView12.Visible = False
        'TreeView1.NodeMouseDoubleClickのコードがButtonのクリックイベントに入ったりしない
    End Sub

    '13
    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        ' Button18 toggles TreeView13, which opens above ComboBox13.
        If TreeView13.Visible = False Then
            TreeView13.Left = ComboBox13.Location.X
            TreeView13.Top = ComboBox13.Location.Y - TreeView13.Height
            TreeView13.Width = ComboBox13.Width
            TreeView13.Visible = True
            TreeView13.Focus()
        Else
            TreeView13.Visible = False
        End If
    End Sub

    Private Sub TreeView13_LostFocus(sender As Object, e As EventArgs) Handles TreeView13.LostFocus
        If Me.Button18.Focused = False Then
            Me.TreeView13.CollapseAll()
            Me.TreeView13.Visible = False
        End If
    End Sub

    Private Sub TreeView13_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView13.NodeMouseDoubleClick
        ComboBox13.Text = TreeView13.SelectedNode.Text
        Me.TreeView13.CollapseAll()
        TreeView13.Visible = False
        'TreeView1.NodeMouseDoubleClickのコードがButtonのクリックイベントに入ったりしない
    End Sub

    '14
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        ' Button19 toggles TreeView14, which opens above ComboBox14.
        If TreeView14.Visible = False Then
            TreeView14.Left = ComboBox14.Location.X
            TreeView14.Top = ComboBox14.Location.Y - TreeView14.Height
            TreeView14.Width = ComboBox14.Width
            TreeView14.Visible = True
            TreeView14.Focus()
        Else
            TreeView14.Visible = False
        End If
    End Sub

    Private Sub TreeView14_LostFocus(sender As Object, e As EventArgs) Handles TreeView14.LostFocus
        If Me.Button19.Focused = False Then
            Me.TreeView14.CollapseAll()
            Me.TreeView14.Visible = False
        End If
    End Sub

    Private Sub TreeView14_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView14.NodeMouseDoubleClick
        ComboBox14.Text = TreeView14.SelectedNode.Text
        Me.TreeView14.CollapseAll()
        TreeView14.Visible = False
        'TreeView1.NodeMouseDoubleClickのコードがButtonのクリックイベントに入ったりしない
    End Sub

    '15
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        ' Button20 toggles TreeView15, which opens above ComboBox15; it is the last picker in this
        ' form.
        If TreeView15.Visible = False Then
            TreeView15.Left = ComboBox15.Location.X
            TreeView15.Top = ComboBox15.Location.Y - TreeView15.Height
            TreeView15.Width = ComboBox15.Width
            TreeView15.Visible = True
            TreeView15.Focus()
        Else
            TreeView15.Visible = False
        End If
    End Sub

    Private Sub TreeView15_LostFocus(sender As Object, e As EventArgs) Handles TreeView15.LostFocus
        If Me.Button20.Focused = False Then
            Me.TreeView15.CollapseAll()
            Me.TreeView15.Visible = False
        End If
    End Sub

    Private Sub TreeView15_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView15.NodeMouseDoubleClick
        ' Double-clicking fills only ComboBox15, and the tree keeps its nodes, collapsed, for the
        ' next opening.
        ComboBox15.Text = TreeView15.SelectedNode.Text
        Me.TreeView15.CollapseAll()
        TreeView15.Visible = False
        'TreeView1.NodeMouseDoubleClickのコードがButtonのクリックイベントに入ったりしない
    End Sub


End Class
