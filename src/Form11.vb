''' <summary>
''' Builds a category tree from items read from two comma-separated files, and a double-click
''' selects the matching entry in Form1's ListBox2. Load first sorts each file's lines into ListBox3
''' or ListBox5 depending on whether a leading field is empty. It then copies both lists into
''' ListBox1 as code, name and category. Finally it files each ListBox1 entry under the GenBunrui
''' root node whose text equals its category, and items already marked with "▼" in Form1.ListBox2
''' get the same mark in the tree.
''' </summary>
Public Class Form11
    Private Sub Form11_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Activate()
        ListBox3.Items.Clear()
        ListBox5.Items.Clear()
        If My.Computer.FileSystem.FileExists(File) Then
            Try
                FileOpen(1, File, OpenMode.Input)
                Do Until EOF(1)
                    Dim BUF As String = LineInput(1)
                    Dim BUFARRAY() As String = Split(BUF, ",")
                    ' A line with fewer than 18 fields throws here; the Catch shows the message
                    ' and leaves the sub, so the later steps, including tree building, do not run
                    ' and the lists stay partly filled.
                    If BUFARRAY(6) <> "" Then
                        ListBox3.Items.Add(BUFARRAY(6) & "," & BUFARRAY(0) & "," & BUFARRAY(1) & "," & BUFARRAY(17))
                    Else
                        ListBox5.Items.Add(BUFARRAY(6) & "," & BUFARRAY(0) & "," & BUFARRAY(1) & "," & BUFARRAY(17))
                    End If

                Loop
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            Finally
                FileClose(1)

            End Try
        End If
        If My.Computer.FileSystem.FileExists(File6) Then
            Try
                FileOpen(12, File6, OpenMode.Input)
                Do Until EOF(12)
                    Dim BUF As String = LineInput(12)
                    Dim BUFARRAY() As String = Split(BUF, ",")
                    ' File6 lines need at least 14 fields; the field at index 13 takes the place
                    ' that index 17 has for File, so both end up as the category.
                    If BUFARRAY(2) <> "" Then
                        ListBox3.Items.Add(BUFARRAY(2) & "," & BUFARRAY(0) & "," & BUFARRAY(1) & "," & BUFARRAY(13))
                    Else
                        ListBox5.Items.Add(BUFARRAY(2) & "," & BUFARRAY(0) & "," & BUFARRAY(1) & "," & BUFARRAY(13))
                    End If

                Loop
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            Finally
                FileClose(12)

            End Try
        End If

        '自家製原料のリストとリスト元品から自家製品で分野が同じものを抽出する
        ListBox1.Items.Clear()

        Dim BUF3Array() As String
        For Each buf3 In ListBox3.Items
            BUF3Array = Split(buf3, ",")
            ' The leading field that chose between ListBox3 and ListBox5 is dropped, leaving code,
            ' name and category, with ListBox3 entries first.
            ListBox1.Items.Add(BUF3Array(1) & "," & BUF3Array(2) & "," & BUF3Array(3))
        Next
        Dim BUF5ARRAY() As String
        For Each buf5 In ListBox5.Items
            BUF5ARRAY = Split(buf5, ",")
            ListBox1.Items.Add(BUF5ARRAY(1) & "," & BUF5ARRAY(2) & "," & BUF5ARRAY(3))
        Next
        Dim bunrui As String = ""
        For Each bunrui In GenBunrui
            TreeView1.Nodes.Add(bunrui)
        Next
        For Each buf In ListBox1.Items
            Dim bufarray() As String = Split(buf, ",")
            ' counter is the position of bun in GenBunrui, which equals the root node index
            ' because the roots were added in the same order; a category listed twice in GenBunrui
            ' puts the entry under both roots.
            Dim counter As Integer = 0
            For Each bun In GenBunrui
                If bufarray(2) = bun Then
                    Dim Marked As String = 0
                    For Each ListEntry As String In Form1.ListBox2.Items
                        Dim ListEntryParts() As String = Split(ListEntry, ",")
                        ' Marked only when a ListBox2 entry contains "▼" anywhere and its first
                        ' field equals this code.
                        If ListEntry.Contains("▼") And ListEntryParts(0) = bufarray(0) Then
                            Marked = 1
                        End If
                    Next
                    ' Codes containing "J" get JikaAddWord appended after the name.
                    If bufarray(0).Contains("J") Then
                        If Marked <> 0 Then
                            TreeView1.Nodes(counter).Nodes.Add(bufarray(0) & "," & bufarray(1) & JikaAddWord & "▼")
                        Else
                            TreeView1.Nodes(counter).Nodes.Add(bufarray(0) & "," & bufarray(1) & JikaAddWord)
                        End If
                    Else
                        If Marked <> 0 Then
                            TreeView1.Nodes(counter).Nodes.Add(bufarray(0) & "," & bufarray(1) & "▼")
                        Else
                            TreeView1.Nodes(counter).Nodes.Add(bufarray(0) & "," & bufarray(1))
                        End If
                    End If
                End If
                counter += 1
            Next
        Next
        ' Needs at least one GenBunrui entry, otherwise Nodes(0) throws.
        TreeView1.SelectedNode = TreeView1.Nodes(0)
    End Sub
    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        Form1.ListBox2.SelectedItem = Nothing
        ' Selection only happens when the node text, including any JikaAddWord and "▼", matches a
        ' ListBox2 item exactly; clearing first drops the earlier selection.
        Form1.ListBox2.SelectedItem = TreeView1.SelectedNode.Text
    End Sub

    Private Sub Form11_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Runs once when first shown; if either dimension exceeds the working area, the window is
        ' maximized.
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
