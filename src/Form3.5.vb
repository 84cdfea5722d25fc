Imports System.Data.OleDb
Imports System.Math
Partial Public Class Form3
    Inherits Form

    ''' <summary>
    ''' Toggles the tree picker for ComboBox16. A click while the tree is hidden drops it open under
    ''' the combo box, and a click while it is shown hides it again.
    ''' </summary>
    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click

        If TreeView21.Visible = False Then
            TreeView21.Left = ComboBox16.Location.X

            ' Top is the combo box's top plus its height, so the tree's top edge meets the combo
            ' box's bottom edge. A combo box at Y=120 with Height=21 puts the tree at Y=141.
            ' Location is relative to the parent, so this only lines up while the tree and the
            ' combo box share a container.
            TreeView21.Top = ComboBox16.Location.Y + ComboBox16.Height
            ' The extra 35 pixels make the tree wider than the combo box, so a 150-pixel combo box
            ' gives a 185-pixel tree.
            TreeView21.Width = ComboBox16.Width + 35
            TreeView21.Visible = True
            ' Focus moves into the tree so that its LostFocus handler runs when the user clicks
            ' elsewhere, and that handler is what closes the picker.
            TreeView21.Focus()
        Else
            ' This path hides the tree without CollapseAll, so any branches the user expanded are
            ' still expanded on the next open.
            TreeView21.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Closes the picker when focus leaves the tree for any control other than its own button.
    ''' </summary>
    Private Sub TreeView21_LostFocus(sender As Object, e As EventArgs) Handles TreeView21.LostFocus
        ' When Button26 has taken the focus, the tree is left as it is, so the button's Click
        ' handler alone decides whether to show or hide it. If the tree were hidden here as well,
        ' the Click handler would then see Visible = False and reopen the picker the user meant to
        ' close.
        If Not Button26.Focused Then

            ' Collapsing before hiding makes the next open start from the top-level nodes.
            TreeView21.CollapseAll()
            TreeView21.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Puts the double-clicked choice into ComboBox16 and closes the picker.
    ''' </summary>
    Private Sub TreeView21_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView21.NodeMouseDoubleClick
        ' The text comes from SelectedNode rather than from e.Node. Any node is accepted, branch
        ' or leaf, and its text replaces whatever the combo box held.
        ComboBox16.Text = TreeView21.SelectedNode.Text
        TreeView21.CollapseAll()
        TreeView21.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button26, for TreeView22 under ComboBox17. LostFocus and the double-click
    ''' handler below follow the same rules.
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
        If Not Button27.Focused Then

            TreeView22.CollapseAll()
            TreeView22.Visible = False
        End If
    End Sub
    Private Sub TreeView22_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView22.NodeMouseDoubleClick
        ComboBox17.Text = TreeView22.SelectedNode.Text
        TreeView22.CollapseAll()
        TreeView22.Visible = False
    End Sub


    ''' <summary>
    ''' Same picker as Button26, for TreeView23 under ComboBox18.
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
        If Not Button28.Focused Then

            TreeView23.CollapseAll()
            TreeView23.Visible = False
        End If
    End Sub
    Private Sub TreeView23_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView23.NodeMouseDoubleClick
        ComboBox18.Text = TreeView23.SelectedNode.Text
        TreeView23.CollapseAll()
        TreeView23.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button26, for TreeView24 under ComboBox19.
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
        If Not Button29.Focused Then

            TreeView24.CollapseAll()
            TreeView24.Visible = False
        End If
    End Sub
    Private Sub TreeView24_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView24.NodeMouseDoubleClick
        ComboBox19.Text = TreeView24.SelectedNode.Text
        TreeView24.CollapseAll()
        TreeView24.Visible = False
    End Sub

    ''' <summary>
    ''' Same picker as Button26, for TreeView25 under ComboBox20.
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
        If Not Button30.Focused Then

            TreeView25.CollapseAll()
            TreeView25.Visible = False
        End If
    End Sub
    Private Sub TreeView25_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView25.NodeMouseDoubleClick
        ComboBox20.Text = TreeView25.SelectedNode.Text
        TreeView25.CollapseAll()
        TreeView25.Visible = False
    End Sub


    ''' <summary>
    ''' Same picker as Button26, for TreeView26 under ComboBox21.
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
        If Not Button31.Focused Then

            TreeView26.CollapseAll()
            TreeView26.Visible = False
        End If
    End Sub
    Private Sub TreeView26_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView26.NodeMouseDoubleClick
        ComboBox21.Text = TreeView26.SelectedNode.Text
        TreeView26.CollapseAll()
        TreeView26.Visible = False
    End Sub
    ''' <summary>
    ''' Same picker as Button26, for TreeView27 under ComboBox22.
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
        If Not Button32.Focused Then

            TreeView27.CollapseAll()
            TreeView27.Visible = False
        End If
    End Sub
    Private Sub TreeView27_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView27.NodeMouseDoubleClick
        ComboBox22.Text = TreeView27.SelectedNode.Text
        TreeView27.CollapseAll()
        TreeView27.Visible = False
    End Sub
    ''' <summary>
    ''' Same picker as Button26, for TreeView28 under ComboBox23.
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
        If Not Button33.Focused Then

            TreeView28.CollapseAll()
            TreeView28.Visible = False
        End If
    End Sub
    Private Sub TreeView28_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView28.NodeMouseDoubleClick
        ComboBox23.Text = TreeView28.SelectedNode.Text
        TreeView28.CollapseAll()
        TreeView28.Visible = False
    End Sub
    ''' <summary>
    ''' Same picker as Button26, for TreeView29 under ComboBox24.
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
        If Not Button34.Focused Then

            TreeView29.CollapseAll()
            TreeView29.Visible = False
        End If
    End Sub
    Private Sub TreeView29_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView29.NodeMouseDoubleClick
        ComboBox24.Text = TreeView29.SelectedNode.Text
        TreeView29.CollapseAll()
        TreeView29.Visible = False
    End Sub
    ''' <summary>
    ''' Same picker as Button26, for TreeView30 under ComboBox25.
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
        If Not Button35.Focused Then

            TreeView30.CollapseAll()
            TreeView30.Visible = False
        End If
    End Sub

    Private Sub TreeView30_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView30.NodeMouseDoubleClick
        ComboBox25.Text = TreeView30.SelectedNode.Text
        TreeView30.CollapseAll()
        TreeView30.Visible = False
    End Sub


    ''' <summary>
    ''' TreeView31 opens above ComboBox26 instead of below it. The toggle, LostFocus and
    ''' double-click rules are the same as for Button26.
    ''' </summary>
    Private Sub Button36_Click(sender As Object, e As EventArgs) Handles Button36.Click
        If TreeView31.Visible = False Then
            TreeView31.Left = ComboBox26.Location.X

            ' Top is the combo box's top minus the tree's current height, so the tree's bottom
            ' edge meets the combo box's top edge. A 200-pixel tree over a combo box at Y=400
            ' starts at Y=200. If the tree's Height changes after this line, a gap or an overlap
            ' opens between the two.
            TreeView31.Top = ComboBox26.Location.Y - TreeView31.Height
            TreeView31.Width = ComboBox26.Width + 35
            TreeView31.Visible = True
            TreeView31.Focus()
        Else
            TreeView31.Visible = False
        End If
    End Sub

    Private Sub TreeView31_LostFocus(sender As Object, e As EventArgs) Handles TreeView31.LostFocus
        If Not Button36.Focused Then

            TreeView31.CollapseAll()
            TreeView31.Visible = False
        End If
    End Sub

    Private Sub TreeView31_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView31.NodeMouseDoubleClick
        ComboBox26.Text = TreeView31.SelectedNode.Text
        TreeView31.CollapseAll()
        TreeView31.Visible = False
    End Sub

    ''' <summary>
    ''' Same upward-opening picker as Button36, for TreeView32 above ComboBox27.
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
        If Not Button37.Focused Then

            TreeView32.CollapseAll()
            TreeView32.Visible = False
        End If
    End Sub

    Private Sub TreeView32_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView32.NodeMouseDoubleClick
        ComboBox27.Text = TreeView32.SelectedNode.Text
        TreeView32.CollapseAll()
        TreeView32.Visible = False
    End Sub
    ''' <summary>
    ''' When ComboBox28 reads exactly "分割重量で統一", the split weight in TextBox20 is copied into the
    ''' second box of every filled row. The twelve row pairs run two apart: TextBox26 with
    ''' TextBox27, TextBox28 with TextBox29, and so on up to TextBox48 with TextBox49. Any other
    ''' text in ComboBox28 turns the copying off, including the same words with extra spaces.
    ''' </summary>
    Private Sub TextBox20_TextChanged(sender As Object, e As EventArgs) Handles TextBox20.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            ' A row counts as filled when its first box is not empty. Empty rows are skipped and
            ' keep whatever their second box already holds.
            If TextBox26.Text <> "" Then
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
                TextBox49.Text = TextBox20.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills one row as soon as its first box changes. This handler does not check the first box
    ''' for emptiness, so clearing TextBox26 still writes the split weight into TextBox27.
    ''' </summary>
    Private Sub TextBox26_TextChanged(sender As Object, e As EventArgs) Handles TextBox26.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox27.Text = TextBox20.Text
        End If

    End Sub

    ''' <summary>
    ''' Same per-row copy, from TextBox20 into TextBox29. The handlers below repeat it for each pair
    ''' up to TextBox48 and TextBox49.
    ''' </summary>
    Private Sub TextBox28_TextChanged(sender As Object, e As EventArgs) Handles TextBox28.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox29.Text = TextBox20.Text
        End If
    End Sub

    Private Sub TextBox30_TextChanged(sender As Object, e As EventArgs) Handles TextBox30.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox31.Text = TextBox20.Text
        End If
    End Sub
    Private Sub TextBox32_TextChanged(sender As Object, e As EventArgs) Handles TextBox32.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox33.Text = TextBox20.Text
        End If
    End Sub
    Private Sub TextBox34_TextChanged(sender As Object, e As EventArgs) Handles TextBox34.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox35.Text = TextBox20.Text
        End If
    End Sub
    Private Sub TextBox36_TextChanged(sender As Object, e As EventArgs) Handles TextBox36.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox37.Text = TextBox20.Text
        End If
    End Sub
    Private Sub TextBox38_TextChanged(sender As Object, e As EventArgs) Handles TextBox38.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox39.Text = TextBox20.Text
        End If
    End Sub
    Private Sub TextBox40_TextChanged(sender As Object, e As EventArgs) Handles TextBox40.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox41.Text = TextBox20.Text
        End If
    End Sub
    Private Sub TextBox42_TextChanged(sender As Object, e As EventArgs) Handles TextBox42.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox43.Text = TextBox20.Text
        End If
    End Sub
    Private Sub TextBox44_TextChanged(sender As Object, e As EventArgs) Handles TextBox44.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox45.Text = TextBox20.Text
        End If
    End Sub
    Private Sub TextBox46_TextChanged(sender As Object, e As EventArgs) Handles TextBox46.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox47.Text = TextBox20.Text
        End If
    End Sub
    Private Sub TextBox48_TextChanged(sender As Object, e As EventArgs) Handles TextBox48.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox49.Text = TextBox20.Text
        End If
    End Sub
    ''' <summary>
    ''' Opens the detail window for row 38. Form9 is reached by name, so every row button works on
    ''' the same window, and a later click only changes the row number shown in it.
    ''' </summary>
    Private Sub Button38_Click(sender As Object, e As EventArgs) Handles Button38.Click
        ' Show runs first, so the window is created and its Load has already run before TextBox2
        ' is written. Only code that reacts to a change of TextBox2 sees the new row number.
        Form9.Show()
        ' The row number is passed as text equal to the button's own number. Button38 through
        ' Button69 pass "38" through "69", which is 32 rows in all. TextChanged on TextBox2 fires
        ' only when the text actually differs, so clicking the same row twice in a row does not
        ' raise it again.
        Form9.TextBox2.Text = "38"
        ' Activate brings the window to the front when it was already open behind this form.
        Form9.Activate()
    End Sub

    ''' <summary>
    ''' Same as Button38, passing "39". Each row button below follows the same order of Show, set,
    ''' Activate.
    ''' </summary>
    Private Sub Button39_Click(sender As Object, e As EventArgs) Handles Button39.Click
        Form9.Show()
        Form9.TextBox2.Text = "39"
        Form9.Activate()
    End Sub

    Private Sub Button40_Click(sender As Object, e As EventArgs) Handles Button40.Click
        Form9.Show()
        Form9.TextBox2.Text = "40"
        Form9.Activate()
    End Sub

    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click
        Form9.Show()
        Form9.TextBox2.Text = "41"
        Form9.Activate()
    End Sub

    Private Sub Button42_Click(sender As Object, e As EventArgs) Handles Button42.Click
        Form9.Show()
        Form9.TextBox2.Text = "42"
        Form9.Activate()
    End Sub

    Private Sub Button43_Click(sender As Object, e As EventArgs) Handles Button43.Click
        Form9.Show()
        Form9.TextBox2.Text = "43"
        Form9.Activate()
    End Sub

    Private Sub Button44_Click(sender As Object, e As EventArgs) Handles Button44.Click
        Form9.Show()
        Form9.TextBox2.Text = "44"
        Form9.Activate()
    End Sub

    Private Sub Button45_Click(sender As Object, e As EventArgs) Handles Button45.Click
        Form9.Show()
        Form9.TextBox2.Text = "45"
        Form9.Activate()
    End Sub
    Private Sub Button46_Click(sender As Object, e As EventArgs) Handles Button46.Click
        Form9.Show()
        Form9.TextBox2.Text = "46"
        Form9.Activate()
    End Sub

    Private Sub Button47_Click(sender As Object, e As EventArgs) Handles Button47.Click
        Form9.Show()
        Form9.TextBox2.Text = "47"
        Form9.Activate()
    End Sub

    Private Sub Button48_Click(sender As Object, e As EventArgs) Handles Button48.Click
        Form9.Show()
        Form9.TextBox2.Text = "48"
        Form9.Activate()
    End Sub

    Private Sub Button49_Click(sender As Object, e As EventArgs) Handles Button49.Click
        Form9.Show()
        Form9.TextBox2.Text = "49"
        Form9.Activate()
    End Sub

    Private Sub Button50_Click(sender As Object, e As EventArgs) Handles Button50.Click
        Form9.Show()
        Form9.TextBox2.Text = "50"
        Form9.Activate()
    End Sub

    Private Sub Button51_Click(sender As Object, e As EventArgs) Handles Button51.Click
        Form9.Show()
        Form9.TextBox2.Text = "51"
        Form9.Activate()
    End Sub
    Private Sub Button52_Click(sender As Object, e As EventArgs) Handles Button52.Click
        Form9.Show()
        Form9.TextBox2.Text = "52"
        Form9.Activate()
    End Sub

    Private Sub Button53_Click(sender As Object, e As EventArgs) Handles Button53.Click
        Form9.Show()
        Form9.TextBox2.Text = "53"
        Form9.Activate()
    End Sub

    Private Sub Button54_Click(sender As Object, e As EventArgs) Handles Button54.Click
        Form9.Show()
        Form9.TextBox2.Text = "54"
        Form9.Activate()
    End Sub

    Private Sub Button55_Click(sender As Object, e As EventArgs) Handles Button55.Click
        Form9.Show()
        Form9.TextBox2.Text = "55"
        Form9.Activate()
    End Sub

    Private Sub Button56_Click(sender As Object, e As EventArgs) Handles Button56.Click
        Form9.Show()
        Form9.TextBox2.Text = "56"
        Form9.Activate()
    End Sub

    Private Sub Button57_Click(sender As Object, e As EventArgs) Handles Button57.Click
        Form9.Show()
        Form9.TextBox2.Text = "57"
        Form9.Activate()
    End Sub

    Private Sub Button58_Click(sender As Object, e As EventArgs) Handles Button58.Click
        Form9.Show()
        Form9.TextBox2.Text = "58"
        Form9.Activate()
    End Sub
    Private Sub Button59_Click(sender As Object, e As EventArgs) Handles Button59.Click
        Form9.Show()
        Form9.TextBox2.Text = "59"
        Form9.Activate()
    End Sub

    Private Sub Button60_Click(sender As Object, e As EventArgs) Handles Button60.Click
        Form9.Show()
        Form9.TextBox2.Text = "60"
        Form9.Activate()
    End Sub

    Private Sub Button61_Click(sender As Object, e As EventArgs) Handles Button61.Click
        Form9.Show()
        Form9.TextBox2.Text = "61"
        Form9.Activate()
    End Sub

    Private Sub Button62_Click(sender As Object, e As EventArgs) Handles Button62.Click
        Form9.Show()
        Form9.TextBox2.Text = "62"
        Form9.Activate()
    End Sub

    Private Sub Button63_Click(sender As Object, e As EventArgs) Handles Button63.Click
        Form9.Show()
        Form9.TextBox2.Text = "63"
        Form9.Activate()
    End Sub

    Private Sub Button64_Click(sender As Object, e As EventArgs) Handles Button64.Click
        Form9.Show()
        Form9.TextBox2.Text = "64"
        Form9.Activate()
    End Sub

    Private Sub Button65_Click(sender As Object, e As EventArgs) Handles Button65.Click
        Form9.Show()
        Form9.TextBox2.Text = "65"
        Form9.Activate()
    End Sub

    Private Sub Button66_Click(sender As Object, e As EventArgs) Handles Button66.Click
        Form9.Show()
        Form9.TextBox2.Text = "66"
        Form9.Activate()
    End Sub

    Private Sub Button67_Click(sender As Object, e As EventArgs) Handles Button67.Click
        Form9.Show()
        Form9.TextBox2.Text = "67"
        Form9.Activate()
    End Sub

    Private Sub Button68_Click(sender As Object, e As EventArgs) Handles Button68.Click
        Form9.Show()
        Form9.TextBox2.Text = "68"
        Form9.Activate()
    End Sub

    Private Sub Button69_Click(sender As Object, e As EventArgs) Handles Button69.Click
        Form9.Show()
        Form9.TextBox2.Text = "69"
        Form9.Activate()
    End Sub
    ''' <summary>
    ''' Same picker as Button26, for TreeView33 under ComboBox31, but with 33 pixels of extra width
    ''' instead of 35.
    ''' </summary>
    Private Sub Button70_Click(sender As Object, e As EventArgs) Handles Button70.Click
        If TreeView33.Visible = False Then
            TreeView33.Left = ComboBox31.Location.X

            TreeView33.Top = ComboBox31.Location.Y + ComboBox31.Height
            ' A 150-pixel combo box gives a 183-pixel tree here.
            TreeView33.Width = ComboBox31.Width + 33
            TreeView33.Visible = True
            TreeView33.Focus()
        Else
            TreeView33.Visible = False
        End If
    End Sub

    Private Sub TreeView33_LostFocus(sender As Object, e As EventArgs) Handles TreeView33.LostFocus
        If Not Button70.Focused Then

            TreeView33.CollapseAll()
            TreeView33.Visible = False
        End If
    End Sub

    Private Sub TreeView33_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView33.NodeMouseDoubleClick
        ComboBox31.Text = TreeView33.SelectedNode.Text
        TreeView33.CollapseAll()
        TreeView33.Visible = False

    End Sub
    ''' <summary>
    ''' Same picker as Button70, for TreeView34 under ComboBox32.
    ''' </summary>
    Private Sub Button71_Click(sender As Object, e As EventArgs) Handles Button71.Click
        If TreeView34.Visible = False Then
            TreeView34.Left = ComboBox32.Location.X

            TreeView34.Top = ComboBox32.Location.Y + ComboBox32.Height
            TreeView34.Width = ComboBox32.Width + 33
            TreeView34.Visible = True
            TreeView34.Focus()
        Else
            TreeView34.Visible = False
        End If
    End Sub

    Private Sub TreeView34_LostFocus(sender As Object, e As EventArgs) Handles TreeView34.LostFocus
        If Not Button71.Focused Then

            TreeView34.CollapseAll()
            TreeView34.Visible = False
        End If
    End Sub

    Private Sub TreeView34_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView34.NodeMouseDoubleClick
        ComboBox32.Text = TreeView34.SelectedNode.Text
        TreeView34.CollapseAll()
        TreeView34.Visible = False

    End Sub
    ''' <summary>
    ''' Same picker as Button70, for TreeView35 under ComboBox33.
    ''' </summary>
    Private Sub Button72_Click(sender As Object, e As EventArgs) Handles Button72.Click
        If TreeView35.Visible = False Then
            TreeView35.Left = ComboBox33.Location.X

            TreeView35.Top = ComboBox33.Location.Y + ComboBox33.Height
            TreeView35.Width = ComboBox33.Width + 33
            TreeView35.Visible = True
            TreeView35.Focus()
        Else
            TreeView35.Visible = False
        End If
    End Sub

    Private Sub TreeView35_LostFocus(sender As Object, e As EventArgs) Handles TreeView35.LostFocus
        If Not Button72.Focused Then

            TreeView35.CollapseAll()
            TreeView35.Visible = False
        End If
    End Sub

    Private Sub TreeView35_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView35.NodeMouseDoubleClick
        ComboBox33.Text = TreeView35.SelectedNode.Text
        TreeView35.CollapseAll()
        TreeView35.Visible = False

    End Sub

    ''' <summary>
    ''' Same picker as Button70, for TreeView36 under ComboBox34.
    ''' </summary>
    Private Sub Button73_Click(sender As Object, e As EventArgs) Handles Button73.Click
        If TreeView36.Visible = False Then
            TreeView36.Left = ComboBox34.Location.X

            TreeView36.Top = ComboBox34.Location.Y + ComboBox34.Height
            TreeView36.Width = ComboBox34.Width + 33
            TreeView36.Visible = True
            TreeView36.Focus()
        Else
            TreeView36.Visible = False
        End If
    End Sub

    Private Sub TreeView36_LostFocus(sender As Object, e As EventArgs) Handles TreeView36.LostFocus
        If Not Button73.Focused Then

            TreeView36.CollapseAll()
            TreeView36.Visible = False
        End If
    End Sub

    Private Sub TreeView36_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView36.NodeMouseDoubleClick
        ComboBox34.Text = TreeView36.SelectedNode.Text
        TreeView36.CollapseAll()
        TreeView36.Visible = False

    End Sub
    ''' <summary>
    ''' Same picker as Button70, for TreeView37 under ComboBox35.
    ''' </summary>
    Private Sub Button74_Click(sender As Object, e As EventArgs) Handles Button74.Click
        If TreeView37.Visible = False Then
            TreeView37.Left = ComboBox35.Location.X

            TreeView37.Top = ComboBox35.Location.Y + ComboBox35.Height
            TreeView37.Width = ComboBox35.Width + 33
            TreeView37.Visible = True
            TreeView37.Focus()
        Else
            TreeView37.Visible = False
        End If
    End Sub

    Private Sub TreeView37_LostFocus(sender As Object, e As EventArgs) Handles TreeView37.LostFocus
        If Not Button74.Focused Then

            TreeView37.CollapseAll()
            TreeView37.Visible = False
        End If
    End Sub

    Private Sub TreeView37_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView37.NodeMouseDoubleClick
        ComboBox35.Text = TreeView37.SelectedNode.Text
        TreeView37.CollapseAll()
        TreeView37.Visible = False

    End Sub

End Class
