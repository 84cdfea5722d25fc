Option Explicit On

''' <summary>
''' Search dialog over Form7's ingredient lists, as Form9 is for Form3. Button1 steps through matches
''' one confirmation at a time, and Button2 lists all matches in TreeView1 for picking. The hidden
''' TextBox2 holds the row number Form7's S button wrote (Button39 to Button70).
''' </summary>
Public Class Form10

    ''' <summary>
    ''' The Form7 row for the number in TextBox2: 39 to 53 are ComboBox1 to ComboBox15, 54 to 58
    ''' ComboBox15_1 to ComboBox15_5, and 59 to 70 ComboBox16 to ComboBox27 (Form7's Button38 is
    ''' 新たに登録, so its S buttons are one number higher than Form3's). Any other value is no row.
    ''' </summary>
    Private Function Gyou() As ComboBox
        Select Case TextBox2.Text
            Case "39" : Return Form7.ComboBox1
            Case "40" : Return Form7.ComboBox2
            Case "41" : Return Form7.ComboBox3
            Case "42" : Return Form7.ComboBox4
            Case "43" : Return Form7.ComboBox5
            Case "44" : Return Form7.ComboBox6
            Case "45" : Return Form7.ComboBox7
            Case "46" : Return Form7.ComboBox8
            Case "47" : Return Form7.ComboBox9
            Case "48" : Return Form7.ComboBox10
            Case "49" : Return Form7.ComboBox11
            Case "50" : Return Form7.ComboBox12
            Case "51" : Return Form7.ComboBox13
            Case "52" : Return Form7.ComboBox14
            Case "53" : Return Form7.ComboBox15
            Case "54" : Return Form7.ComboBox15_1
            Case "55" : Return Form7.ComboBox15_2
            Case "56" : Return Form7.ComboBox15_3
            Case "57" : Return Form7.ComboBox15_4
            Case "58" : Return Form7.ComboBox15_5
            Case "59" : Return Form7.ComboBox16
            Case "60" : Return Form7.ComboBox17
            Case "61" : Return Form7.ComboBox18
            Case "62" : Return Form7.ComboBox19
            Case "63" : Return Form7.ComboBox20
            Case "64" : Return Form7.ComboBox21
            Case "65" : Return Form7.ComboBox22
            Case "66" : Return Form7.ComboBox23
            Case "67" : Return Form7.ComboBox24
            Case "68" : Return Form7.ComboBox25
            Case "69" : Return Form7.ComboBox26
            Case "70" : Return Form7.ComboBox27
            Case Else : Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Steps through Form7.ComboBox1's items and asks about each match in turn. Yes fills the row
    ''' named by TextBox2, No moves on, and Cancel stops.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Kensaku As String = ""
        Dim KariryoName As String = ""

        If TextBox1.Text = "" Then
            MsgBox("検索用の文字列を入力して下さい。", MsgBoxStyle.Information, "お知らせ")
            Exit Sub
        End If

        Dim ItemCount As Integer = Form7.ComboBox1.Items.Count
        Dim ItemPosition As Integer = 0
        ' アイテムをすべて調べる
        For Each KariryoName In Form7.ComboBox1.Items
            ItemPosition = ItemPosition + 1
            Kensaku = ""
            If KensakuAtari(KariryoName, TextBox1.Text) Then
                Kensaku = "yes"
                Dim msgret As MsgBoxResult
                msgret = MsgBox("[" & KariryoName & "]が見つかりました。この原材料を入力しますか？" & vbCrLf & vbCrLf &
                      "[" & KariryoName & "]を入力する場合は[はい]をクリックしてください。" & vbCrLf &
                      "次の原材料を検索する場合は[いいえ]をクリックしてください。" & vbCrLf &
                      "検索を中止する場合は[キャンセルをクリックしてください。", MsgBoxStyle.YesNoCancel, "検索結果")
                If msgret = MsgBoxResult.Yes Then
                    Exit For
                ElseIf msgret = MsgBoxResult.No Then
                    If ItemCount <> ItemPosition Then
                        Continue For
                    End If
                    MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                    Exit Sub
                End If
                Exit Sub
            End If
        Next

        Dim Row As ComboBox = Gyou()
        If Row Is Nothing Then Exit Sub
        If Kensaku = "yes" Then
            Row.SelectedItem = KariryoName
        Else
            MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
        End If
    End Sub

    ''' <summary>
    ''' Lists every matching item of Form7.ComboBox3 in TreeView1; picking is done by double-click.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' ComboBox の全アイテムを検索
        KensakuIchiran(TreeView1, Form7.ComboBox3.Items, TextBox3.Text)
    End Sub

    ''' <summary>
    ''' Double-click puts the selected node's text into the Form7 row for the number in TextBox2.
    ''' Errors are shown in a message box instead of propagating.
    ''' </summary>
    Private Sub TreeView1_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        Try
            Dim Row As ComboBox = Gyou()
            If Row IsNot Nothing Then
                Row.SelectedItem = TreeView1.SelectedNode.Text
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        'Form1の品名のリストボックス
        KensakuSentaku(Form1.ListBox2, TreeView1)
    End Sub

    Private Sub Form10_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        'デスクトップのサイズの方が小さい場合
        If SystemInformation.WorkingArea.Width < Me.Width Or SystemInformation.WorkingArea.Height < Me.Height Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub
End Class
