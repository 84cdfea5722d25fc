' Drop-down tree pickers for a set of combo boxes, plus two smaller helpers. Each picker is a trio
' of handlers. A button click toggles a TreeView that is placed against its combo box, either just
' below it or just above it. Losing focus folds and hides the tree. Double-clicking a node copies
' the selected node's text into the combo and closes the tree. The TextBox20 and even-numbered
' TextBox handlers copy TextBox20 into partner boxes while ComboBox28 reads 分割重量で統一. Buttons 38 to
' 69 bring up Form9 and write their own number into its TextBox2.
Imports System.Data.OleDb
Imports System.Math
Partial Public Class Form3
    Inherits Form

    ''' <summary>
    ''' Toggles the tree picker for ComboBox1, as Button26 does for ComboBox16. Rows 1 to 10 open
    ''' the tree under the combo box; rows 11 to 15 and 15_1 to 15_5 open it above, as Button36
    ''' and Button37 do, so it stays inside the form.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Visible is the only record of whether the picker is open; there is no separate flag. A
        ' tree hidden by its LostFocus handler therefore counts as closed, and the next click
        ' opens it again.
        If TreeView1.Visible = False Then
            ' Location is relative to the combo's container, so the tree lines up with the combo
            ' only while both controls sit in the same container.
            TreeView1.Left = ComboBox1.Location.X

            ' Y plus Height puts the tree's top edge on the combo's bottom edge. A combo at Y =
            ' 100 with Height 21 gives Top = 121. The tree's own Height is never changed, so a
            ' combo placed low can push the tree past the form's lower edge.
            TreeView1.Top = ComboBox1.Location.Y + ComboBox1.Height
            ' Width is recomputed on every open, so a resized combo is followed next time. A
            ' 120-wide combo gives a 155-wide tree, the extra 35 pixels leaving room beside the
            ' nodes.
            TreeView1.Width = ComboBox1.Width + 35
            TreeView1.Visible = True
            ' Focus is given after Visible is set because a hidden control cannot take focus.
            ' Holding focus is what lets the LostFocus handler close the tree when the user clicks
            ' elsewhere.
            TreeView1.Focus()
        Else
            ' Closing through the button hides the tree without CollapseAll, so expanded branches
            ' stay open for the next time. Only the LostFocus and double-click paths fold the
            ' tree.
            TreeView1.Visible = False
        End If
    End Sub
    Private Sub TreeView1_LostFocus(sender As Object, e As EventArgs) Handles TreeView1.LostFocus
        ' Clicking Button6 moves focus to it before its Click runs. If the tree were hidden here,
        ' Click would see Visible = False and open it again. Skipping the hide lets Click's Else
        ' branch close it, so the button works as a toggle.
        If Not Button6.Focused Then

            ' Folding before hiding makes the next open show only top-level nodes.
            TreeView1.CollapseAll()
            TreeView1.Visible = False
        End If
    End Sub
    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        ' The text of the selected node is copied whatever its depth, so parent nodes can be
        ' picked too. Text accepts the value even when it is not one of the combo's items. Only
        ' the text is carried over, not the node's path or any other data.
        ComboBox1.Text = TreeView1.SelectedNode.Text
        ' The tree is collapsed and hidden after a pick, just as on focus loss, so every close by
        ' selection leaves it folded for the next open.
        TreeView1.CollapseAll()
        TreeView1.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button26, for TreeView2 under ComboBox2.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' Same toggle as Button6, with Visible as the only open or closed state for TreeView2.
        If TreeView2.Visible = False Then
            TreeView2.Left = ComboBox2.Location.X

            ' With ComboBox2 at Y = 60 and Height 21, the tree's Top becomes 81, directly under
            ' the combo.
            TreeView2.Top = ComboBox2.Location.Y + ComboBox2.Height
            ' The width tracks the combo at every open: combo width plus 35.
            TreeView2.Width = ComboBox2.Width + 35
            TreeView2.Visible = True
            ' The tree must hold focus for TreeView2_LostFocus to fire and close it when the user
            ' clicks away.
            TreeView2.Focus()
        Else
            TreeView2.Visible = False
        End If
    End Sub
    Private Sub TreeView2_LostFocus(sender As Object, e As EventArgs) Handles TreeView2.LostFocus
        ' Focus has moved to Button7 when the user clicks it to close the picker. Hiding here
        ' would let Button7_Click reopen the tree, so the hide is left to that click.
        If Not Button7.Focused Then

            TreeView2.CollapseAll()
            TreeView2.Visible = False
        End If
    End Sub
    Private Sub TreeView2_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView2.NodeMouseDoubleClick
        ' Copies the clicked-on selection's text into ComboBox2 whether or not it matches a combo
        ' item.
        ComboBox2.Text = TreeView2.SelectedNode.Text
        TreeView2.CollapseAll()
        TreeView2.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button26, for TreeView3 under ComboBox3.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' Same toggle for TreeView3, positioned from ComboBox3's current bounds each time it
        ' opens.
        If TreeView3.Visible = False Then
            TreeView3.Left = ComboBox3.Location.X

            ' Top is the combo's bottom edge; this holds only while TreeView3 and ComboBox3 share
            ' a container.
            TreeView3.Top = ComboBox3.Location.Y + ComboBox3.Height
            TreeView3.Width = ComboBox3.Width + 35
            TreeView3.Visible = True
            TreeView3.Focus()
        Else
            TreeView3.Visible = False
        End If
    End Sub
    Private Sub TreeView3_LostFocus(sender As Object, e As EventArgs) Handles TreeView3.LostFocus
        ' The Button8 check keeps a click on Button8 from closing the tree and then reopening it
        ' straight away.
        If Not Button8.Focused Then

            TreeView3.CollapseAll()
            TreeView3.Visible = False
        End If
    End Sub
    Private Sub TreeView3_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView3.NodeMouseDoubleClick
        ' The selected node's text replaces whatever ComboBox3 held. The tree is then folded so
        ' the next open starts from the top level.
        ComboBox3.Text = TreeView3.SelectedNode.Text
        TreeView3.CollapseAll()
        TreeView3.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button26, for TreeView4 under ComboBox4.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ' Toggle for TreeView4: opens under ComboBox4 when hidden, hides it otherwise without
        ' folding it.
        If TreeView4.Visible = False Then
            TreeView4.Left = ComboBox4.Location.X

            ' For a combo at Y = 140 with Height 21, the tree starts at 161.
            TreeView4.Top = ComboBox4.Location.Y + ComboBox4.Height
            TreeView4.Width = ComboBox4.Width + 35
            TreeView4.Visible = True
            TreeView4.Focus()
        Else
            TreeView4.Visible = False
        End If
    End Sub
    Private Sub TreeView4_LostFocus(sender As Object, e As EventArgs) Handles TreeView4.LostFocus
        ' Losing focus to anything but Button9 folds and hides the tree. Losing it to Button9
        ' leaves the close to Button9_Click.
        If Not Button9.Focused Then

            TreeView4.CollapseAll()
            TreeView4.Visible = False
        End If
    End Sub
    Private Sub TreeView4_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView4.NodeMouseDoubleClick
        ' Any node may be picked, leaf or parent; its text goes into ComboBox4.
        ComboBox4.Text = TreeView4.SelectedNode.Text
        TreeView4.CollapseAll()
        TreeView4.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button26, for TreeView5 under ComboBox5.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        ' Toggle for TreeView5 under ComboBox5, the same pattern as the handlers above.
        If TreeView5.Visible = False Then
            TreeView5.Left = ComboBox5.Location.X

            TreeView5.Top = ComboBox5.Location.Y + ComboBox5.Height
            ' A 100-wide ComboBox5 gives a 135-wide tree.
            TreeView5.Width = ComboBox5.Width + 35
            TreeView5.Visible = True
            TreeView5.Focus()
        Else
            TreeView5.Visible = False
        End If
    End Sub
    Private Sub TreeView5_LostFocus(sender As Object, e As EventArgs) Handles TreeView5.LostFocus
        ' The Button10 check keeps the open and close toggle working when focus passes from the
        ' tree to the button.
        If Not Button10.Focused Then

            TreeView5.CollapseAll()
            TreeView5.Visible = False
        End If
    End Sub
    Private Sub TreeView5_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView5.NodeMouseDoubleClick
        ' The pick writes ComboBox5.Text; the picker does not touch the combo's item list or
        ' selected index.
        ComboBox5.Text = TreeView5.SelectedNode.Text
        TreeView5.CollapseAll()
        TreeView5.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button26, for TreeView6 under ComboBox6.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        ' Toggle for TreeView6 under ComboBox6.
        If TreeView6.Visible = False Then
            TreeView6.Left = ComboBox6.Location.X

            ' The vertical position is read fresh on each open, so a moved or resized ComboBox6 is
            ' followed.
            TreeView6.Top = ComboBox6.Location.Y + ComboBox6.Height
            TreeView6.Width = ComboBox6.Width + 35
            TreeView6.Visible = True
            TreeView6.Focus()
        Else
            TreeView6.Visible = False
        End If
    End Sub
    Private Sub TreeView6_LostFocus(sender As Object, e As EventArgs) Handles TreeView6.LostFocus
        ' Folding and hiding run only when focus went somewhere other than Button11.
        If Not Button11.Focused Then

            TreeView6.CollapseAll()
            TreeView6.Visible = False
        End If
    End Sub
    Private Sub TreeView6_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView6.NodeMouseDoubleClick
        ' ComboBox6 receives the selected node's text. The tree then closes folded.
        ComboBox6.Text = TreeView6.SelectedNode.Text
        TreeView6.CollapseAll()
        TreeView6.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button26, for TreeView7 under ComboBox7.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        ' Toggle for TreeView7 under ComboBox7.
        If TreeView7.Visible = False Then
            TreeView7.Left = ComboBox7.Location.X

            ' The tree's top edge is placed on ComboBox7's bottom edge, in the shared container's
            ' coordinates.
            TreeView7.Top = ComboBox7.Location.Y + ComboBox7.Height
            TreeView7.Width = ComboBox7.Width + 35
            TreeView7.Visible = True
            TreeView7.Focus()
        Else
            TreeView7.Visible = False
        End If
    End Sub
    Private Sub TreeView7_LostFocus(sender As Object, e As EventArgs) Handles TreeView7.LostFocus
        ' Button12 keeps the tree visible here so that its own Click handler can close it.
        If Not Button12.Focused Then

            TreeView7.CollapseAll()
            TreeView7.Visible = False
        End If
    End Sub
    Private Sub TreeView7_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView7.NodeMouseDoubleClick
        ' The selected node's text goes into ComboBox7; the tree is then folded and hidden.
        ComboBox7.Text = TreeView7.SelectedNode.Text
        TreeView7.CollapseAll()
        TreeView7.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button26, for TreeView8 under ComboBox8.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        ' Toggle for TreeView8 under ComboBox8.
        If TreeView8.Visible = False Then
            TreeView8.Left = ComboBox8.Location.X

            TreeView8.Top = ComboBox8.Location.Y + ComboBox8.Height
            ' The tree is 35 pixels wider than ComboBox8, recomputed each time it opens.
            TreeView8.Width = ComboBox8.Width + 35
            TreeView8.Visible = True
            TreeView8.Focus()
        Else
            TreeView8.Visible = False
        End If
    End Sub
    Private Sub TreeView8_LostFocus(sender As Object, e As EventArgs) Handles TreeView8.LostFocus
        ' A click on Button13 is excluded so that the click closes the tree instead of reopening
        ' it.
        If Not Button13.Focused Then

            TreeView8.CollapseAll()
            TreeView8.Visible = False
        End If
    End Sub
    Private Sub TreeView8_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView8.NodeMouseDoubleClick
        ' Copies the picked node's text into ComboBox8 and closes the picker folded.
        ComboBox8.Text = TreeView8.SelectedNode.Text
        TreeView8.CollapseAll()
        TreeView8.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button26, for TreeView9 under ComboBox9.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        ' Toggle for TreeView9 under ComboBox9.
        If TreeView9.Visible = False Then
            TreeView9.Left = ComboBox9.Location.X

            ' ComboBox9 at Y = 220 with Height 21 puts the tree's Top at 241.
            TreeView9.Top = ComboBox9.Location.Y + ComboBox9.Height
            TreeView9.Width = ComboBox9.Width + 35
            TreeView9.Visible = True
            TreeView9.Focus()
        Else
            TreeView9.Visible = False
        End If
    End Sub
    Private Sub TreeView9_LostFocus(sender As Object, e As EventArgs) Handles TreeView9.LostFocus
        ' Focus moving to Button14 is the one case where the tree stays up, so that Button14_Click
        ' can hide it.
        If Not Button14.Focused Then

            TreeView9.CollapseAll()
            TreeView9.Visible = False
        End If
    End Sub
    Private Sub TreeView9_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView9.NodeMouseDoubleClick
        ' ComboBox9 takes the node text; the tree closes folded.
        ComboBox9.Text = TreeView9.SelectedNode.Text
        TreeView9.CollapseAll()
        TreeView9.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button26, for TreeView10 under ComboBox10.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        ' Toggle for TreeView10, the last of the pickers that open downward in the first group.
        If TreeView10.Visible = False Then
            TreeView10.Left = ComboBox10.Location.X

            ' The tree sits directly below ComboBox10; its designed Height decides how far down it
            ' reaches.
            TreeView10.Top = ComboBox10.Location.Y + ComboBox10.Height
            TreeView10.Width = ComboBox10.Width + 35
            TreeView10.Visible = True
            TreeView10.Focus()
        Else
            TreeView10.Visible = False
        End If
    End Sub
    Private Sub TreeView10_LostFocus(sender As Object, e As EventArgs) Handles TreeView10.LostFocus
        ' The Button15 check is needed for the button to work as a close toggle while the tree is
        ' open.
        If Not Button15.Focused Then

            TreeView10.CollapseAll()
            TreeView10.Visible = False
        End If
    End Sub
    Private Sub TreeView10_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView10.NodeMouseDoubleClick
        ' The text of the selected node goes into ComboBox10; the tree then closes folded.
        ComboBox10.Text = TreeView10.SelectedNode.Text
        TreeView10.CollapseAll()
        TreeView10.Visible = False
    End Sub

    ''' <summary>
    ''' Same upward-opening picker as Button36, for TreeView11 above ComboBox11.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        ' Toggle for TreeView11, which opens upward from ComboBox11 rather than downward.
        If TreeView11.Visible = False Then
            TreeView11.Left = ComboBox11.Location.X

            ' Subtracting the tree's own Height makes its bottom edge meet the combo's top edge.
            ' With ComboBox11 at Y = 400 and a tree 150 high, Top = 250 and the tree spans 250 to
            ' 400. A combo closer to the top than the tree's height gives a negative Top.
            TreeView11.Top = ComboBox11.Location.Y - TreeView11.Height
            ' The width follows the combo as in the downward pickers, plus 35.
            TreeView11.Width = ComboBox11.Width + 35
            TreeView11.Visible = True
            TreeView11.Focus()
        Else
            TreeView11.Visible = False
        End If
    End Sub
    Private Sub TreeView11_LostFocus(sender As Object, e As EventArgs) Handles TreeView11.LostFocus
        ' The Button16 check stops a click on Button16 from hiding the tree and then reopening it.
        If Not Button16.Focused Then

            TreeView11.CollapseAll()
            TreeView11.Visible = False
        End If
    End Sub
    Private Sub TreeView11_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView11.NodeMouseDoubleClick
        ' ComboBox11 receives the selected node's text. Folding follows so the next upward open
        ' starts compact.
        ComboBox11.Text = TreeView11.SelectedNode.Text
        TreeView11.CollapseAll()
        TreeView11.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button36, for TreeView12 above ComboBox12.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        ' Upward toggle for TreeView12 above ComboBox12.
        If TreeView12.Visible = False Then
            TreeView12.Left = ComboBox12.Location.X

            ' The tree's current Height is read on each open, so changing it in the designer keeps
            ' the bottom edge on the combo's top.
            TreeView12.Top = ComboBox12.Location.Y - TreeView12.Height
            TreeView12.Width = ComboBox12.Width + 35
            TreeView12.Visible = True
            TreeView12.Focus()
        Else
            TreeView12.Visible = False
        End If
    End Sub
    Private Sub TreeView12_LostFocus(sender As Object, e As EventArgs) Handles TreeView12.LostFocus
        ' If focus went to Button17, hiding is left to Button17_Click.
        If Not Button17.Focused Then

            TreeView12.CollapseAll()
            TreeView12.Visible = False
        End If
    End Sub
    Private Sub TreeView12_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView12.NodeMouseDoubleClick
        ' The pick writes ComboBox12.Text, then the tree is folded and hidden.
        ComboBox12.Text = TreeView12.SelectedNode.Text
        TreeView12.CollapseAll()
        TreeView12.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button36, for TreeView13 above ComboBox13.
    ''' </summary>
    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        ' Upward toggle for TreeView13 above ComboBox13.
        If TreeView13.Visible = False Then
            TreeView13.Left = ComboBox13.Location.X

            ' ComboBox13 at Y = 300 with a tree 120 high gives Top = 180.
            TreeView13.Top = ComboBox13.Location.Y - TreeView13.Height
            TreeView13.Width = ComboBox13.Width + 35
            TreeView13.Visible = True
            TreeView13.Focus()
        Else
            TreeView13.Visible = False
        End If
    End Sub
    Private Sub TreeView13_LostFocus(sender As Object, e As EventArgs) Handles TreeView13.LostFocus
        ' Closes on focus loss except to Button18, which closes it through its own click.
        If Not Button18.Focused Then

            TreeView13.CollapseAll()
            TreeView13.Visible = False
        End If
    End Sub
    Private Sub TreeView13_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView13.NodeMouseDoubleClick
        ' Copies the selected node's text into ComboBox13; the tree closes folded.
        ComboBox13.Text = TreeView13.SelectedNode.Text
        TreeView13.CollapseAll()
        TreeView13.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button36, for TreeView14 above ComboBox14.
    ''' </summary>
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        ' Upward toggle for TreeView14 above ComboBox14.
        If TreeView14.Visible = False Then
            TreeView14.Left = ComboBox14.Location.X

            ' The bottom of the tree lands exactly on ComboBox14's Y, whatever the combo's own
            ' height.
            TreeView14.Top = ComboBox14.Location.Y - TreeView14.Height
            TreeView14.Width = ComboBox14.Width + 35
            TreeView14.Visible = True
            TreeView14.Focus()
        Else
            TreeView14.Visible = False
        End If
    End Sub
    Private Sub TreeView14_LostFocus(sender As Object, e As EventArgs) Handles TreeView14.LostFocus
        ' The exception for Button19 keeps the toggle consistent while the tree has focus.
        If Not Button19.Focused Then

            TreeView14.CollapseAll()
            TreeView14.Visible = False
        End If
    End Sub
    Private Sub TreeView14_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView14.NodeMouseDoubleClick
        ' ComboBox14 receives the node text, and the picker closes folded.
        ComboBox14.Text = TreeView14.SelectedNode.Text
        TreeView14.CollapseAll()
        TreeView14.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button36, for TreeView15 above ComboBox15.
    ''' </summary>
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        ' Upward toggle for TreeView15 above ComboBox15.
        If TreeView15.Visible = False Then
            TreeView15.Left = ComboBox15.Location.X

            ' The position is read fresh each time, so the tree follows ComboBox15 if the layout
            ' moves it.
            TreeView15.Top = ComboBox15.Location.Y - TreeView15.Height
            TreeView15.Width = ComboBox15.Width + 35
            TreeView15.Visible = True
            TreeView15.Focus()
        Else
            TreeView15.Visible = False
        End If
    End Sub
    Private Sub TreeView15_LostFocus(sender As Object, e As EventArgs) Handles TreeView15.LostFocus
        ' Hides and folds unless Button20 took the focus.
        If Not Button20.Focused Then

            TreeView15.CollapseAll()
            TreeView15.Visible = False
        End If
    End Sub
    Private Sub TreeView15_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView15.NodeMouseDoubleClick
        ' The selected node's text goes into ComboBox15.
        ComboBox15.Text = TreeView15.SelectedNode.Text
        TreeView15.CollapseAll()
        TreeView15.Visible = False
    End Sub

    ''' <summary>
    ''' Same upward-opening picker as Button36, for TreeView16 above ComboBox15_1; TreeView16 to
    ''' TreeView20 serve ComboBox15_1 to ComboBox15_5.
    ''' </summary>
    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        ' Upward toggle for TreeView16; here the tree numbers run five ahead of the button
        ' numbers' combo suffixes.
        If TreeView16.Visible = False Then
            TreeView16.Left = ComboBox15_1.Location.X

            ' The tree is placed above ComboBox15_1 so that its bottom edge touches the combo's
            ' top.
            TreeView16.Top = ComboBox15_1.Location.Y - TreeView16.Height
            TreeView16.Width = ComboBox15_1.Width + 35
            TreeView16.Visible = True
            TreeView16.Focus()
        Else
            TreeView16.Visible = False
        End If
    End Sub
    Private Sub TreeView16_LostFocus(sender As Object, e As EventArgs) Handles TreeView16.LostFocus
        ' Focus passing to Button21 leaves the tree up for Button21_Click to close.
        If Not Button21.Focused Then

            TreeView16.CollapseAll()
            TreeView16.Visible = False
        End If
    End Sub
    Private Sub TreeView16_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView16.NodeMouseDoubleClick
        ' The selected node's text is written into ComboBox15_1, not into a combo numbered like
        ' the tree.
        ComboBox15_1.Text = TreeView16.SelectedNode.Text
        TreeView16.CollapseAll()
        TreeView16.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button36, for TreeView17 above ComboBox15_2.
    ''' </summary>
    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        ' Upward toggle for TreeView17 above ComboBox15_2.
        If TreeView17.Visible = False Then
            TreeView17.Left = ComboBox15_2.Location.X

            ' ComboBox15_2 at Y = 350 with a 150-high tree gives Top = 200.
            TreeView17.Top = ComboBox15_2.Location.Y - TreeView17.Height
            TreeView17.Width = ComboBox15_2.Width + 35
            TreeView17.Visible = True
            TreeView17.Focus()
        Else
            TreeView17.Visible = False
        End If
    End Sub
    Private Sub TreeView17_LostFocus(sender As Object, e As EventArgs) Handles TreeView17.LostFocus
        ' Button22 is the one focus target that doesn't close the tree here.
        If Not Button22.Focused Then

            TreeView17.CollapseAll()
            TreeView17.Visible = False
        End If
    End Sub
    Private Sub TreeView17_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView17.NodeMouseDoubleClick
        ' ComboBox15_2 takes the picked text; the tree then closes folded.
        ComboBox15_2.Text = TreeView17.SelectedNode.Text
        TreeView17.CollapseAll()
        TreeView17.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button36, for TreeView18 above ComboBox15_3.
    ''' </summary>
    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        ' Upward toggle for TreeView18 above ComboBox15_3.
        If TreeView18.Visible = False Then
            TreeView18.Left = ComboBox15_3.Location.X

            ' The bottom of the tree is aligned to ComboBox15_3's top edge.
            TreeView18.Top = ComboBox15_3.Location.Y - TreeView18.Height
            TreeView18.Width = ComboBox15_3.Width + 35
            TreeView18.Visible = True
            TreeView18.Focus()
        Else
            TreeView18.Visible = False
        End If
    End Sub
    Private Sub TreeView18_LostFocus(sender As Object, e As EventArgs) Handles TreeView18.LostFocus
        ' The check against Button23 avoids the close-then-reopen that a plain hide would cause.
        If Not Button23.Focused Then

            TreeView18.CollapseAll()
            TreeView18.Visible = False
        End If
    End Sub
    Private Sub TreeView18_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView18.NodeMouseDoubleClick
        ' Writes the node text into ComboBox15_3.
        ComboBox15_3.Text = TreeView18.SelectedNode.Text
        TreeView18.CollapseAll()
        TreeView18.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button36, for TreeView19 above ComboBox15_4.
    ''' </summary>
    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        ' Upward toggle for TreeView19 above ComboBox15_4.
        If TreeView19.Visible = False Then
            TreeView19.Left = ComboBox15_4.Location.X

            ' The tree's Height, not the combo's, decides the offset here.
            TreeView19.Top = ComboBox15_4.Location.Y - TreeView19.Height
            TreeView19.Width = ComboBox15_4.Width + 35
            TreeView19.Visible = True
            TreeView19.Focus()
        Else
            TreeView19.Visible = False
        End If
    End Sub
    Private Sub TreeView19_LostFocus(sender As Object, e As EventArgs) Handles TreeView19.LostFocus
        ' Focus lost to Button24 is ignored so that its click can close the tree.
        If Not Button24.Focused Then

            TreeView19.CollapseAll()
            TreeView19.Visible = False
        End If
    End Sub
    Private Sub TreeView19_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView19.NodeMouseDoubleClick
        ' The selected node's text goes into ComboBox15_4.
        ComboBox15_4.Text = TreeView19.SelectedNode.Text
        TreeView19.CollapseAll()
        TreeView19.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button36, for TreeView20 above ComboBox15_5.
    ''' </summary>
    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        ' Upward toggle for TreeView20, the last tree of the ComboBox15_n group.
        If TreeView20.Visible = False Then
            TreeView20.Left = ComboBox15_5.Location.X

            ' The tree sits just above ComboBox15_5, aligned on its top edge.
            TreeView20.Top = ComboBox15_5.Location.Y - TreeView20.Height
            TreeView20.Width = ComboBox15_5.Width + 35
            TreeView20.Visible = True
            TreeView20.Focus()
        Else
            TreeView20.Visible = False
        End If
    End Sub
    Private Sub TreeView20_LostFocus(sender As Object, e As EventArgs) Handles TreeView20.LostFocus
        ' Closes unless Button25 has focus.
        If Not Button25.Focused Then

            TreeView20.CollapseAll()
            TreeView20.Visible = False
        End If
    End Sub
    Private Sub TreeView20_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView20.NodeMouseDoubleClick
        ' ComboBox15_5 receives the node text, and the picker closes folded.
        ComboBox15_5.Text = TreeView20.SelectedNode.Text
        TreeView20.CollapseAll()
        TreeView20.Visible = False
    End Sub
    ''' <summary>
    ''' The downward picker for ComboBox16 that several summaries above point to. It follows the
    ''' same three-handler pattern: open under the combo, close on focus loss or selection.
    ''' </summary>
    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click

        If TreeView21.Visible = False Then
            TreeView21.Left = ComboBox16.Location.X

            ' ComboBox16 at Y = 50 with Height 21 places the tree at Top = 71.
            TreeView21.Top = ComboBox16.Location.Y + ComboBox16.Height
            TreeView21.Width = ComboBox16.Width + 35
            TreeView21.Visible = True
            TreeView21.Focus()
        Else
            TreeView21.Visible = False
        End If
    End Sub
    Private Sub TreeView21_LostFocus(sender As Object, e As EventArgs) Handles TreeView21.LostFocus
        ' The Button26 exception keeps this button an open and close toggle.
        If Not Button26.Focused Then

            TreeView21.CollapseAll()
            TreeView21.Visible = False
        End If
    End Sub
    Private Sub TreeView21_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView21.NodeMouseDoubleClick
        ' The selected node's text becomes ComboBox16's text.
        ComboBox16.Text = TreeView21.SelectedNode.Text
        TreeView21.CollapseAll()
        TreeView21.Visible = False
    End Sub

    ''' <summary>
    ''' Downward toggle for TreeView22 under ComboBox17. From here on the tree numbers run five
    ''' ahead of the combo numbers.
    ''' </summary>
    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click
        If TreeView22.Visible = False Then
            TreeView22.Left = ComboBox17.Location.X

            ' The tree's top is placed on ComboBox17's bottom edge.
            TreeView22.Top = ComboBox17.Location.Y + ComboBox17.Height
            TreeView22.Width = ComboBox17.Width + 35
            TreeView22.Visible = True
            TreeView22.Focus()
        Else
            TreeView22.Visible = False
        End If
    End Sub
    Private Sub TreeView22_LostFocus(sender As Object, e As EventArgs) Handles TreeView22.LostFocus
        ' A click on Button27 is left to close the tree through its own handler.
        If Not Button27.Focused Then

            TreeView22.CollapseAll()
            TreeView22.Visible = False
        End If
    End Sub
    Private Sub TreeView22_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView22.NodeMouseDoubleClick
        ' ComboBox17 receives the node text.
        ComboBox17.Text = TreeView22.SelectedNode.Text
        TreeView22.CollapseAll()
        TreeView22.Visible = False
    End Sub


    ''' <summary>
    ''' Downward toggle for TreeView23 under ComboBox18.
    ''' </summary>
    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        If TreeView23.Visible = False Then
            TreeView23.Left = ComboBox18.Location.X

            TreeView23.Top = ComboBox18.Location.Y + ComboBox18.Height
            ' A 140-wide ComboBox18 yields a 175-wide tree.
            TreeView23.Width = ComboBox18.Width + 35
            TreeView23.Visible = True
            TreeView23.Focus()
        Else
            TreeView23.Visible = False
        End If
    End Sub
    Private Sub TreeView23_LostFocus(sender As Object, e As EventArgs) Handles TreeView23.LostFocus
        ' Only focus moving somewhere other than Button28 folds and hides the tree.
        If Not Button28.Focused Then

            TreeView23.CollapseAll()
            TreeView23.Visible = False
        End If
    End Sub
    Private Sub TreeView23_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView23.NodeMouseDoubleClick
        ' Copies the node text into ComboBox18 and closes the tree folded.
        ComboBox18.Text = TreeView23.SelectedNode.Text
        TreeView23.CollapseAll()
        TreeView23.Visible = False
    End Sub

    ''' <summary>
    ''' Downward toggle for TreeView24 under ComboBox19.
    ''' </summary>
    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles Button29.Click
        If TreeView24.Visible = False Then
            TreeView24.Left = ComboBox19.Location.X

            ' The tree's top sits at ComboBox19's Y plus its Height.
            TreeView24.Top = ComboBox19.Location.Y + ComboBox19.Height
            TreeView24.Width = ComboBox19.Width + 35
            TreeView24.Visible = True
            TreeView24.Focus()
        Else
            TreeView24.Visible = False
        End If
    End Sub
    Private Sub TreeView24_LostFocus(sender As Object, e As EventArgs) Handles TreeView24.LostFocus
        ' Button29 is excepted so that its click toggles the tree closed.
        If Not Button29.Focused Then

            TreeView24.CollapseAll()
            TreeView24.Visible = False
        End If
    End Sub
    Private Sub TreeView24_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView24.NodeMouseDoubleClick
        ' ComboBox19 takes the selected node's text.
        ComboBox19.Text = TreeView24.SelectedNode.Text
        TreeView24.CollapseAll()
        TreeView24.Visible = False
    End Sub

    ''' <summary>
    ''' Downward toggle for TreeView25 under ComboBox20.
    ''' </summary>
    Private Sub Button30_Click(sender As Object, e As EventArgs) Handles Button30.Click
        If TreeView25.Visible = False Then
            TreeView25.Left = ComboBox20.Location.X

            ' The tree is placed directly under ComboBox20, read fresh on each open.
            TreeView25.Top = ComboBox20.Location.Y + ComboBox20.Height
            TreeView25.Width = ComboBox20.Width + 35
            TreeView25.Visible = True
            TreeView25.Focus()
        Else
            TreeView25.Visible = False
        End If
    End Sub
    Private Sub TreeView25_LostFocus(sender As Object, e As EventArgs) Handles TreeView25.LostFocus
        ' Closes on focus loss except to Button30.
        If Not Button30.Focused Then

            TreeView25.CollapseAll()
            TreeView25.Visible = False
        End If
    End Sub
    Private Sub TreeView25_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView25.NodeMouseDoubleClick
        ' The picked text goes into ComboBox20.
        ComboBox20.Text = TreeView25.SelectedNode.Text
        TreeView25.CollapseAll()
        TreeView25.Visible = False
    End Sub


    ''' <summary>
    ''' Downward toggle for TreeView26 under ComboBox21.
    ''' </summary>
    Private Sub Button31_Click(sender As Object, e As EventArgs) Handles Button31.Click
        If TreeView26.Visible = False Then
            TreeView26.Left = ComboBox21.Location.X

            ' ComboBox21 at Y = 180 with Height 21 gives Top = 201.
            TreeView26.Top = ComboBox21.Location.Y + ComboBox21.Height
            TreeView26.Width = ComboBox21.Width + 35
            TreeView26.Visible = True
            TreeView26.Focus()
        Else
            TreeView26.Visible = False
        End If
    End Sub
    Private Sub TreeView26_LostFocus(sender As Object, e As EventArgs) Handles TreeView26.LostFocus
        ' The Button31 check avoids the tree reopening on the same click that should close it.
        If Not Button31.Focused Then

            TreeView26.CollapseAll()
            TreeView26.Visible = False
        End If
    End Sub
    Private Sub TreeView26_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView26.NodeMouseDoubleClick
        ' ComboBox21 receives the selected node's text.
        ComboBox21.Text = TreeView26.SelectedNode.Text
        TreeView26.CollapseAll()
        TreeView26.Visible = False
    End Sub
    ''' <summary>
    ''' Downward toggle for TreeView27 under ComboBox22.
    ''' </summary>
    Private Sub Button32_Click(sender As Object, e As EventArgs) Handles Button32.Click
        If TreeView27.Visible = False Then
            TreeView27.Left = ComboBox22.Location.X

            ' The tree's top edge meets ComboBox22's bottom edge.
            TreeView27.Top = ComboBox22.Location.Y + ComboBox22.Height
            TreeView27.Width = ComboBox22.Width + 35
            TreeView27.Visible = True
            TreeView27.Focus()
        Else
            TreeView27.Visible = False
        End If
    End Sub
    Private Sub TreeView27_LostFocus(sender As Object, e As EventArgs) Handles TreeView27.LostFocus
        ' Focus passing to Button32 leaves the close to Button32_Click.
        If Not Button32.Focused Then

            TreeView27.CollapseAll()
            TreeView27.Visible = False
        End If
    End Sub
    Private Sub TreeView27_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView27.NodeMouseDoubleClick
        ' Copies the node text into ComboBox22, then folds and hides the tree.
        ComboBox22.Text = TreeView27.SelectedNode.Text
        TreeView27.CollapseAll()
        TreeView27.Visible = False
    End Sub
    ''' <summary>
    ''' Downward toggle for TreeView28 under ComboBox23.
    ''' </summary>
    Private Sub Button33_Click(sender As Object, e As EventArgs) Handles Button33.Click
        If TreeView28.Visible = False Then
            TreeView28.Left = ComboBox23.Location.X

            ' Placed directly under ComboBox23 in the shared container's coordinates.
            TreeView28.Top = ComboBox23.Location.Y + ComboBox23.Height
            TreeView28.Width = ComboBox23.Width + 35
            TreeView28.Visible = True
            TreeView28.Focus()
        Else
            TreeView28.Visible = False
        End If
    End Sub
    Private Sub TreeView28_LostFocus(sender As Object, e As EventArgs) Handles TreeView28.LostFocus
        ' Hides and folds unless Button33 took focus.
        If Not Button33.Focused Then

            TreeView28.CollapseAll()
            TreeView28.Visible = False
        End If
    End Sub
    Private Sub TreeView28_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView28.NodeMouseDoubleClick
        ' ComboBox23 takes the node text.
        ComboBox23.Text = TreeView28.SelectedNode.Text
        TreeView28.CollapseAll()
        TreeView28.Visible = False
    End Sub
    ''' <summary>
    ''' Downward toggle for TreeView29 under ComboBox24.
    ''' </summary>
    Private Sub Button34_Click(sender As Object, e As EventArgs) Handles Button34.Click
        If TreeView29.Visible = False Then
            TreeView29.Left = ComboBox24.Location.X

            ' The tree's Top is ComboBox24's Y plus its Height.
            TreeView29.Top = ComboBox24.Location.Y + ComboBox24.Height
            TreeView29.Width = ComboBox24.Width + 35
            TreeView29.Visible = True
            TreeView29.Focus()
        Else
            TreeView29.Visible = False
        End If
    End Sub
    Private Sub TreeView29_LostFocus(sender As Object, e As EventArgs) Handles TreeView29.LostFocus
        ' The Button34 exception keeps the toggle from reopening the tree.
        If Not Button34.Focused Then

            TreeView29.CollapseAll()
            TreeView29.Visible = False
        End If
    End Sub
    Private Sub TreeView29_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView29.NodeMouseDoubleClick
        ' The selected node's text goes into ComboBox24.
        ComboBox24.Text = TreeView29.SelectedNode.Text
        TreeView29.CollapseAll()
        TreeView29.Visible = False
    End Sub
    ''' <summary>
    ''' Downward toggle for TreeView30 under ComboBox25.
    ''' </summary>
    Private Sub Button35_Click(sender As Object, e As EventArgs) Handles Button35.Click
        If TreeView30.Visible = False Then
            TreeView30.Left = ComboBox25.Location.X

            ' The tree is placed right under ComboBox25.
            TreeView30.Top = ComboBox25.Location.Y + ComboBox25.Height
            TreeView30.Width = ComboBox25.Width + 35

            TreeView30.Visible = True
            TreeView30.Focus()
        Else
            TreeView30.Visible = False
        End If
    End Sub

    Private Sub TreeView30_LostFocus(sender As Object, e As EventArgs) Handles TreeView30.LostFocus
        ' A click on Button35 is left to close the tree through its own handler.
        If Not Button35.Focused Then

            TreeView30.CollapseAll()
            TreeView30.Visible = False
        End If
    End Sub

    Private Sub TreeView30_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView30.NodeMouseDoubleClick
        ' ComboBox25 receives the picked text, and the tree closes folded.
        ComboBox25.Text = TreeView30.SelectedNode.Text
        TreeView30.CollapseAll()
        TreeView30.Visible = False
    End Sub


    ''' <summary>
    ''' Upward toggle for TreeView31 above ComboBox26, the model the ComboBox11 to ComboBox15_5
    ''' pickers follow.
    ''' </summary>
    Private Sub Button36_Click(sender As Object, e As EventArgs) Handles Button36.Click
        If TreeView31.Visible = False Then
            TreeView31.Left = ComboBox26.Location.X

            ' The tree's bottom edge meets ComboBox26's top edge. At Y = 420 with a 160-high tree,
            ' Top = 260.
            TreeView31.Top = ComboBox26.Location.Y - TreeView31.Height
            TreeView31.Width = ComboBox26.Width + 35
            TreeView31.Visible = True
            TreeView31.Focus()
        Else
            TreeView31.Visible = False
        End If
    End Sub

    Private Sub TreeView31_LostFocus(sender As Object, e As EventArgs) Handles TreeView31.LostFocus
        ' Focus lost to Button36 is ignored so that its click can hide the tree.
        If Not Button36.Focused Then

            TreeView31.CollapseAll()
            TreeView31.Visible = False
        End If
    End Sub

    Private Sub TreeView31_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView31.NodeMouseDoubleClick
        ' Copies the selected node's text into ComboBox26.
        ComboBox26.Text = TreeView31.SelectedNode.Text
        TreeView31.CollapseAll()
        TreeView31.Visible = False
    End Sub

    ''' <summary>
    ''' Upward toggle for TreeView32 above ComboBox27.
    ''' </summary>
    Private Sub Button37_Click(sender As Object, e As EventArgs) Handles Button37.Click
        If TreeView32.Visible = False Then
            TreeView32.Left = ComboBox27.Location.X

            ' Placed above ComboBox27 by the tree's own height.
            TreeView32.Top = ComboBox27.Location.Y - TreeView32.Height
            TreeView32.Width = ComboBox27.Width + 35
            TreeView32.Visible = True
            TreeView32.Focus()
        Else
            TreeView32.Visible = False
        End If
    End Sub

    Private Sub TreeView32_LostFocus(sender As Object, e As EventArgs) Handles TreeView32.LostFocus
        ' Closes on focus loss unless Button37 has focus.
        If Not Button37.Focused Then

            TreeView32.CollapseAll()
            TreeView32.Visible = False
        End If
    End Sub

    Private Sub TreeView32_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView32.NodeMouseDoubleClick
        ' ComboBox27 takes the node text, and the picker closes folded.
        ComboBox27.Text = TreeView32.SelectedNode.Text
        TreeView32.CollapseAll()
        TreeView32.Visible = False
    End Sub
    ''' <summary>
    ''' Runs on every edit of TextBox20, one keystroke at a time. TextBox20's value is pushed only
    ''' to the odd box of each pair (TextBox26 and 27 up to TextBox48 and 49) whose even box is
    ''' filled.
    ''' </summary>
    Private Sub TextBox20_TextChanged(sender As Object, e As EventArgs) Handles TextBox20.TextChanged
        ' This is an exact text comparison. Switching ComboBox28 to this value pushes nothing by
        ' itself; the copying waits for the next edit of TextBox20 or an even box.
        If ComboBox28.Text = "分割重量で統一" Then
            If TextBox26.Text <> "" Then
                ' For example, with TextBox20 "5", TextBox26 "A" and TextBox28 empty, TextBox27
                ' becomes "5" and TextBox29 is left as it was.
                TextBox27.Text = TextBox20.Text
            End If
            If TextBox28.Text <> "" Then
                TextBox29.Text = TextBox20.Text
            End If
            If TextBox30.Text <> "" Then
                TextBox31.Text = TextBox20.Text
            End If
            If TextBox32.Text <> "" Then
                TextBox33.Text = TextBox20.Text
            End If
            If TextBox34.Text <> "" Then
                TextBox35.Text = TextBox20.Text
            End If
            If TextBox36.Text <> "" Then
                TextBox37.Text = TextBox20.Text
            End If
            If TextBox38.Text <> "" Then
                TextBox39.Text = TextBox20.Text
            End If
            If TextBox40.Text <> "" Then
                TextBox41.Text = TextBox20.Text
            End If
            If TextBox42.Text <> "" Then
                TextBox43.Text = TextBox20.Text
            End If
            If TextBox44.Text <> "" Then
                TextBox45.Text = TextBox20.Text
            End If
            If TextBox46.Text <> "" Then
                TextBox47.Text = TextBox20.Text
            End If
            If TextBox48.Text <> "" Then
                ' The last of the twelve pairs; every pair follows the same rule of an even box
                ' gating its odd partner.
                TextBox49.Text = TextBox20.Text
            End If
        End If
    End Sub

    Private Sub TextBox26_TextChanged(sender As Object, e As EventArgs) Handles TextBox26.TextChanged
        ' Unlike TextBox20's handler, there is no emptiness test here. Clearing TextBox26 still
        ' writes TextBox20's value into TextBox27.
        If ComboBox28.Text = "分割重量で統一" Then
            ' Filling TextBox26 first and then TextBox20 reaches TextBox27 either way, through
            ' this handler or TextBox20's.
            TextBox27.Text = TextBox20.Text
        End If

    End Sub

    Private Sub TextBox28_TextChanged(sender As Object, e As EventArgs) Handles TextBox28.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            ' Same per-pair copy for TextBox28 and 29, run on any change to TextBox28, including
            ' clearing it.
            TextBox29.Text = TextBox20.Text
        End If
    End Sub

    Private Sub TextBox30_TextChanged(sender As Object, e As EventArgs) Handles TextBox30.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            ' Copies into TextBox31 when TextBox30 changes and ComboBox28 holds the exact text.
            TextBox31.Text = TextBox20.Text
        End If
    End Sub
    Private Sub TextBox32_TextChanged(sender As Object, e As EventArgs) Handles TextBox32.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            ' The same rule for the TextBox32 and 33 pair.
            TextBox33.Text = TextBox20.Text
        End If
    End Sub
    Private Sub TextBox34_TextChanged(sender As Object, e As EventArgs) Handles TextBox34.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            ' The same rule for the TextBox34 and 35 pair.
            TextBox35.Text = TextBox20.Text
        End If
    End Sub
    Private Sub TextBox36_TextChanged(sender As Object, e As EventArgs) Handles TextBox36.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            ' The same rule for the TextBox36 and 37 pair.
            TextBox37.Text = TextBox20.Text
        End If
    End Sub
    Private Sub TextBox38_TextChanged(sender As Object, e As EventArgs) Handles TextBox38.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            ' The same rule for the TextBox38 and 39 pair.
            TextBox39.Text = TextBox20.Text
        End If
    End Sub
    Private Sub TextBox40_TextChanged(sender As Object, e As EventArgs) Handles TextBox40.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            ' The same rule for the TextBox40 and 41 pair.
            TextBox41.Text = TextBox20.Text
        End If
    End Sub
    Private Sub TextBox42_TextChanged(sender As Object, e As EventArgs) Handles TextBox42.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            ' The same rule for the TextBox42 and 43 pair.
            TextBox43.Text = TextBox20.Text
        End If
    End Sub
    Private Sub TextBox44_TextChanged(sender As Object, e As EventArgs) Handles TextBox44.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            ' The same rule for the TextBox44 and 45 pair.
            TextBox45.Text = TextBox20.Text
        End If
    End Sub
    Private Sub TextBox46_TextChanged(sender As Object, e As EventArgs) Handles TextBox46.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            ' The same rule for the TextBox46 and 47 pair.
            TextBox47.Text = TextBox20.Text
        End If
    End Sub
    Private Sub TextBox48_TextChanged(sender As Object, e As EventArgs) Handles TextBox48.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            ' The last pair, TextBox48 and 49; it copies only when ComboBox28 reads exactly as in
            ' the other handlers.
            TextBox49.Text = TextBox20.Text
        End If
    End Sub
    ''' <summary>
    ''' Buttons 38 to 69 differ only in the string written into Form9.TextBox2, which equals the
    ''' button's own number.
    ''' </summary>
    Private Sub Button38_Click(sender As Object, e As EventArgs) Handles Button38.Click
        ' Show runs before the text is written. On the first display, Form9's Load has already run
        ' by the time TextBox2 gets this button's number.
        Form9.Show()
        ' The number is text, "38" here, replacing whatever the previous button wrote.
        Form9.TextBox2.Text = "38"
        ' Activate brings Form9 to the front even if it was already open behind this form.
        Form9.Activate()
    End Sub

    Private Sub Button39_Click(sender As Object, e As EventArgs) Handles Button39.Click
        ' Same as Button38, writing "39".
        Form9.Show()
        Form9.TextBox2.Text = "39"
        Form9.Activate()
    End Sub

    Private Sub Button40_Click(sender As Object, e As EventArgs) Handles Button40.Click
        ' Same sequence of show, write the number, then activate, writing "40".
        Form9.Show()
        Form9.TextBox2.Text = "40"
        Form9.Activate()
    End Sub

    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click
        ' Writes "41" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "41"
        Form9.Activate()
    End Sub

    Private Sub Button42_Click(sender As Object, e As EventArgs) Handles Button42.Click
        ' Writes "42" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "42"
        Form9.Activate()
    End Sub

    Private Sub Button43_Click(sender As Object, e As EventArgs) Handles Button43.Click
        ' Writes "43" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "43"
        Form9.Activate()
    End Sub

    Private Sub Button44_Click(sender As Object, e As EventArgs) Handles Button44.Click
        ' Writes "44" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "44"
        Form9.Activate()
    End Sub

    Private Sub Button45_Click(sender As Object, e As EventArgs) Handles Button45.Click
        ' Writes "45" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "45"
        Form9.Activate()
    End Sub
    Private Sub Button46_Click(sender As Object, e As EventArgs) Handles Button46.Click
        ' Writes "46" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "46"
        Form9.Activate()
    End Sub

    Private Sub Button47_Click(sender As Object, e As EventArgs) Handles Button47.Click
        ' Writes "47" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "47"
        Form9.Activate()
    End Sub

    Private Sub Button48_Click(sender As Object, e As EventArgs) Handles Button48.Click
        ' Writes "48" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "48"
        Form9.Activate()
    End Sub

    Private Sub Button49_Click(sender As Object, e As EventArgs) Handles Button49.Click
        ' Writes "49" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "49"
        Form9.Activate()
    End Sub

    Private Sub Button50_Click(sender As Object, e As EventArgs) Handles Button50.Click
        ' Writes "50" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "50"
        Form9.Activate()
    End Sub

    Private Sub Button51_Click(sender As Object, e As EventArgs) Handles Button51.Click
        ' Writes "51" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "51"
        Form9.Activate()
    End Sub
    Private Sub Button52_Click(sender As Object, e As EventArgs) Handles Button52.Click
        ' Writes "52" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "52"
        Form9.Activate()
    End Sub

    Private Sub Button53_Click(sender As Object, e As EventArgs) Handles Button53.Click
        ' Writes "53" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "53"
        Form9.Activate()
    End Sub

    Private Sub Button54_Click(sender As Object, e As EventArgs) Handles Button54.Click
        ' Writes "54" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "54"
        Form9.Activate()
    End Sub

    Private Sub Button55_Click(sender As Object, e As EventArgs) Handles Button55.Click
        ' Writes "55" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "55"
        Form9.Activate()
    End Sub

    Private Sub Button56_Click(sender As Object, e As EventArgs) Handles Button56.Click
        ' Writes "56" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "56"
        Form9.Activate()
    End Sub

    Private Sub Button57_Click(sender As Object, e As EventArgs) Handles Button57.Click
        ' Writes "57" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "57"
        Form9.Activate()
    End Sub

    Private Sub Button58_Click(sender As Object, e As EventArgs) Handles Button58.Click
        ' Writes "58" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "58"
        Form9.Activate()
    End Sub
    Private Sub Button59_Click(sender As Object, e As EventArgs) Handles Button59.Click
        ' Writes "59" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "59"
        Form9.Activate()
    End Sub

    Private Sub Button60_Click(sender As Object, e As EventArgs) Handles Button60.Click
        ' Writes "60" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "60"
        Form9.Activate()
    End Sub

    Private Sub Button61_Click(sender As Object, e As EventArgs) Handles Button61.Click
        ' Writes "61" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "61"
        Form9.Activate()
    End Sub

    Private Sub Button62_Click(sender As Object, e As EventArgs) Handles Button62.Click
        ' Writes "62" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "62"
        Form9.Activate()
    End Sub

    Private Sub Button63_Click(sender As Object, e As EventArgs) Handles Button63.Click
        ' Writes "63" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "63"
        Form9.Activate()
    End Sub

    Private Sub Button64_Click(sender As Object, e As EventArgs) Handles Button64.Click
        ' Writes "64" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "64"
        Form9.Activate()
    End Sub

    Private Sub Button65_Click(sender As Object, e As EventArgs) Handles Button65.Click
        ' Writes "65" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "65"
        Form9.Activate()
    End Sub

    Private Sub Button66_Click(sender As Object, e As EventArgs) Handles Button66.Click
        ' Writes "66" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "66"
        Form9.Activate()
    End Sub

    Private Sub Button67_Click(sender As Object, e As EventArgs) Handles Button67.Click
        ' Writes "67" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "67"
        Form9.Activate()
    End Sub

    Private Sub Button68_Click(sender As Object, e As EventArgs) Handles Button68.Click
        ' Writes "68" after Form9 is shown.
        Form9.Show()
        Form9.TextBox2.Text = "68"
        Form9.Activate()
    End Sub

    Private Sub Button69_Click(sender As Object, e As EventArgs) Handles Button69.Click
        ' Writes "69", the last of the Form9 buttons.
        Form9.Show()
        Form9.TextBox2.Text = "69"
        Form9.Activate()
    End Sub
    Private Sub Button70_Click(sender As Object, e As EventArgs) Handles Button70.Click
        ' Downward toggle for TreeView33 under ComboBox31, one of five pickers that widen by 33
        ' rather than 35.
        If TreeView33.Visible = False Then
            TreeView33.Left = ComboBox31.Location.X

            ' ComboBox31 at Y = 90 with Height 21 gives Top = 111.
            TreeView33.Top = ComboBox31.Location.Y + ComboBox31.Height
            ' A 120-wide ComboBox31 gives a 153-wide tree, two pixels narrower than the other
            ' pickers would make it.
            TreeView33.Width = ComboBox31.Width + 33
            TreeView33.Visible = True
            TreeView33.Focus()
        Else
            TreeView33.Visible = False
        End If
    End Sub

    Private Sub TreeView33_LostFocus(sender As Object, e As EventArgs) Handles TreeView33.LostFocus
        ' The Button70 check keeps a click on Button70 from closing the tree and then reopening
        ' it.
        If Not Button70.Focused Then

            TreeView33.CollapseAll()
            TreeView33.Visible = False
        End If
    End Sub

    Private Sub TreeView33_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView33.NodeMouseDoubleClick
        ' ComboBox31 receives the selected node's text. The tree is then folded and hidden.
        ComboBox31.Text = TreeView33.SelectedNode.Text
        TreeView33.CollapseAll()
        TreeView33.Visible = False

    End Sub
    Private Sub Button71_Click(sender As Object, e As EventArgs) Handles Button71.Click
        ' Downward toggle for TreeView34 under ComboBox32.
        If TreeView34.Visible = False Then
            TreeView34.Left = ComboBox32.Location.X

            TreeView34.Top = ComboBox32.Location.Y + ComboBox32.Height
            ' The width is ComboBox32's width plus 33.
            TreeView34.Width = ComboBox32.Width + 33
            TreeView34.Visible = True
            TreeView34.Focus()
        Else
            TreeView34.Visible = False
        End If
    End Sub

    Private Sub TreeView34_LostFocus(sender As Object, e As EventArgs) Handles TreeView34.LostFocus
        ' Only focus moving somewhere other than Button71 closes the tree here.
        If Not Button71.Focused Then

            TreeView34.CollapseAll()
            TreeView34.Visible = False
        End If
    End Sub

    Private Sub TreeView34_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView34.NodeMouseDoubleClick
        ' Copies the node text into ComboBox32.
        ComboBox32.Text = TreeView34.SelectedNode.Text
        TreeView34.CollapseAll()
        TreeView34.Visible = False

    End Sub
    Private Sub Button72_Click(sender As Object, e As EventArgs) Handles Button72.Click
        ' Downward toggle for TreeView35 under ComboBox33.
        If TreeView35.Visible = False Then
            TreeView35.Left = ComboBox33.Location.X

            TreeView35.Top = ComboBox33.Location.Y + ComboBox33.Height
            ' The width is ComboBox33's width plus 33, recomputed each open.
            TreeView35.Width = ComboBox33.Width + 33
            TreeView35.Visible = True
            TreeView35.Focus()
        Else
            TreeView35.Visible = False
        End If
    End Sub

    Private Sub TreeView35_LostFocus(sender As Object, e As EventArgs) Handles TreeView35.LostFocus
        ' A click on Button72 is left to close the tree through its own handler.
        If Not Button72.Focused Then

            TreeView35.CollapseAll()
            TreeView35.Visible = False
        End If
    End Sub

    Private Sub TreeView35_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView35.NodeMouseDoubleClick
        ' ComboBox33 takes the selected node's text.
        ComboBox33.Text = TreeView35.SelectedNode.Text
        TreeView35.CollapseAll()
        TreeView35.Visible = False

    End Sub

    Private Sub Button73_Click(sender As Object, e As EventArgs) Handles Button73.Click
        ' Downward toggle for TreeView36 under ComboBox34.
        If TreeView36.Visible = False Then
            TreeView36.Left = ComboBox34.Location.X

            ' The tree's top is placed on ComboBox34's bottom edge.
            TreeView36.Top = ComboBox34.Location.Y + ComboBox34.Height
            TreeView36.Width = ComboBox34.Width + 33
            TreeView36.Visible = True
            TreeView36.Focus()
        Else
            TreeView36.Visible = False
        End If
    End Sub

    Private Sub TreeView36_LostFocus(sender As Object, e As EventArgs) Handles TreeView36.LostFocus
        ' Hides and folds unless Button73 took focus.
        If Not Button73.Focused Then

            TreeView36.CollapseAll()
            TreeView36.Visible = False
        End If
    End Sub

    Private Sub TreeView36_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView36.NodeMouseDoubleClick
        ' Writes the node text into ComboBox34, then closes the picker folded.
        ComboBox34.Text = TreeView36.SelectedNode.Text
        TreeView36.CollapseAll()
        TreeView36.Visible = False

    End Sub
    Private Sub Button74_Click(sender As Object, e As EventArgs) Handles Button74.Click
        ' Downward toggle for TreeView37 under ComboBox35, the last picker in the class.
        If TreeView37.Visible = False Then
            TreeView37.Left = ComboBox35.Location.X

            ' The tree sits directly under ComboBox35; its designed Height sets how far it
            ' reaches.
            TreeView37.Top = ComboBox35.Location.Y + ComboBox35.Height
            TreeView37.Width = ComboBox35.Width + 33
            TreeView37.Visible = True
            TreeView37.Focus()
        Else
            TreeView37.Visible = False
        End If
    End Sub

    Private Sub TreeView37_LostFocus(sender As Object, e As EventArgs) Handles TreeView37.LostFocus
        ' Button74 is excepted so that its click can toggle the tree closed.
        If Not Button74.Focused Then

            TreeView37.CollapseAll()
            TreeView37.Visible = False
        End If
    End Sub

    Private Sub TreeView37_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView37.NodeMouseDoubleClick
        ' ComboBox35 receives the selected node's text, and the tree closes folded.
        ComboBox35.Text = TreeView37.SelectedNode.Text
        TreeView37.CollapseAll()
        TreeView37.Visible = False

    End Sub

End Class
