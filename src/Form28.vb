''' <summary>
''' Packaging items under their PkgBunrui category, as Form11 shows the raw materials; a
''' double-click selects the item in Form1's packaging list, which shows its page.
''' </summary>
Public Class Form28
    Private Sub Form28_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Activate()
        ListBox3.Items.Clear()
        ListBox5.Items.Clear()
        If My.Computer.FileSystem.FileExists(File12) Then
            Try
                FileOpen(1, File12, OpenMode.Input)
                Do Until EOF(1)
                    Dim BUF As String = LineInput(1)
                    Dim BUFARRAY() As String = Split(BUF, ",")
                    ' Rows with a reading (field 2) go to the sorted ListBox3 and come first; the
                    ' category is field 7.
                    If BUFARRAY(2) <> "" Then
                        ListBox3.Items.Add(BUFARRAY(2) & "," & BUFARRAY(0) & "," & BUFARRAY(1) & "," & BUFARRAY(7))
                    Else
                        ListBox5.Items.Add(BUFARRAY(2) & "," & BUFARRAY(0) & "," & BUFARRAY(1) & "," & BUFARRAY(7))
                    End If
                Loop
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            Finally
                FileClose(1)
            End Try
        End If

        ListBox1.Items.Clear()
        Dim BUF3Array() As String
        For Each buf3 In ListBox3.Items
            BUF3Array = Split(buf3, ",")
            ListBox1.Items.Add(BUF3Array(1) & "," & BUF3Array(2) & "," & BUF3Array(3))
        Next
        Dim BUF5ARRAY() As String
        For Each buf5 In ListBox5.Items
            BUF5ARRAY = Split(buf5, ",")
            ListBox1.Items.Add(BUF5ARRAY(1) & "," & BUF5ARRAY(2) & "," & BUF5ARRAY(3))
        Next
        Dim bunrui As String = ""
        For Each bunrui In PkgBunrui
            TreeView1.Nodes.Add(bunrui)
        Next
        For Each buf In ListBox1.Items
            Dim bufarray() As String = Split(buf, ",")
            Dim counter As Integer = 0
            For Each bun In PkgBunrui
                If bufarray(2) = bun Then
                    ' The node text is the text of the item in Form1.ListBox15.
                    TreeView1.Nodes(counter).Nodes.Add(bufarray(0) & "," & bufarray(1) & HouAddWord)
                End If
                counter += 1
            Next
        Next
        TreeView1.SelectedNode = TreeView1.Nodes(0)
    End Sub
    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        ' Cleared first so a category node leaves nothing selected.
        Form1.ListBox15.SelectedItem = Nothing
        Form1.ListBox15.SelectedItem = TreeView1.SelectedNode.Text
    End Sub

    Private Sub Form28_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Dim width As Integer = SystemInformation.WorkingArea.Width
        Dim height As Integer = SystemInformation.WorkingArea.Height
        Dim MyWidth As Integer = Me.Width
        Dim MyHeight As Integer = Me.Height

        'ウィンドウが作業領域より大きい場合
        If width < MyWidth Or height < MyHeight Then
            'ウィンドウを最大にする
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub
End Class
