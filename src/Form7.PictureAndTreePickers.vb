' Loads a picture chosen through OpenFileDialog1 into PictureBox1 and shows its pixel width, pixel
' height, extension and path in TextBox22 to TextBox25. It also clears those fields on request,
' closes the form, and passes TextBox21's text to ItemSakujo. Most of the code runs thirty-two
' drop-down tree pickers: Button6 to Button37 each toggle one of TreeView1 to TreeView32 next to a
' paired combo box. TreeView11 to TreeView20 and TreeView31 to TreeView32 open just above their
' combo, and the rest open just below. An open tree collapses and hides when it loses focus to
' anything except its own button. Double-clicking a node copies the node's text into the paired
' combo and closes the tree.
Option Explicit On
Option Strict On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Data.OleDb
Imports System.IO.Compression
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passes TextBox21's text to ItemSakujo exactly as typed. Nothing here checks first whether it
    ''' is empty.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ItemSakujo(TextBox21.Text)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The dialog result is ignored here. The picture is loaded in the FileOk handler, which
        ' runs only when the user confirms a file, so cancelling the dialog changes nothing on the
        ' form.
        OpenFileDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Loads the confirmed file as the new picture, then fills the size, extension and path boxes.
    ''' The outer Try catches a file that cannot be opened, such as a missing or locked one; it
    ''' shows the message and leaves every field as it was.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Try
            ' The file is opened read-only. The image is decoded from a memory copy, so the handle
            ' on the file itself is needed only long enough to copy its bytes.
            Dim fs = New System.IO.FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
            ' If the bytes are not a readable image, FromStream throws. The message is shown and
            ' Exit Sub leaves before the text boxes change, so the previous picture and its
            ' details stay in place.
            Try
                ' The image keeps reading from its stream, so it is given an in-memory copy that
                ' stays open for as long as the image lives.
                Dim ms As New MemoryStream()
                fs.CopyTo(ms)
                ' CopyTo leaves the memory stream positioned at its end. Without this rewind,
                ' FromStream would find no bytes to read and fail.
                ms.Position = 0
                ' The old image is kept aside and disposed only after the new one has been
                ' assigned, so the PictureBox never points at a disposed image. If FromStream
                ' throws, the old image is not disposed and stays on screen.
                Dim oldImage = PictureBox1.Image
                PictureBox1.Image = Image.FromStream(ms)
                If oldImage IsNot Nothing Then oldImage.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            Finally
                ' Finally closes the file both after a successful load and on the Exit Sub path.
                ' The picture now reads only from the memory copy, so the file is not left locked.
                fs.Close()
            End Try

            ' The path is recorded only after the image has loaded, so TextBox25 always matches
            ' the picture that is shown.
            TextBox25.Text = OpenFileDialog1.FileName
            fs.Close()

            ' Width and Height are pixel counts. Held as Double and passed through CStr, a 1024 by
            ' 768 picture shows as "1024" and "768" with no decimal part.
            Dim w, h As Double
            Dim ext As String
            w = PictureBox1.Image.Width
            h = PictureBox1.Image.Height
            ' GetExtension keeps the leading dot and the original case. For example, a file named
            ' Photo.JPG gives ".JPG", and a name with no extension gives an empty string.
            ext = System.IO.Path.GetExtension(OpenFileDialog1.FileName)
            TextBox22.Text = CStr(w)
            TextBox23.Text = CStr(h)
            TextBox24.Text = ext

        Catch ex As Exception
            ' Reached when the file cannot be opened, or when a later step throws. In that case
            ' the message is shown and no further fields are filled.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets the picture section: removes the image and empties TextBox22 to TextBox25 plus
    ''' TextBox51 to TextBox54. TextBox21 is left untouched.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        PictureBox1.Image = Nothing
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
    ''' Toggles TreeView1 as the drop-down list for ComboBox1. A hidden tree is positioned under the
    ''' combo and shown; a visible one is hidden. Hiding through this button does not collapse the
    ''' tree, so it reopens with the same nodes expanded.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If TreeView1.Visible = False Then
            ' Location is relative to the parent control, so the tree lines up only while it
            ' shares ComboBox1's parent. For example, a combo at (120, 80) with height 21 and
            ' width 150 puts the tree at Left 120 and Top 101, with width 185.
            TreeView1.Left = ComboBox1.Location.X
            TreeView1.Top = ComboBox1.Location.Y + ComboBox1.Height
            TreeView1.Width = ComboBox1.Width + 35
            ' The tree must be visible before Focus is called, because a hidden control cannot
            ' take focus. Taking focus is also what lets LostFocus fire later and close the tree
            ' automatically.
            TreeView1.Visible = True
            TreeView1.Focus()
        Else
            TreeView1.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Closes the tree when focus moves elsewhere, unless focus went to Button6. Clicking Button6
    ''' takes focus from the tree. If the tree were hidden here, the click handler would then see it
    ''' hidden and reopen it; leaving it visible lets that handler hide it instead.
    ''' </summary>
    Private Sub TreeView1_LostFocus(sender As Object, e As EventArgs) Handles TreeView1.LostFocus
        If Button6.Focused = False Then
            ' Collapsing before hiding makes the tree reopen fully folded after being closed by a
            ' click elsewhere.
            TreeView1.CollapseAll()
            TreeView1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The first click of a double-click selects the node, so SelectedNode is the node that was
    ''' double-clicked. Its text replaces ComboBox1's text whether it is a branch or a leaf.
    ''' </summary>
    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        ComboBox1.Text = TreeView1.SelectedNode.Text
        TreeView1.CollapseAll()
        TreeView1.Visible = False
    End Sub

    ''' <summary>
    ''' Drop-down for ComboBox2, opened below the combo. It follows the same toggle, position, width
    ''' and focus steps as the ComboBox1 picker.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        If TreeView2.Visible = False Then
            TreeView2.Left = ComboBox2.Location.X
            TreeView2.Top = ComboBox2.Location.Y + ComboBox2.Height
            TreeView2.Width = ComboBox2.Width + 35
            TreeView2.Visible = True
            TreeView2.Focus()
        Else
            TreeView2.Visible = False

        End If
    End Sub

    Private Sub TreeView2_LostFocus(sender As Object, e As EventArgs) Handles TreeView2.LostFocus
        ' Focus going to Button7 leaves TreeView2 open, so that button's click can close it rather
        ' than reopen it.
        If Button7.Focused = False Then
            TreeView2.CollapseAll()
            TreeView2.Visible = False
        End If
    End Sub

    Private Sub TreeView2_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView2.NodeMouseDoubleClick
        ComboBox2.Text = TreeView2.SelectedNode.Text
        TreeView2.CollapseAll()
        TreeView2.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView3 under ComboBox3. The tree is 35 pixels wider than the combo and starts at
    ''' the combo's left edge.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        If TreeView3.Visible = False Then
            TreeView3.Left = ComboBox3.Location.X
            TreeView3.Top = ComboBox3.Location.Y + ComboBox3.Height
            TreeView3.Width = ComboBox3.Width + 35
            TreeView3.Visible = True
            TreeView3.Focus()
        Else
            TreeView3.Visible = False

        End If
    End Sub

    Private Sub TreeView3_LostFocus(sender As Object, e As EventArgs) Handles TreeView3.LostFocus
        If Button8.Focused = False Then
            TreeView3.CollapseAll()
            TreeView3.Visible = False
        End If
    End Sub

    Private Sub TreeView3_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView3.NodeMouseDoubleClick
        ' Copies the chosen node's text into ComboBox3, then folds and hides the picker.
        ComboBox3.Text = TreeView3.SelectedNode.Text
        TreeView3.CollapseAll()
        TreeView3.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView4 below ComboBox4. Focus moves into the tree so its LostFocus handler can
    ''' close it later.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        If TreeView4.Visible = False Then
            TreeView4.Left = ComboBox4.Location.X
            TreeView4.Top = ComboBox4.Location.Y + ComboBox4.Height
            TreeView4.Width = ComboBox4.Width + 35
            TreeView4.Visible = True
            TreeView4.Focus()
        Else
            TreeView4.Visible = False

        End If
    End Sub

    Private Sub TreeView4_LostFocus(sender As Object, e As EventArgs) Handles TreeView4.LostFocus
        ' Any focus change other than to Button9 collapses and hides TreeView4.
        If Button9.Focused = False Then
            TreeView4.CollapseAll()
            TreeView4.Visible = False
        End If
    End Sub

    Private Sub TreeView4_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView4.NodeMouseDoubleClick
        ComboBox4.Text = TreeView4.SelectedNode.Text
        TreeView4.CollapseAll()
        TreeView4.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView5 directly under ComboBox5: Top is the combo's Y position plus its height.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        If TreeView5.Visible = False Then
            TreeView5.Left = ComboBox5.Location.X
            TreeView5.Top = ComboBox5.Location.Y + ComboBox5.Height
            TreeView5.Width = ComboBox5.Width + 35
            TreeView5.Visible = True
            TreeView5.Focus()
        Else
            TreeView5.Visible = False

        End If
    End Sub

    Private Sub TreeView5_LostFocus(sender As Object, e As EventArgs) Handles TreeView5.LostFocus
        If Button10.Focused = False Then
            TreeView5.CollapseAll()
            TreeView5.Visible = False
        End If
    End Sub

    Private Sub TreeView5_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView5.NodeMouseDoubleClick
        ' ComboBox5 receives the selected node's text; the tree then collapses and disappears.
        ComboBox5.Text = TreeView5.SelectedNode.Text
        TreeView5.CollapseAll()
        TreeView5.Visible = False
    End Sub

    ''' <summary>
    ''' Opens TreeView6 below ComboBox6, or hides it if it is already shown.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        If TreeView6.Visible = False Then
            TreeView6.Left = ComboBox6.Location.X
            TreeView6.Top = ComboBox6.Location.Y + ComboBox6.Height
            TreeView6.Width = ComboBox6.Width + 35
            TreeView6.Visible = True
            TreeView6.Focus()
        Else
            TreeView6.Visible = False

        End If
    End Sub

    Private Sub TreeView6_LostFocus(sender As Object, e As EventArgs) Handles TreeView6.LostFocus
        ' Button11 is the only focus target that keeps TreeView6 open.
        If Button11.Focused = False Then
            TreeView6.CollapseAll()
            TreeView6.Visible = False
        End If
    End Sub

    Private Sub TreeView6_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView6.NodeMouseDoubleClick
        ComboBox6.Text = TreeView6.SelectedNode.Text
        TreeView6.CollapseAll()
        TreeView6.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView7 under ComboBox7, using the combo's position and width at the moment of the
    ''' click.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        If TreeView7.Visible = False Then
            TreeView7.Left = ComboBox7.Location.X
            TreeView7.Top = ComboBox7.Location.Y + ComboBox7.Height
            TreeView7.Width = ComboBox7.Width + 35
            TreeView7.Visible = True
            TreeView7.Focus()
        Else
            TreeView7.Visible = False

        End If
    End Sub

    Private Sub TreeView7_LostFocus(sender As Object, e As EventArgs) Handles TreeView7.LostFocus
        If Button12.Focused = False Then
            TreeView7.CollapseAll()
            TreeView7.Visible = False
        End If
    End Sub

    Private Sub TreeView7_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView7.NodeMouseDoubleClick
        ComboBox7.Text = TreeView7.SelectedNode.Text
        TreeView7.CollapseAll()
        TreeView7.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView8 under ComboBox8.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        If TreeView8.Visible = False Then
            TreeView8.Left = ComboBox8.Location.X
            TreeView8.Top = ComboBox8.Location.Y + ComboBox8.Height
            TreeView8.Width = ComboBox8.Width + 35
            TreeView8.Visible = True
            TreeView8.Focus()
        Else
            TreeView8.Visible = False

        End If
    End Sub

    Private Sub TreeView8_LostFocus(sender As Object, e As EventArgs) Handles TreeView8.LostFocus
        ' TreeView8 stays open only while focus moves to its own toggle button, Button13.
        If Button13.Focused = False Then
            TreeView8.CollapseAll()
            TreeView8.Visible = False
        End If
    End Sub

    Private Sub TreeView8_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView8.NodeMouseDoubleClick
        ComboBox8.Text = TreeView8.SelectedNode.Text
        TreeView8.CollapseAll()
        TreeView8.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView9 beneath ComboBox9.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        If TreeView9.Visible = False Then
            TreeView9.Left = ComboBox9.Location.X
            TreeView9.Top = ComboBox9.Location.Y + ComboBox9.Height
            TreeView9.Width = ComboBox9.Width + 35
            TreeView9.Visible = True
            TreeView9.Focus()
        Else
            TreeView9.Visible = False

        End If
    End Sub

    Private Sub TreeView9_LostFocus(sender As Object, e As EventArgs) Handles TreeView9.LostFocus
        If Button14.Focused = False Then
            TreeView9.CollapseAll()
            TreeView9.Visible = False
        End If
    End Sub

    Private Sub TreeView9_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView9.NodeMouseDoubleClick
        ' The node text goes into ComboBox9 as typed text, whether or not it matches one of the
        ' combo's own items.
        ComboBox9.Text = TreeView9.SelectedNode.Text
        TreeView9.CollapseAll()
        TreeView9.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView10 beneath ComboBox10, the last of the first group of pickers that open
    ''' downward.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        If TreeView10.Visible = False Then
            TreeView10.Left = ComboBox10.Location.X
            TreeView10.Top = ComboBox10.Location.Y + ComboBox10.Height
            TreeView10.Width = ComboBox10.Width + 35
            TreeView10.Visible = True
            TreeView10.Focus()
        Else
            TreeView10.Visible = False

        End If
    End Sub

    Private Sub TreeView10_LostFocus(sender As Object, e As EventArgs) Handles TreeView10.LostFocus
        If Button15.Focused = False Then
            TreeView10.CollapseAll()
            TreeView10.Visible = False
        End If
    End Sub

    Private Sub TreeView10_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView10.NodeMouseDoubleClick
        ComboBox10.Text = TreeView10.SelectedNode.Text
        TreeView10.CollapseAll()
        TreeView10.Visible = False
    End Sub

    ''' <summary>
    ''' From here on, the pickers for ComboBox11 to ComboBox15 and ComboBox15_1 to ComboBox15_5 open
    ''' upward. Top is the combo's Y minus the tree's current height, so the tree's bottom edge
    ''' meets the combo's top edge. For example, a combo at Y 400 with a tree height of 150 gives
    ''' Top 250.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        If TreeView11.Visible = False Then
            TreeView11.Left = ComboBox11.Location.X
            ' Only the tree's existing height is read; nothing here resizes it. A tall tree near
            ' the top of the form can therefore get a negative Top and be cut off.
            TreeView11.Top = ComboBox11.Location.Y - TreeView11.Height
            TreeView11.Width = ComboBox11.Width + 35
            TreeView11.Visible = True
            TreeView11.Focus()
        Else
            TreeView11.Visible = False

        End If
    End Sub

    Private Sub TreeView11_LostFocus(sender As Object, e As EventArgs) Handles TreeView11.LostFocus
        ' Focus going to Button16 keeps TreeView11 visible for the toggle handler to hide.
        If Button16.Focused = False Then
            TreeView11.CollapseAll()
            TreeView11.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' ComboBox11 takes the text of the node that was double-clicked.
    ''' </summary>
    Private Sub TreeView11_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView11.NodeMouseDoubleClick
        ComboBox11.Text = TreeView11.SelectedNode.Text
        TreeView11.CollapseAll()
        TreeView11.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView12 above ComboBox12.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        If TreeView12.Visible = False Then
            TreeView12.Left = ComboBox12.Location.X
            TreeView12.Top = ComboBox12.Location.Y - TreeView12.Height
            TreeView12.Width = ComboBox12.Width + 35
            TreeView12.Visible = True
            TreeView12.Focus()
        Else
            TreeView12.Visible = False

        End If
    End Sub

    Private Sub TreeView12_LostFocus(sender As Object, e As EventArgs) Handles TreeView12.LostFocus
        ' TreeView12 folds up and hides unless focus has just moved to Button17.
        If Button17.Focused = False Then
            TreeView12.CollapseAll()
            TreeView12.Visible = False
        End If
    End Sub

    Private Sub TreeView12_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView12.NodeMouseDoubleClick
        ComboBox12.Text = TreeView12.SelectedNode.Text
        TreeView12.CollapseAll()
        TreeView12.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView13 above ComboBox13, with its bottom edge placed at the combo's top.
    ''' </summary>
    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        If TreeView13.Visible = False Then
            TreeView13.Left = ComboBox13.Location.X
            TreeView13.Top = ComboBox13.Location.Y - TreeView13.Height
            TreeView13.Width = ComboBox13.Width + 35
            TreeView13.Visible = True
            TreeView13.Focus()
        Else
            TreeView13.Visible = False

        End If
    End Sub

    Private Sub TreeView13_LostFocus(sender As Object, e As EventArgs) Handles TreeView13.LostFocus
        If Button18.Focused = False Then
            TreeView13.CollapseAll()
            TreeView13.Visible = False
        End If
    End Sub

    Private Sub TreeView13_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView13.NodeMouseDoubleClick
        ' Writes the node's text into ComboBox13, then collapses and hides TreeView13.
        ComboBox13.Text = TreeView13.SelectedNode.Text
        TreeView13.CollapseAll()
        TreeView13.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView14 above ComboBox14.
    ''' </summary>
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        If TreeView14.Visible = False Then
            TreeView14.Left = ComboBox14.Location.X
            TreeView14.Top = ComboBox14.Location.Y - TreeView14.Height
            TreeView14.Width = ComboBox14.Width + 35
            TreeView14.Visible = True
            TreeView14.Focus()
        Else
            TreeView14.Visible = False

        End If
    End Sub

    Private Sub TreeView14_LostFocus(sender As Object, e As EventArgs) Handles TreeView14.LostFocus
        ' Button19 is the only focus target that keeps TreeView14 open.
        If Button19.Focused = False Then
            TreeView14.CollapseAll()
            TreeView14.Visible = False
        End If
    End Sub

    Private Sub TreeView14_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView14.NodeMouseDoubleClick
        ComboBox14.Text = TreeView14.SelectedNode.Text
        TreeView14.CollapseAll()
        TreeView14.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView15 above ComboBox15.
    ''' </summary>
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        If TreeView15.Visible = False Then
            TreeView15.Left = ComboBox15.Location.X
            TreeView15.Top = ComboBox15.Location.Y - TreeView15.Height
            TreeView15.Width = ComboBox15.Width + 35
            TreeView15.Visible = True
            TreeView15.Focus()
        Else
            TreeView15.Visible = False

        End If
    End Sub

    Private Sub TreeView15_LostFocus(sender As Object, e As EventArgs) Handles TreeView15.LostFocus
        If Button20.Focused = False Then
            TreeView15.CollapseAll()
            TreeView15.Visible = False
        End If
    End Sub

    Private Sub TreeView15_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView15.NodeMouseDoubleClick
        ' The chosen node's text becomes ComboBox15's text.
        ComboBox15.Text = TreeView15.SelectedNode.Text
        TreeView15.CollapseAll()
        TreeView15.Visible = False
    End Sub

    ''' <summary>
    ''' TreeView16 pairs with ComboBox15_1, not with a ComboBox16. It opens above that combo.
    ''' </summary>
    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        If TreeView16.Visible = False Then
            TreeView16.Left = ComboBox15_1.Location.X
            TreeView16.Top = ComboBox15_1.Location.Y - TreeView16.Height
            TreeView16.Width = ComboBox15_1.Width + 35
            TreeView16.Visible = True
            TreeView16.Focus()
        Else
            TreeView16.Visible = False

        End If
    End Sub

    Private Sub TreeView16_LostFocus(sender As Object, e As EventArgs) Handles TreeView16.LostFocus
        ' Button21 is the toggle that keeps TreeView16 visible when focus moves to it.
        If Button21.Focused = False Then
            TreeView16.CollapseAll()
            TreeView16.Visible = False
        End If
    End Sub

    Private Sub TreeView16_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView16.NodeMouseDoubleClick
        ' The selected text is written to ComboBox15_1.
        ComboBox15_1.Text = TreeView16.SelectedNode.Text
        TreeView16.CollapseAll()
        TreeView16.Visible = False
    End Sub

    ''' <summary>
    ''' TreeView17 pairs with ComboBox15_2 and opens above it.
    ''' </summary>
    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        If TreeView17.Visible = False Then
            TreeView17.Left = ComboBox15_2.Location.X
            TreeView17.Top = ComboBox15_2.Location.Y - TreeView17.Height
            TreeView17.Width = ComboBox15_2.Width + 35
            TreeView17.Visible = True
            TreeView17.Focus()
        Else
            TreeView17.Visible = False

        End If
    End Sub

    Private Sub TreeView17_LostFocus(sender As Object, e As EventArgs) Handles TreeView17.LostFocus
        If Button22.Focused = False Then
            TreeView17.CollapseAll()
            TreeView17.Visible = False
        End If
    End Sub

    Private Sub TreeView17_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView17.NodeMouseDoubleClick
        ' ComboBox15_2 receives the node's text.
        ComboBox15_2.Text = TreeView17.SelectedNode.Text
        TreeView17.CollapseAll()
        TreeView17.Visible = False
    End Sub

    ''' <summary>
    ''' TreeView18 pairs with ComboBox15_3 and opens above it.
    ''' </summary>
    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        If TreeView18.Visible = False Then
            TreeView18.Left = ComboBox15_3.Location.X
            TreeView18.Top = ComboBox15_3.Location.Y - TreeView18.Height
            TreeView18.Width = ComboBox15_3.Width + 35
            TreeView18.Visible = True
            TreeView18.Focus()
        Else
            TreeView18.Visible = False

        End If
    End Sub

    Private Sub TreeView18_LostFocus(sender As Object, e As EventArgs) Handles TreeView18.LostFocus
        ' Focus going to Button23 leaves TreeView18 for that button's click to close.
        If Button23.Focused = False Then
            TreeView18.CollapseAll()
            TreeView18.Visible = False
        End If
    End Sub

    Private Sub TreeView18_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView18.NodeMouseDoubleClick
        ' ComboBox15_3 receives the node's text.
        ComboBox15_3.Text = TreeView18.SelectedNode.Text
        TreeView18.CollapseAll()
        TreeView18.Visible = False
    End Sub

    ''' <summary>
    ''' TreeView19 pairs with ComboBox15_4 and opens above it.
    ''' </summary>
    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        If TreeView19.Visible = False Then
            TreeView19.Left = ComboBox15_4.Location.X
            TreeView19.Top = ComboBox15_4.Location.Y - TreeView19.Height
            TreeView19.Width = ComboBox15_4.Width + 35
            TreeView19.Visible = True
            TreeView19.Focus()
        Else
            TreeView19.Visible = False

        End If
    End Sub

    Private Sub TreeView19_LostFocus(sender As Object, e As EventArgs) Handles TreeView19.LostFocus
        If Button24.Focused = False Then
            TreeView19.CollapseAll()
            TreeView19.Visible = False
        End If
    End Sub

    Private Sub TreeView19_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView19.NodeMouseDoubleClick
        ' ComboBox15_4 receives the node's text.
        ComboBox15_4.Text = TreeView19.SelectedNode.Text
        TreeView19.CollapseAll()
        TreeView19.Visible = False

    End Sub

    ''' <summary>
    ''' TreeView20 pairs with ComboBox15_5, the last of the upward-opening run.
    ''' </summary>
    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        If TreeView20.Visible = False Then
            TreeView20.Left = ComboBox15_5.Location.X
            TreeView20.Top = ComboBox15_5.Location.Y - TreeView20.Height
            TreeView20.Width = ComboBox15_5.Width + 35
            TreeView20.Visible = True
            TreeView20.Focus()
        Else
            TreeView20.Visible = False

        End If
    End Sub

    Private Sub TreeView20_LostFocus(sender As Object, e As EventArgs) Handles TreeView20.LostFocus
        If Button25.Focused = False Then
            TreeView20.CollapseAll()
            TreeView20.Visible = False
        End If
    End Sub

    Private Sub TreeView20_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView20.NodeMouseDoubleClick
        ' ComboBox15_5 receives the node's text; the tree then collapses and hides.
        ComboBox15_5.Text = TreeView20.SelectedNode.Text
        TreeView20.CollapseAll()
        TreeView20.Visible = False
    End Sub

    ''' <summary>
    ''' TreeView21 pairs with ComboBox16 and opens below it again, at the combo's Y plus its height.
    ''' </summary>
    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        If TreeView21.Visible = False Then
            TreeView21.Left = ComboBox16.Location.X
            TreeView21.Top = ComboBox16.Location.Y + ComboBox16.Height
            TreeView21.Width = ComboBox16.Width + 35
            TreeView21.Visible = True
            TreeView21.Focus()
        Else
            TreeView21.Visible = False

        End If
    End Sub

    Private Sub TreeView21_LostFocus(sender As Object, e As EventArgs) Handles TreeView21.LostFocus
        ' Button26 is the only focus target that keeps TreeView21 open.
        If Button26.Focused = False Then
            TreeView21.CollapseAll()
            TreeView21.Visible = False
        End If

    End Sub

    Private Sub TreeView21_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView21.NodeMouseDoubleClick
        ' ComboBox16 takes the text of the double-clicked node.
        ComboBox16.Text = TreeView21.SelectedNode.Text
        TreeView21.CollapseAll()
        TreeView21.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView22 below ComboBox17.
    ''' </summary>
    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click
        If TreeView22.Visible = False Then
            TreeView22.Left = ComboBox17.Location.X
            TreeView22.Top = ComboBox17.Location.Y + ComboBox17.Height
            TreeView22.Width = ComboBox17.Width + 35
            TreeView22.Visible = True
            TreeView22.Focus()
        Else
            TreeView22.Visible = False

        End If
    End Sub

    Private Sub TreeView22_LostFocus(sender As Object, e As EventArgs) Handles TreeView22.LostFocus
        ' A focus change to anything other than Button27 collapses and hides TreeView22.
        If Button27.Focused = False Then
            TreeView22.CollapseAll()
            TreeView22.Visible = False
        End If
    End Sub

    Private Sub TreeView22_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView22.NodeMouseDoubleClick
        ' The double-clicked node's text replaces ComboBox17's text.
        ComboBox17.Text = TreeView22.SelectedNode.Text
        TreeView22.CollapseAll()
        TreeView22.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView23 below ComboBox18.
    ''' </summary>
    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        If TreeView23.Visible = False Then
            TreeView23.Left = ComboBox18.Location.X
            TreeView23.Top = ComboBox18.Location.Y + ComboBox18.Height
            TreeView23.Width = ComboBox18.Width + 35
            TreeView23.Visible = True
            TreeView23.Focus()
        Else
            TreeView23.Visible = False

        End If
    End Sub

    Private Sub TreeView23_LostFocus(sender As Object, e As EventArgs) Handles TreeView23.LostFocus
        If Button28.Focused = False Then
            TreeView23.CollapseAll()
            TreeView23.Visible = False
        End If
    End Sub

    Private Sub TreeView23_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView23.NodeMouseDoubleClick
        ' The selected node's text goes into ComboBox18.
        ComboBox18.Text = TreeView23.SelectedNode.Text
        TreeView23.CollapseAll()
        TreeView23.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView24 below ComboBox19.
    ''' </summary>
    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles Button29.Click
        If TreeView24.Visible = False Then
            TreeView24.Left = ComboBox19.Location.X
            TreeView24.Top = ComboBox19.Location.Y + ComboBox19.Height
            TreeView24.Width = ComboBox19.Width + 35
            TreeView24.Visible = True
            TreeView24.Focus()
        Else
            TreeView24.Visible = False

        End If
    End Sub

    Private Sub TreeView24_LostFocus(sender As Object, e As EventArgs) Handles TreeView24.LostFocus
        If Button29.Focused = False Then
            TreeView24.CollapseAll()
            TreeView24.Visible = False
        End If
    End Sub

    Private Sub TreeView24_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView24.NodeMouseDoubleClick
        ' ComboBox19 is filled from TreeView24's selected node.
        ComboBox19.Text = TreeView24.SelectedNode.Text
        TreeView24.CollapseAll()
        TreeView24.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView25 below ComboBox20.
    ''' </summary>
    Private Sub Button30_Click(sender As Object, e As EventArgs) Handles Button30.Click
        If TreeView25.Visible = False Then
            TreeView25.Left = ComboBox20.Location.X
            TreeView25.Top = ComboBox20.Location.Y + ComboBox20.Height
            TreeView25.Width = ComboBox20.Width + 35
            TreeView25.Visible = True
            TreeView25.Focus()
        Else
            TreeView25.Visible = False

        End If
    End Sub

    Private Sub TreeView25_LostFocus(sender As Object, e As EventArgs) Handles TreeView25.LostFocus
        ' TreeView25 stays open only when Button30 now has focus.
        If Button30.Focused = False Then
            TreeView25.CollapseAll()
            TreeView25.Visible = False
        End If
    End Sub

    Private Sub TreeView25_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView25.NodeMouseDoubleClick
        ComboBox20.Text = TreeView25.SelectedNode.Text
        TreeView25.CollapseAll()
        TreeView25.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView26 below ComboBox21.
    ''' </summary>
    Private Sub Button31_Click(sender As Object, e As EventArgs) Handles Button31.Click
        If TreeView26.Visible = False Then
            TreeView26.Left = ComboBox21.Location.X
            TreeView26.Top = ComboBox21.Location.Y + ComboBox21.Height
            TreeView26.Width = ComboBox21.Width + 35
            TreeView26.Visible = True
            TreeView26.Focus()
        Else
            TreeView26.Visible = False

        End If
    End Sub

    Private Sub TreeView26_LostFocus(sender As Object, e As EventArgs) Handles TreeView26.LostFocus
        If Button31.Focused = False Then
            TreeView26.CollapseAll()
            TreeView26.Visible = False
        End If
    End Sub

    Private Sub TreeView26_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView26.NodeMouseDoubleClick
        ' ComboBox21 gets the node text, and the picker closes.
        ComboBox21.Text = TreeView26.SelectedNode.Text
        TreeView26.CollapseAll()
        TreeView26.Visible = False

    End Sub

    ''' <summary>
    ''' Toggles TreeView27 below ComboBox22.
    ''' </summary>
    Private Sub Button32_Click(sender As Object, e As EventArgs) Handles Button32.Click
        If TreeView27.Visible = False Then
            TreeView27.Left = ComboBox22.Location.X
            TreeView27.Top = ComboBox22.Location.Y + ComboBox22.Height
            TreeView27.Width = ComboBox22.Width + 35
            TreeView27.Visible = True
            TreeView27.Focus()
        Else
            TreeView27.Visible = False

        End If
    End Sub

    Private Sub TreeView27_LostFocus(sender As Object, e As EventArgs) Handles TreeView27.LostFocus
        If Button32.Focused = False Then
            TreeView27.CollapseAll()
            TreeView27.Visible = False
        End If
    End Sub

    Private Sub TreeView27_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView27.NodeMouseDoubleClick
        ' ComboBox22 gets the node text, and the picker closes.
        ComboBox22.Text = TreeView27.SelectedNode.Text
        TreeView27.CollapseAll()
        TreeView27.Visible = False

    End Sub

    ''' <summary>
    ''' Toggles TreeView28 below ComboBox23.
    ''' </summary>
    Private Sub Button33_Click(sender As Object, e As EventArgs) Handles Button33.Click
        If TreeView28.Visible = False Then
            TreeView28.Left = ComboBox23.Location.X
            TreeView28.Top = ComboBox23.Location.Y + ComboBox23.Height
            TreeView28.Width = ComboBox23.Width + 35
            TreeView28.Visible = True
            TreeView28.Focus()
        Else
            TreeView28.Visible = False

        End If
    End Sub

    Private Sub TreeView28_LostFocus(sender As Object, e As EventArgs) Handles TreeView28.LostFocus
        If Button33.Focused = False Then
            TreeView28.CollapseAll()
            TreeView28.Visible = False
        End If
    End Sub

    Private Sub TreeView28_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView28.NodeMouseDoubleClick
        ' ComboBox23 is set from the double-clicked node.
        ComboBox23.Text = TreeView28.SelectedNode.Text
        TreeView28.CollapseAll()
        TreeView28.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView29 below ComboBox24.
    ''' </summary>
    Private Sub Button34_Click(sender As Object, e As EventArgs) Handles Button34.Click
        If TreeView29.Visible = False Then
            TreeView29.Left = ComboBox24.Location.X
            TreeView29.Top = ComboBox24.Location.Y + ComboBox24.Height
            TreeView29.Width = ComboBox24.Width + 35
            TreeView29.Visible = True
            TreeView29.Focus()
        Else
            TreeView29.Visible = False

        End If
    End Sub

    Private Sub TreeView29_LostFocus(sender As Object, e As EventArgs) Handles TreeView29.LostFocus
        ' Button34 is the only focus target that keeps TreeView29 visible.
        If Button34.Focused = False Then
            TreeView29.CollapseAll()
            TreeView29.Visible = False
        End If
    End Sub

    Private Sub TreeView29_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView29.NodeMouseDoubleClick
        ComboBox24.Text = TreeView29.SelectedNode.Text
        TreeView29.CollapseAll()
        TreeView29.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView30 below ComboBox25, the last picker in the downward-opening run.
    ''' </summary>
    Private Sub Button35_Click(sender As Object, e As EventArgs) Handles Button35.Click
        If TreeView30.Visible = False Then
            TreeView30.Left = ComboBox25.Location.X
            TreeView30.Top = ComboBox25.Location.Y + ComboBox25.Height
            TreeView30.Width = ComboBox25.Width + 35
            TreeView30.Visible = True
            TreeView30.Focus()
        Else
            TreeView30.Visible = False

        End If
    End Sub

    Private Sub TreeView30_LostFocus(sender As Object, e As EventArgs) Handles TreeView30.LostFocus
        If Button35.Focused = False Then
            TreeView30.CollapseAll()
            TreeView30.Visible = False
        End If
    End Sub

    Private Sub TreeView30_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView30.NodeMouseDoubleClick
        ' ComboBox25 takes the selected node's text.
        ComboBox25.Text = TreeView30.SelectedNode.Text
        TreeView30.CollapseAll()
        TreeView30.Visible = False
    End Sub

    ''' <summary>
    ''' TreeView31 pairs with ComboBox26 and opens above it, like the ComboBox11 to ComboBox15_5
    ''' group.
    ''' </summary>
    Private Sub Button36_Click(sender As Object, e As EventArgs) Handles Button36.Click
        If TreeView31.Visible = False Then
            TreeView31.Left = ComboBox26.Location.X
            ' The tree's height is subtracted from the combo's Y, so a tree taller than the space
            ' above the combo would start off the top of its container.
            TreeView31.Top = ComboBox26.Location.Y - TreeView31.Height
            TreeView31.Width = ComboBox26.Width + 35
            TreeView31.Visible = True
            TreeView31.Focus()
        Else
            TreeView31.Visible = False

        End If
    End Sub

    Private Sub TreeView31_LostFocus(sender As Object, e As EventArgs) Handles TreeView31.LostFocus
        ' Focus going to Button36 keeps TreeView31 open so that button can close it.
        If Button36.Focused = False Then
            TreeView31.CollapseAll()
            TreeView31.Visible = False
        End If
    End Sub

    Private Sub TreeView31_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView31.NodeMouseDoubleClick
        ' ComboBox26 receives the node's text.
        ComboBox26.Text = TreeView31.SelectedNode.Text
        TreeView31.CollapseAll()
        TreeView31.Visible = False

    End Sub

    ''' <summary>
    ''' TreeView32 pairs with ComboBox27 and opens above it.
    ''' </summary>
    Private Sub Button37_Click(sender As Object, e As EventArgs) Handles Button37.Click
        If TreeView32.Visible = False Then
            TreeView32.Left = ComboBox27.Location.X
            TreeView32.Top = ComboBox27.Location.Y - TreeView32.Height
            TreeView32.Width = ComboBox27.Width + 35
            TreeView32.Visible = True
            TreeView32.Focus()
        Else
            TreeView32.Visible = False

        End If
    End Sub

    Private Sub TreeView32_LostFocus(sender As Object, e As EventArgs) Handles TreeView32.LostFocus
        ' TreeView32 collapses and hides unless focus has moved to Button37.
        If Button37.Focused = False Then
            TreeView32.CollapseAll()
            TreeView32.Visible = False
        End If
    End Sub

    Private Sub TreeView32_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView32.NodeMouseDoubleClick
        ' ComboBox27 receives the selected node's text, and TreeView32 folds and hides.
        ComboBox27.Text = TreeView32.SelectedNode.Text
        TreeView32.CollapseAll()
        TreeView32.Visible = False

    End Sub


End Class
