' Clicking the form's own surface resets its thirty-seven tree views, TreeView1 through
' TreeView37, by collapsing each one and then hiding it, one pair of calls per tree in numeric
' order.
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles Me.Click, so this runs only when the click lands on the form's client area; a click
    ''' on a child control raises that control's Click instead and leaves the trees as they are.
    ''' </summary>
    Private Sub Form3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

        ' Collapsing as well as hiding means that whatever sets Visible back to True later shows
        ' the tree with every node folded, rather than with the expansion left from its last use.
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
        TreeView33.CollapseAll()
        TreeView33.Visible = False
        TreeView34.CollapseAll()
        TreeView34.Visible = False
        TreeView35.CollapseAll()
        TreeView35.Visible = False
        TreeView36.CollapseAll()
        TreeView36.Visible = False
        ' The list is written out by hand, so a tree view added to the form stays open and visible
        ' on a form click until a matching pair of lines is added here.
        TreeView37.CollapseAll()
        TreeView37.Visible = False
    End Sub

End Class
