''' <summary>
''' Search over Form1's raw-material and home-made list (ListBox2): every item holding the keyword is
''' listed in TreeView1, as Form9 lists, and picking one selects it in Form1, which shows its page.
''' Hiragana and katakana, half and full width, case and old kanji forms do not matter.
''' </summary>
Public Class Form8

    ''' <summary>Widens half-width katakana (and only those), so the keyword and the names compare alike.</summary>
    Private Function fKanaHan2Zen(ByVal myString As String) As String
        If Not myString Like "*[｡-ﾟ]*" Then Return myString
        Dim w_Ret As String = ""
        Dim w_KanaHan As String = ""
        For Each w_1Char As Char In myString
            If w_1Char Like "[｡-ﾟ]" Then
                w_KanaHan &= w_1Char
            Else
                If w_KanaHan.Length > 0 Then
                    w_Ret &= StrConv(w_KanaHan, vbWide)
                    w_KanaHan = ""
                End If
                w_Ret &= w_1Char
            End If
        Next
        If w_KanaHan.Length > 0 Then w_Ret &= StrConv(w_KanaHan, vbWide)
        Return w_Ret
    End Function

    '旧字体を新字体に統一する
    Private Function Shinjitai(ByVal s As String) As String
        Return s.Replace("斎", "斉").Replace("齋", "斉").Replace("齊", "斉").Replace("樂", "楽").Replace("邊", "辺").Replace("邉", "辺")
    End Function

    '検索開始ボタン
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim ci As System.Globalization.CompareInfo = System.Globalization.CultureInfo.CurrentCulture.CompareInfo
        TreeView1.Nodes.Clear()
        If TextBox1.Text = "" Then
            MsgBox("検索用の文字列を入力して下さい。", MsgBoxStyle.Information, "お知らせ")
            Exit Sub
        End If

        'ひらがな、カタカナ、半角全角の違いは吸収して検索する。
        Dim Keyword As String = Shinjitai(fKanaHan2Zen(TextBox1.Text))
        Dim search_result As String = ""
        For Each Kariryo As String In Form1.ListBox2.Items
            Dim Zenkaku1 As String = Shinjitai(fKanaHan2Zen(Kariryo))
            If ci.IndexOf(Zenkaku1, Keyword, Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreNonSpace Or Globalization.CompareOptions.IgnoreSymbols Or Globalization.CompareOptions.IgnoreKanaType Or Globalization.CompareOptions.IgnoreWidth) <> -1 Then
                ' The node keeps the list text as it is, so it selects the same item in Form1.
                TreeView1.Nodes.Add(Kariryo)
                search_result = "yes"
            End If
        Next
        If search_result = "" Then
            TreeView1.Nodes.Add("該当するデータがありません。")
        End If
    End Sub

    ''' <summary>Selects the picked item in Form1's list; a text not in it leaves nothing selected.</summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            Form1.ListBox2.SelectedIndex = -1
            Form1.ListBox2.SelectedItem = TreeView1.SelectedNode.Text
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Form8_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If SystemInformation.WorkingArea.Width < Me.Width Or SystemInformation.WorkingArea.Height < Me.Height Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

End Class
