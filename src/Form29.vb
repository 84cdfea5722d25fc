Option Explicit On

''' <summary>
''' Search over Form1's packaging list (ListBox15): every item that holds the keyword is listed in
''' TreeView1, and picking one selects it in Form1, which shows its page. Hiragana and katakana,
''' half and full width are matched alike, as Form9 searches.
''' </summary>
Public Class Form29

    Private Function fKanaHan2Zen(ByVal myString As String) As String
        '--------------------------------------
        ' 半角カナのみ、全角カナに変換する。
        '--------------------------------------
        Dim Li As Integer
        Dim w_Ret As String = ""
        Dim w_1Char As String = ""
        Dim w_KanaHan As String = ""

        If myString Like "*[｡-ﾟ]*" Then
        Else
            ' 半角カナを含んでいない場合は、そのまま戻して終了します。
            fKanaHan2Zen = myString
            Return fKanaHan2Zen
        End If

        For Li = 0 To myString.Length - 1
            w_1Char = myString.Chars(Li)

            Select Case Asc(w_1Char)
                Case 161 To 223
                    '【半角カナと判断】ワークに貯めていく
                    w_KanaHan = w_KanaHan & w_1Char

                Case Else
                    ' ワークに半角カナが貯まっていたら全角にしたものを最初に連結します。
                    If w_KanaHan.Length > 0 Then
                        w_Ret = w_Ret & StrConv(w_KanaHan, vbWide)
                        w_KanaHan = ""
                    End If

                    w_Ret = w_Ret & w_1Char
            End Select
        Next Li

        ' 最後に、ワークに半角カナが貯まっていたら、全角にしたものを最後に連結します。
        If w_KanaHan.Length > 0 Then
            w_Ret = w_Ret & StrConv(w_KanaHan, vbWide)
        End If
        fKanaHan2Zen = w_Ret
    End Function

    '旧字体を新字体に統一する
    Private Function fShinjitai(ByVal myString As String) As String
        myString = myString.Replace("斎", "斉")
        myString = myString.Replace("齋", "斉")
        myString = myString.Replace("齊", "斉")
        myString = myString.Replace("樂", "楽")
        myString = myString.Replace("邊", "辺")
        myString = myString.Replace("邉", "辺")
        Return myString
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ci As System.Globalization.CompareInfo =
            System.Globalization.CultureInfo.CurrentCulture.CompareInfo
        Dim Zenkaku1 As String = ""
        Dim Keyword As String

        TreeView1.Nodes.Clear()

        If TextBox1.Text = "" Then
            MsgBox("検索用の文字列を入力して下さい。", MsgBoxStyle.Information, "お知らせ")
            Exit Sub
        End If

        'ひらがな、カタカナ、半角全角の違いは吸収して検索する。
        Keyword = fShinjitai(fKanaHan2Zen(TextBox1.Text))

        Dim search_result As String = ""
        Dim Houzai As String = ""
        For Each Houzai In Form1.ListBox15.Items
            Zenkaku1 = fShinjitai(fKanaHan2Zen(Houzai))

            If ci.IndexOf(Zenkaku1, Keyword, Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreNonSpace Or Globalization.CompareOptions.IgnoreSymbols Or Globalization.CompareOptions.IgnoreKanaType Or Globalization.CompareOptions.IgnoreWidth) <> -1 Then
                ' The node keeps the list item's text, so it selects that item in Form1.
                TreeView1.Nodes.Add(Houzai)
                search_result = "yes"
            End If
        Next

        If search_result = "" Then
            TreeView1.Nodes.Add("該当するデータがありません。")
        End If
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            ' Clearing first means a text that ListBox15 does not contain leaves no row selected.
            Form1.ListBox15.SelectedIndex = -1
            Form1.ListBox15.SelectedItem = TreeView1.SelectedNode.Text
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Form29_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Dim Framewidth As Integer = System.Windows.Forms.SystemInformation.WorkingArea.Width
        Dim Frameheight As Integer = System.Windows.Forms.SystemInformation.WorkingArea.Height

        'デスクトップのサイズの方が小さい場合
        If Framewidth < Me.Width Or Frameheight < Me.Height Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub
End Class
