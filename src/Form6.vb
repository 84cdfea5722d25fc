Option Explicit On

''' <summary>
''' 製品の検索: lists the products of Form1's product list whose text holds the keyword, with
''' hiragana/katakana, case and width differences ignored as Form9 searches. Selecting a hit selects
''' that product in Form1, which shows its page.
''' </summary>
Public Class Form6

    ''' <summary>半角カナのみ、全角カナに変換する (as Form9's fKanaHan2Zen).</summary>
    Private Function fKanaHan2Zen(ByVal myString As String) As String
        Dim w_Ret As String = ""
        Dim w_KanaHan As String = ""

        If Not myString Like "*[｡-ﾟ]*" Then
            Return myString
        End If

        For Each w_1Char As Char In myString
            Select Case Asc(w_1Char)
                Case 161 To 223
                    w_KanaHan = w_KanaHan & w_1Char
                Case Else
                    If w_KanaHan.Length > 0 Then
                        w_Ret = w_Ret & StrConv(w_KanaHan, vbWide)
                        w_KanaHan = ""
                    End If
                    w_Ret = w_Ret & w_1Char
            End Select
        Next

        If w_KanaHan.Length > 0 Then
            w_Ret = w_Ret & StrConv(w_KanaHan, vbWide)
        End If
        Return w_Ret
    End Function

    ''' <summary>旧字体を新字体に統一する (the same replacements as Form9).</summary>
    Private Function Seiki(ByVal myString As String) As String
        Seiki = fKanaHan2Zen(myString)
        Seiki = Seiki.Replace("斎", "斉")
        Seiki = Seiki.Replace("齋", "斉")
        Seiki = Seiki.Replace("齊", "斉")
        Seiki = Seiki.Replace("樂", "楽")
        Seiki = Seiki.Replace("邊", "辺")
        Seiki = Seiki.Replace("邉", "辺")
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ci As System.Globalization.CompareInfo =
            System.Globalization.CultureInfo.CurrentCulture.CompareInfo

        TreeView1.Nodes.Clear()

        If TextBox1.Text = "" Then
            MsgBox("検索用の文字列を入力して下さい。", MsgBoxStyle.Information, "お知らせ")
            Exit Sub
        End If

        Dim Keyword As String = Seiki(TextBox1.Text)

        ' Form1の製品のリストボックスの全アイテムをループで検索
        Dim search_result As String = ""
        For Each Seihin As String In Form1.ListBox1.Items
            If ci.IndexOf(Seiki(Seihin), Keyword, Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreNonSpace Or Globalization.CompareOptions.IgnoreSymbols Or Globalization.CompareOptions.IgnoreKanaType Or Globalization.CompareOptions.IgnoreWidth) <> -1 Then
                ' The node keeps the list text as it is, so selecting it finds the same entry.
                TreeView1.Nodes.Add(Seihin)
                search_result = "yes"
            End If
        Next

        If search_result = "" Then
            TreeView1.Nodes.Add("該当するデータがありません。")
        End If
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            'Form1の製品のリストボックス
            Form1.ListBox1.SelectedIndex = -1
            Form1.ListBox1.SelectedItem = TreeView1.SelectedNode.Text
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Form6_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        'デスクトップのサイズの方が小さい場合
        If SystemInformation.WorkingArea.Width < Me.Width Or SystemInformation.WorkingArea.Height < Me.Height Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub
End Class
