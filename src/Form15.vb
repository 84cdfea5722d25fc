''' <summary>
''' 入力原材料・自家製原材料の検索 for Form12 (自家製原材料の登録): finds an ingredient among the items of
''' Form12's recipe rows and puts it into the row that TextBox2 names, set by Form12's S buttons
''' (38 → ComboBox1 … 52 → ComboBox15). Button1 steps through the matches one question at a time;
''' Button2 lists them all in TreeView1, where a double-click picks one. The window stays open.
''' </summary>
Public Class Form15

    ''' <summary>The row of Form12 that TextBox2 names; Nothing for any other code.</summary>
    Private Function Row() As ComboBox
        Dim rows() As ComboBox = {Form12.ComboBox1, Form12.ComboBox2, Form12.ComboBox3, Form12.ComboBox4, Form12.ComboBox5,
                                  Form12.ComboBox6, Form12.ComboBox7, Form12.ComboBox8, Form12.ComboBox9, Form12.ComboBox10,
                                  Form12.ComboBox11, Form12.ComboBox12, Form12.ComboBox13, Form12.ComboBox14, Form12.ComboBox15}
        Dim code As Integer
        If Integer.TryParse(TextBox2.Text, code) AndAlso code >= 38 AndAlso code <= 52 Then
            Return rows(code - 38)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Whether an item holds the keyword, regardless of hiragana/katakana, half/full width, case and
    ''' symbols; half-width katakana are made full-width and old kanji forms new on both sides.
    ''' </summary>
    Private Function Atari(ByVal item As String, ByVal keyword As String) As Boolean
        Dim opt As Globalization.CompareOptions = Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreNonSpace Or Globalization.CompareOptions.IgnoreSymbols Or Globalization.CompareOptions.IgnoreKanaType Or Globalization.CompareOptions.IgnoreWidth
        Return Globalization.CultureInfo.CurrentCulture.CompareInfo.IndexOf(Shinjitai(item), Shinjitai(keyword), opt) <> -1
    End Function

    Private Function Shinjitai(ByVal s As String) As String
        s = System.Text.RegularExpressions.Regex.Replace(s, "[｡-ﾟ]+", Function(m) StrConv(m.Value, VbStrConv.Wide))
        Return s.Replace("斎", "斉").Replace("齋", "斉").Replace("齊", "斉").Replace("樂", "楽").Replace("邊", "辺").Replace("邉", "辺")
    End Function

    ''' <summary>Asks about each match in turn: Yes puts it into the row, No goes on, Cancel stops.</summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If TextBox1.Text = "" Then
            MsgBox("検索用の文字列を入力して下さい。", MsgBoxStyle.Information, "お知らせ")
            Exit Sub
        End If

        For Each item As String In Form12.ComboBox1.Items
            If Atari(item, TextBox1.Text) Then
                Dim msgret As MsgBoxResult = MsgBox("[" & item & "]が見つかりました。この原材料を入力しますか？" & vbCrLf & vbCrLf &
                      "[" & item & "]を入力する場合は[はい]をクリックしてください。" & vbCrLf &
                      "次の原材料を検索する場合は[いいえ]をクリックしてください。" & vbCrLf &
                      "検索を中止する場合は[キャンセルをクリックしてください。", MsgBoxStyle.YesNoCancel, "検索結果")
                If msgret = MsgBoxResult.Yes Then
                    If Row() IsNot Nothing Then
                        Row().SelectedItem = item
                    End If
                    Exit Sub
                ElseIf msgret <> MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        Next
        MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
    End Sub

    ''' <summary>Lists every match in TreeView1.</summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        TreeView1.Nodes.Clear()
        If TextBox3.Text = "" Then
            MsgBox("検索用の文字列を入力して下さい。", MsgBoxStyle.Information, "お知らせ")
            Exit Sub
        End If

        For Each item As String In Form12.ComboBox1.Items
            If Atari(item, TextBox3.Text) Then
                TreeView1.Nodes.Add(item)
            End If
        Next
        If TreeView1.Nodes.Count = 0 Then
            TreeView1.Nodes.Add("該当するデータがありません。")
        End If
    End Sub

    ''' <summary>Puts the double-clicked item into the row.</summary>
    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        Try
            If Row() IsNot Nothing Then
                Row().SelectedItem = e.Node.Text
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Form15_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' デスクトップのサイズの方が小さい場合
        If SystemInformation.WorkingArea.Width < Me.Width Or SystemInformation.WorkingArea.Height < Me.Height Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

End Class
