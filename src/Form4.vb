Public Class Form4
    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The load handler splits a CSV file into two lists, merges them into ListBox1 and builds
        ' a category tree from ListBox1; any failure is shown in a message box.
        Try
            ' 登録画面が前面に表示されます。
            Activate()

            ' 要素数が0
            ListBox3.Items.Clear()
            ListBox5.Items.Clear()

            If My.Computer.FileSystem.FileExists(File2) Then
                Dim 内容文字 As String
                Dim 内容文字配列() As String

                Try
                    ' File number 1 is closed in Finally, including after the Return in Catch, so
                    ' a read error cannot leave the handle open.
                    FileOpen(1, File2, OpenMode.Input)
                    Do Until EOF(1) = True
                        ' 1行読み込み
                        内容文字 = LineInput(1)
                        内容文字配列 = Split(内容文字, ",")
                        ' Rows with a non-empty third column go to ListBox3 and the others to
                        ' ListBox5. Each item is stored as columns 2, 0, 1 and 13, so a row
                        ' "a,b,c,…,n" becomes "c,a,b,n". A row with fewer than 14 columns raises
                        ' an error here.
                        If 内容文字配列(2) <> "" Then
                            ListBox3.Items.Add(内容文字配列(2) & "," & 内容文字配列(0) & "," & 内容文字配列(1) & "," & 内容文字配列(13))
                        Else
                            ListBox5.Items.Add(内容文字配列(2) & "," & 内容文字配列(0) & "," & 内容文字配列(1) & "," & 内容文字配列(13))
                        End If
                    Loop
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Return
                Finally
                    FileClose(1)
                End Try
            End If

            ' 要素数が0
            ListBox1.Items.Clear()
            ' ListBox1 takes the last three parts of each item, which are original columns 0, 1
            ' and 13, with ListBox3 rows listed before ListBox5 rows.
            For Each 内容 As String In ListBox3.Items
                Dim 内容配列() As String
                内容配列 = Split(内容, ",")
                ListBox1.Items.Add(内容配列(1) & "," & 内容配列(2) & "," & 内容配列(3))
            Next
            For Each 内容 As String In ListBox5.Items
                Dim 内容配列() As String
                内容配列 = Split(内容, ",")
                ListBox1.Items.Add(内容配列(1) & "," & 内容配列(2) & "," & 内容配列(3))
            Next

            Dim i As Integer

            Dim 分類名 As String = "", 押済 As String
            ' Root nodes are added in ItemBunrui order, so root index i matches the counter used
            ' below.
            For Each 分類名 In ItemBunrui
                TreeView1.Nodes.Add(分類名)
            Next

            For Each 内容 As String In ListBox1.Items
                Dim 内容配列() As String
                内容配列 = Split(内容, ",")
                i = 0
                For Each 分類 As String In ItemBunrui
                    If 内容配列(2) = 分類 Then
                        押済 = 0
                        For Each 内容1 As String In Form1.ListBox1.Items
                            Dim 内容配列1() As String
                            内容配列1 = Split(内容1, ",")
                            ' A row is marked if any Form1.ListBox1 item contains "▼" and has the
                            ' same first field. Its child node then gets "▼" appended.
                            If 内容1.Contains("▼") And 内容配列1(0) = 内容配列(0) Then
                                押済 = 1
                            End If
                        Next
                        If 押済 <> 0 Then
                            TreeView1.Nodes(i).Nodes.Add(内容配列(0) & "," & 内容配列(1) & "▼")
                        Else
                            TreeView1.Nodes(i).Nodes.Add(内容配列(0) & "," & 内容配列(1))
                        End If
                    End If
                    ' i is incremented for every category, matched or not, so it stays aligned
                    ' with the root node index.
                    i = i + 1
                Next
            Next

            ' 最初を選択
            TreeView1.SelectedNode = TreeView1.Nodes(0)
        Catch ex As Exception
            ' エラーメッセージ表示
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        Form1.ListBox1.SelectedItem = Nothing
        ' The text of the tree's selected node, including any "▼", is used as the item to select
        ' in Form1.ListBox1.
        Form1.ListBox1.SelectedItem = TreeView1.SelectedNode.Text
    End Sub
    Private Sub Form4_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim 幅 = SystemInformation.WorkingArea.Width
        Dim 高さ = SystemInformation.WorkingArea.Height()
        ' The window is maximized when its width or its height is larger than the screen's working
        ' area.
        If 幅 < Me.Width Or 高さ < Me.Height Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub
End Class
