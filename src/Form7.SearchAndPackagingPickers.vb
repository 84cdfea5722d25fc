' Part of the Form7 window: numbered buttons that each open Form10 and pass it the button's
' number, a scheme that keeps twelve row boxes in step with a shared value in TextBox20, and five
' tree-view dropdowns that fill combo boxes. ComboBox28 holds the sync mode. Form7_Shown picks the
' mode from the values already loaded, and while it reads "分割重量で統一" the TextChanged handlers copy
' TextBox20 into the partner box of each row, TextBox27/28 through TextBox49/50. Each dropdown
' opens and closes from its button, and also closes when it loses focus or a node is
' double-clicked. Clicking the form itself collapses and hides every tree view, and Form7_Load
' sets up the tab order and Label8's caption.
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Source value for the sync handlers, which copy it into the row partner boxes; Form7_Shown
    ''' compares it with each partner to choose the ComboBox28 mode.
    ''' </summary>
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox33, 35, 37 and 39 each gate a row: their own TextChanged handlers and
    ''' TextBox20_TextChanged write into the next-numbered box, TextBox34, 36, 38 and 40.
    ''' </summary>
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox38 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox39 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Form7_Click collapses and hides these tree views along with the other pickers.
    ''' </summary>
    Friend WithEvents TreeView16 As System.Windows.Forms.TreeView
    Friend WithEvents TreeView15 As System.Windows.Forms.TreeView
    Friend WithEvents TreeView14 As System.Windows.Forms.TreeView
    Friend WithEvents TreeView13 As System.Windows.Forms.TreeView
    Friend WithEvents TreeView12 As System.Windows.Forms.TreeView
    Friend WithEvents TreeView11 As System.Windows.Forms.TreeView
    Friend WithEvents TreeView10 As System.Windows.Forms.TreeView
    Friend WithEvents TreeView9 As System.Windows.Forms.TreeView
    Friend WithEvents TreeView8 As System.Windows.Forms.TreeView
    ''' <summary>
    ''' ComboBox28's text is the mode switch: every sync handler compares it with the exact string
    ''' "分割重量で統一", so any other text, including "個別に入力", turns copying off.
    ''' </summary>
    Friend WithEvents ComboBox28 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' ComboBox31 through ComboBox35 receive the node text picked in TreeView33 through TreeView37
    ''' respectively.
    ''' </summary>
    Friend WithEvents ComboBox35 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox33 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox34 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox32 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox31 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Opens Form10's default instance through My.Forms, so repeated clicks reuse one window rather
    ''' than creating new ones, then writes this button's number "39" into its TextBox2 and brings
    ''' it to the front.
    ''' </summary>
    Private Sub Button39_Click(sender As Object, e As EventArgs) Handles Button39.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "39"
        My.Forms.Form10.Activate()

    End Sub

    ''' <summary>
    ''' The text is set after Show, so on the first open Form10 has already run its Load before
    ''' TextBox2 changes.
    ''' </summary>
    Private Sub Button40_Click(sender As Object, e As EventArgs) Handles Button40.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "40"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "41"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button42_Click(sender As Object, e As EventArgs) Handles Button42.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "42"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button43_Click(sender As Object, e As EventArgs) Handles Button43.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "43"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button44_Click(sender As Object, e As EventArgs) Handles Button44.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "44"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button45_Click(sender As Object, e As EventArgs) Handles Button45.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "45"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button46_Click(sender As Object, e As EventArgs) Handles Button46.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "46"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button47_Click(sender As Object, e As EventArgs) Handles Button47.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "47"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button48_Click(sender As Object, e As EventArgs) Handles Button48.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "48"
        My.Forms.Form10.Activate()

    End Sub

    ''' <summary>
    ''' Each of these handlers hard-codes its own string, so renumbering or reusing a button means
    ''' editing the literal as well as the Handles clause.
    ''' </summary>
    Private Sub Button49_Click(sender As Object, e As EventArgs) Handles Button49.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "49"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button50_Click(sender As Object, e As EventArgs) Handles Button50.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "50"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button51_Click(sender As Object, e As EventArgs) Handles Button51.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "51"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button52_Click(sender As Object, e As EventArgs) Handles Button52.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "52"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button53_Click(sender As Object, e As EventArgs) Handles Button53.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "53"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button54_Click(sender As Object, e As EventArgs) Handles Button54.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "54"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button55_Click(sender As Object, e As EventArgs) Handles Button55.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "55"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button56_Click(sender As Object, e As EventArgs) Handles Button56.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "56"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button57_Click(sender As Object, e As EventArgs) Handles Button57.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "57"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button58_Click(sender As Object, e As EventArgs) Handles Button58.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "58"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button59_Click(sender As Object, e As EventArgs) Handles Button59.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "59"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button60_Click(sender As Object, e As EventArgs) Handles Button60.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "60"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button61_Click(sender As Object, e As EventArgs) Handles Button61.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "61"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button62_Click(sender As Object, e As EventArgs) Handles Button62.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "62"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button63_Click(sender As Object, e As EventArgs) Handles Button63.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "63"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button64_Click(sender As Object, e As EventArgs) Handles Button64.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "64"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button65_Click(sender As Object, e As EventArgs) Handles Button65.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "65"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button66_Click(sender As Object, e As EventArgs) Handles Button66.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "66"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button67_Click(sender As Object, e As EventArgs) Handles Button67.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "67"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button68_Click(sender As Object, e As EventArgs) Handles Button68.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "68"
        My.Forms.Form10.Activate()

    End Sub

    Private Sub Button69_Click(sender As Object, e As EventArgs) Handles Button69.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "69"
        My.Forms.Form10.Activate()

    End Sub

    ''' <summary>
    ''' Last of the 32 buttons, Button39 to Button70, that share this pattern.
    ''' </summary>
    Private Sub Button70_Click(sender As Object, e As EventArgs) Handles Button70.Click
        My.Forms.Form10.Show()
        My.Forms.Form10.TextBox2.Text = "70"
        My.Forms.Form10.Activate()

    End Sub

    ''' <summary>
    ''' In "分割重量で統一" mode, pushes the new TextBox20 text into the partner of every row whose first
    ''' box is filled, and leaves rows with an empty first box as they are. Example: with TextBox27
    ''' "A" and TextBox29 empty, changing TextBox20 to "5" sets TextBox28 to "5" while TextBox30
    ''' keeps its old text.
    ''' </summary>
    Private Sub TextBox20_TextChanged(sender As Object, e As EventArgs) Handles TextBox20.TextChanged
        ' Outside that mode nothing is copied, so the partner boxes can hold their own values.
        If ComboBox28.Text = "分割重量で統一" Then
            If TextBox27.Text <> "" Then
                TextBox28.Text = TextBox20.Text
            End If
            If TextBox29.Text <> "" Then
                TextBox30.Text = TextBox20.Text
            End If
            If TextBox31.Text <> "" Then
                TextBox32.Text = TextBox20.Text
            End If
            If TextBox33.Text <> "" Then
                TextBox34.Text = TextBox20.Text
            End If
            If TextBox35.Text <> "" Then
                TextBox36.Text = TextBox20.Text
            End If
            If TextBox37.Text <> "" Then
                TextBox38.Text = TextBox20.Text
            End If
            ' Pairs are always box n and partner n+1, from 27/28 up to 49/50, twelve rows in all.
            If TextBox39.Text <> "" Then
                TextBox40.Text = TextBox20.Text
            End If
            If TextBox41.Text <> "" Then
                TextBox42.Text = TextBox20.Text
            End If
            If TextBox43.Text <> "" Then
                TextBox44.Text = TextBox20.Text
            End If
            If TextBox45.Text <> "" Then
                TextBox46.Text = TextBox20.Text
            End If
            If TextBox47.Text <> "" Then
                TextBox48.Text = TextBox20.Text
            End If
            If TextBox49.Text <> "" Then
                TextBox50.Text = TextBox20.Text
            End If

        End If
    End Sub

    ''' <summary>
    ''' Any edit to TextBox27 in sync mode copies TextBox20 into TextBox28. Unlike
    ''' TextBox20_TextChanged, this runs without checking that TextBox27 is non-empty, so clearing
    ''' it also rewrites TextBox28.
    ''' </summary>
    Private Sub TextBox27_TextChanged(sender As Object, e As EventArgs) Handles TextBox27.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox28.Text = TextBox20.Text
        End If
    End Sub

    ''' <summary>
    ''' Same rule for row 29/30. The twelve row handlers differ only in their box pair.
    ''' </summary>
    Private Sub TextBox29_TextChanged(sender As Object, e As EventArgs) Handles TextBox29.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox30.Text = TextBox20.Text
        End If
    End Sub

    Private Sub TextBox31_TextChanged(sender As Object, e As EventArgs) Handles TextBox31.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox32.Text = TextBox20.Text
        End If
    End Sub

    Private Sub TextBox33_TextChanged(sender As Object, e As EventArgs) Handles TextBox33.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox34.Text = TextBox20.Text
        End If
    End Sub

    Private Sub TextBox35_TextChanged(sender As Object, e As EventArgs) Handles TextBox35.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox36.Text = TextBox20.Text
        End If
    End Sub

    Private Sub TextBox37_TextChanged(sender As Object, e As EventArgs) Handles TextBox37.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox38.Text = TextBox20.Text
        End If
    End Sub

    ''' <summary>
    ''' Row 39/40 follows the same rule, with TextBox40 taking the shared value.
    ''' </summary>
    Private Sub TextBox39_TextChanged(sender As Object, e As EventArgs) Handles TextBox39.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox40.Text = TextBox20.Text
        End If
    End Sub

    Private Sub TextBox41_TextChanged(sender As Object, e As EventArgs) Handles TextBox41.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox42.Text = TextBox20.Text
        End If
    End Sub

    Private Sub TextBox43_TextChanged(sender As Object, e As EventArgs) Handles TextBox43.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox44.Text = TextBox20.Text
        End If
    End Sub

    Private Sub TextBox45_TextChanged(sender As Object, e As EventArgs) Handles TextBox45.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox46.Text = TextBox20.Text
        End If
    End Sub

    Private Sub TextBox47_TextChanged(sender As Object, e As EventArgs) Handles TextBox47.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox48.Text = TextBox20.Text
        End If
    End Sub

    ''' <summary>
    ''' Last row, TextBox49 feeding TextBox50, matching the final check in TextBox20_TextChanged.
    ''' </summary>
    Private Sub TextBox49_TextChanged(sender As Object, e As EventArgs) Handles TextBox49.TextChanged
        If ComboBox28.Text = "分割重量で統一" Then
            TextBox50.Text = TextBox20.Text
        End If
    End Sub
    ''' <summary>
    ''' Clicking the bare form surface closes every dropdown, TreeView1 to TreeView37. Each one is
    ''' collapsed before it is hidden, so it reopens with its nodes folded.
    ''' </summary>
    Private Sub Form7_Click(sender As Object, e As EventArgs) Handles Me.Click

        TreeView1.CollapseAll()
        TreeView1.Visible = False

        TreeView2.CollapseAll()
        TreeView2.Visible = False

        TreeView3.CollapseAll()
        TreeView3.Visible = False

        TreeView4.CollapseAll()
        TreeView4.Visible = False

        TreeView5.CollapseAll()
        TreeView5.Visible = False

        TreeView6.CollapseAll()
        TreeView6.Visible = False

        TreeView7.CollapseAll()
        TreeView7.Visible = False

        TreeView8.CollapseAll()
        TreeView8.Visible = False

        TreeView9.CollapseAll()
        TreeView9.Visible = False

        TreeView10.CollapseAll()
        TreeView10.Visible = False

        TreeView11.CollapseAll()
        TreeView11.Visible = False

        TreeView12.CollapseAll()
        TreeView12.Visible = False

        TreeView13.CollapseAll()
        TreeView13.Visible = False

        TreeView14.CollapseAll()
        TreeView14.Visible = False

        TreeView15.CollapseAll()
        TreeView15.Visible = False

        TreeView16.CollapseAll()
        TreeView16.Visible = False


        TreeView17.CollapseAll()
        TreeView17.Visible = False

        TreeView18.CollapseAll()
        TreeView18.Visible = False

        TreeView19.CollapseAll()
        TreeView19.Visible = False

        TreeView20.CollapseAll()
        TreeView20.Visible = False

        TreeView21.CollapseAll()
        TreeView21.Visible = False

        TreeView22.CollapseAll()
        TreeView22.Visible = False

        TreeView23.CollapseAll()
        TreeView23.Visible = False

        TreeView24.CollapseAll()
        TreeView24.Visible = False


        TreeView25.CollapseAll()
        TreeView25.Visible = False

        TreeView26.CollapseAll()
        TreeView26.Visible = False

        TreeView27.CollapseAll()
        TreeView27.Visible = False

        TreeView28.CollapseAll()
        TreeView28.Visible = False

        TreeView29.CollapseAll()
        TreeView29.Visible = False

        TreeView30.CollapseAll()
        TreeView30.Visible = False

        TreeView31.CollapseAll()
        TreeView31.Visible = False

        TreeView32.CollapseAll()
        TreeView32.Visible = False


        ' TreeView33 to TreeView37 are the dropdowns that Button71 to Button75 open further down.
        TreeView33.CollapseAll()
        TreeView33.Visible = False

        TreeView34.CollapseAll()
        TreeView34.Visible = False

        TreeView35.CollapseAll()
        TreeView35.Visible = False

        TreeView36.CollapseAll()
        TreeView36.Visible = False

        TreeView37.CollapseAll()
        TreeView37.Visible = False

    End Sub

    ''' <summary>
    ''' Chooses the initial ComboBox28 mode from the values already in the boxes, then maximizes the
    ''' window if it does not fit the screen.
    ''' </summary>
    Private Sub Form7_Shown(sender As Object, e As EventArgs) Handles Me.Shown


        ' An empty TextBox20 always selects "分割重量で統一" without looking at the rows.
        If TextBox20.Text = "" Then
            ComboBox28.Text = "分割重量で統一"
        ElseIf TextBox28.Text <> "" And TextBox20.Text <> TextBox28.Text Then
            ComboBox28.Text = "個別に入力"
        ElseIf TextBox30.Text <> "" And TextBox20.Text <> TextBox30.Text Then
            ComboBox28.Text = "個別に入力"
        ElseIf TextBox32.Text <> "" And TextBox20.Text <> TextBox32.Text Then
            ComboBox28.Text = "個別に入力"
        ElseIf TextBox34.Text <> "" And TextBox20.Text <> TextBox34.Text Then
            ComboBox28.Text = "個別に入力"
        ElseIf TextBox36.Text <> "" And TextBox20.Text <> TextBox36.Text Then
            ComboBox28.Text = "個別に入力"
        ElseIf TextBox38.Text <> "" And TextBox20.Text <> TextBox38.Text Then
            ComboBox28.Text = "個別に入力"
        ElseIf TextBox40.Text <> "" And TextBox20.Text <> TextBox40.Text Then
            ComboBox28.Text = "個別に入力"
        ElseIf TextBox42.Text <> "" And TextBox20.Text <> TextBox42.Text Then
            ComboBox28.Text = "個別に入力"
        ElseIf TextBox44.Text <> "" And TextBox20.Text <> TextBox44.Text Then
            ComboBox28.Text = "個別に入力"
        ElseIf TextBox46.Text <> "" And TextBox20.Text <> TextBox46.Text Then
            ComboBox28.Text = "個別に入力"
        ElseIf TextBox48.Text <> "" And TextBox20.Text <> TextBox48.Text Then
            ComboBox28.Text = "個別に入力"
        ElseIf TextBox50.Text <> "" And TextBox20.Text <> TextBox50.Text Then
            ComboBox28.Text = "個別に入力"
        Else
            ComboBox28.Text = "分割重量で統一"
        End If

        ' 現在のウィンドウサイズを最大化にする
        Dim scrWidth As Integer = SystemInformation.WorkingArea.Width
        ' SystemInformation.WorkingArea leaves out the taskbar, so the form is compared with the
        ' usable screen space rather than the full display.
        Dim scrHeight As Integer = SystemInformation.WorkingArea.Height
        Dim frmWidth As Integer = Me.Width
        Dim frmHeight As Integer = Me.Height
        ' Either dimension overflowing is enough. For example, a 1366x728 working area and a
        ' 1200x800 form leads to maximizing because 800 > 728. A form that fits keeps its designed
        ' size and state.
        If scrWidth < frmWidth Or scrHeight < frmHeight Then
            Me.WindowState = FormWindowState.Maximized
        End If

    End Sub

    Private Sub Form7_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' With TabStop off, the Tab key passes over both radio buttons.
        RadioButton1.TabStop = False
        RadioButton2.TabStop = False

        ' The caption joins a fixed label with Module1.Config1 in parentheses. It is read only
        ' once at load, so a later change to Config1 shows only after the form loads again.
        Label8.Text = "販売価格" & "(" & Module1.Config1 & ")"

    End Sub

#Region "分割数量の入力ボタン"
    ''' <summary>
    ''' Toggles TreeView33 as a dropdown for ComboBox31. The tree is placed at the combo's left
    ''' edge, directly below it (its Y plus its height), and made 33 pixels wider than the combo.
    ''' These coordinates come from ComboBox31.Location, which is relative to its parent, so the
    ''' tree lines up only if it shares that container.
    ''' </summary>
    Private Sub Button71_Click(sender As Object, e As EventArgs) Handles Button71.Click

        If TreeView33.Visible = False Then
            TreeView33.Left = ComboBox31.Location.X
            TreeView33.Top = ComboBox31.Location.Y + ComboBox31.Height
            TreeView33.Width = ComboBox31.Width + 33

            TreeView33.Visible = True
            ' Focus moves into the tree so that its LostFocus handler can close it once the user
            ' clicks elsewhere.
            TreeView33.Focus()
        Else
            ' This hide branch leaves the nodes expanded; only LostFocus, a node double-click and
            ' Form7_Click collapse them.
            TreeView33.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Skips closing while Button71 holds focus and leaves the open/close choice to Button71_Click.
    ''' Without this check, a click on the button would hide the tree on focus loss, and the Click
    ''' handler would then find it hidden and reopen it.
    ''' </summary>
    Private Sub TreeView33_LostFocus(sender As Object, e As EventArgs) Handles TreeView33.LostFocus

        If Button71.Focused = False Then
            TreeView33.CollapseAll()
            TreeView33.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Copies the double-clicked entry into ComboBox31 and closes the tree. It reads SelectedNode
    ''' rather than e.Node, so it relies on the double-click having selected that node, and any
    ''' node, parent or leaf, is accepted.
    ''' </summary>
    Private Sub TreeView33_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView33.NodeMouseDoubleClick

        ComboBox31.Text = TreeView33.SelectedNode.Text
        TreeView33.CollapseAll()
        TreeView33.Visible = False

    End Sub

    ''' <summary>
    ''' Button72 repeats the Button71 pattern for TreeView34 under ComboBox32, with the same
    ''' placement and 33-pixel extra width.
    ''' </summary>
    Private Sub Button72_Click(sender As Object, e As EventArgs) Handles Button72.Click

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

    ''' <summary>
    ''' Same guard as TreeView33: no close while Button72 has focus, so the button's own toggle is
    ''' not undone.
    ''' </summary>
    Private Sub TreeView34_LostFocus(sender As Object, e As EventArgs) Handles TreeView34.LostFocus

        If Button72.Focused = False Then
            TreeView34.CollapseAll()
            TreeView34.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Writes the picked node text into ComboBox32, then collapses and hides the tree.
    ''' </summary>
    Private Sub TreeView34_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView34.NodeMouseDoubleClick

        ComboBox32.Text = TreeView34.SelectedNode.Text
        TreeView34.CollapseAll()
        TreeView34.Visible = False

    End Sub

    ''' <summary>
    ''' Button73 drives TreeView35 as the dropdown for ComboBox33.
    ''' </summary>
    Private Sub Button73_Click(sender As Object, e As EventArgs) Handles Button73.Click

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

    ''' <summary>
    ''' Closes TreeView35 on focus loss unless the focus went to Button73.
    ''' </summary>
    Private Sub TreeView35_LostFocus(sender As Object, e As EventArgs) Handles TreeView35.LostFocus

        If Button73.Focused = False Then
            TreeView35.CollapseAll()
            TreeView35.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Copies the picked node text into ComboBox33.
    ''' </summary>
    Private Sub TreeView35_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView35.NodeMouseDoubleClick

        ComboBox33.Text = TreeView35.SelectedNode.Text
        TreeView35.CollapseAll()
        TreeView35.Visible = False

    End Sub

    ''' <summary>
    ''' Button74 drives TreeView36 as the dropdown for ComboBox34.
    ''' </summary>
    Private Sub Button74_Click(sender As Object, e As EventArgs) Handles Button74.Click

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

    ''' <summary>
    ''' Closes TreeView36 on focus loss unless the focus went to Button74.
    ''' </summary>
    Private Sub TreeView36_LostFocus(sender As Object, e As EventArgs) Handles TreeView36.LostFocus

        If Button74.Focused = False Then
            TreeView36.CollapseAll()
            TreeView36.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Copies the picked node text into ComboBox34.
    ''' </summary>
    Private Sub TreeView36_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView36.NodeMouseDoubleClick

        ComboBox34.Text = TreeView36.SelectedNode.Text
        TreeView36.CollapseAll()
        TreeView36.Visible = False

    End Sub

    ''' <summary>
    ''' Button75 drives TreeView37 as the dropdown for ComboBox35, the last of the five picker
    ''' pairs.
    ''' </summary>
    Private Sub Button75_Click(sender As Object, e As EventArgs) Handles Button75.Click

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

    ''' <summary>
    ''' Closes TreeView37 on focus loss unless the focus went to Button75.
    ''' </summary>
    Private Sub TreeView37_LostFocus(sender As Object, e As EventArgs) Handles TreeView37.LostFocus

        If Button75.Focused = False Then
            TreeView37.CollapseAll()
            TreeView37.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Copies the picked node text into ComboBox35 and closes the tree, like the other four
    ''' pickers.
    ''' </summary>
    Private Sub TreeView37_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView37.NodeMouseDoubleClick

        ComboBox35.Text = TreeView37.SelectedNode.Text
        TreeView37.CollapseAll()
        TreeView37.Visible = False

    End Sub
#End Region
End Class
