''' <summary>
''' What the search windows and the deletions share: the keyword match, the list search, the
''' step-through search, the selection of a hit in Form1's list, and the steps of removing a record
''' from a data file with its image.
''' </summary>
Partial Module Module1

    '--- Search --------------------------------------------------------------------------------

    ''' <summary>
    ''' Whether item holds keyword, as Form9 searches: on both sides half-width katakana are made
    ''' full-width and the old kanji forms 斎 齋 齊 樂 邊 邉 made 斉 楽 辺; then case, diacritics, symbols,
    ''' hiragana/katakana and width do not matter.
    ''' </summary>
    Public Function KensakuAtari(ByVal item As String, ByVal keyword As String) As Boolean
        Dim opt As Globalization.CompareOptions = Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreNonSpace Or Globalization.CompareOptions.IgnoreSymbols Or Globalization.CompareOptions.IgnoreKanaType Or Globalization.CompareOptions.IgnoreWidth
        Return Globalization.CultureInfo.CurrentCulture.CompareInfo.IndexOf(Shinjitai(item), Shinjitai(keyword), opt) <> -1
    End Function

    Private Function Shinjitai(ByVal s As String) As String
        ' 半角カナ (U+FF61 to U+FF9F, the single bytes 161 to 223 of Shift_JIS) only, a run at a time.
        s = System.Text.RegularExpressions.Regex.Replace(s, "[｡-ﾟ]+", Function(m) StrConv(m.Value, VbStrConv.Wide))
        Return s.Replace("斎", "斉").Replace("齋", "斉").Replace("齊", "斉").Replace("樂", "楽").Replace("邊", "辺").Replace("邉", "辺")
    End Function

    ''' <summary>
    ''' The list search of the search windows: clears tree, asks for a keyword when there is none, and
    ''' otherwise lists every item that holds it, as its text (so it finds the same entry again), or
    ''' "該当するデータがありません。" when none does.
    ''' </summary>
    Public Sub KensakuIchiran(ByVal tree As TreeView, ByVal items As IEnumerable, ByVal keyword As String)
        tree.Nodes.Clear()
        If keyword = "" Then
            MsgBox("検索用の文字列を入力して下さい。", MsgBoxStyle.Information, "お知らせ")
            Exit Sub
        End If

        For Each item As String In items
            If KensakuAtari(item, keyword) Then
                tree.Nodes.Add(item)
            End If
        Next
        If tree.Nodes.Count = 0 Then
            tree.Nodes.Add("該当するデータがありません。")
        End If
    End Sub

    ''' <summary>
    ''' The step-through search of the row pickers (Form14, Form15): asks about each match in turn;
    ''' Yes puts it into the row that row() gives (if any), No goes on, Cancel stops.
    ''' </summary>
    Public Sub KensakuTsugi(ByVal items As IEnumerable, ByVal keyword As String, ByVal row As Func(Of ComboBox))
        If keyword = "" Then
            MsgBox("検索用の文字列を入力して下さい。", MsgBoxStyle.Information, "お知らせ")
            Exit Sub
        End If

        For Each item As String In items
            If KensakuAtari(item, keyword) Then
                Dim msgret As MsgBoxResult = MsgBox("[" & item & "]が見つかりました。この原材料を入力しますか？" & vbCrLf & vbCrLf &
                      "[" & item & "]を入力する場合は[はい]をクリックしてください。" & vbCrLf &
                      "次の原材料を検索する場合は[いいえ]をクリックしてください。" & vbCrLf &
                      "検索を中止する場合は[キャンセルをクリックしてください。", MsgBoxStyle.YesNoCancel, "検索結果")
                If msgret = MsgBoxResult.Yes Then
                    If row.Invoke() IsNot Nothing Then
                        row.Invoke().SelectedItem = item
                    End If
                    Exit Sub
                ElseIf msgret <> MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        Next
        MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
    End Sub

    ''' <summary>
    ''' Selects the hit picked in tree in Form1's list lb, which shows its page; a text the list does
    ''' not hold leaves nothing selected.
    ''' </summary>
    Public Sub KensakuSentaku(ByVal lb As ListBox, ByVal tree As TreeView)
        Try
            lb.SelectedIndex = -1
            lb.SelectedItem = tree.SelectedNode.Text
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '--- Refreshing --------------------------------------------------------------------------

    ''' <summary>Refreshes the ingredient rows of the product forms (Form3, Form7) that are open.</summary>
    Public Sub Seihin_Shokika()
        If Form3.Visible = True Then
            Form3.Shokika()
        End If
        If Form7.Visible = True Then
            Form7.Shokika()
        End If
    End Sub

    ''' <summary>Refreshes the ingredient pickers of the home-made ingredient forms (Form12, Form13) that are open.</summary>
    Public Sub JikaGen_Shokika()
        If Form12.Visible = True Then
            Form12.Shokika()
        End If
        If Form13.Visible = True Then
            Form13.Shokika()
        End If
    End Sub

    '--- Deletion ------------------------------------------------------------------------------

    ''' <summary>Every line of dataFile as LineInput reads it, empty ones too.</summary>
    Private Function SakujoLines(ByVal dataFile As String) As List(Of String)
        Dim lines As New List(Of String)
        Dim n As Integer = FreeFile()
        Try
            FileOpen(n, dataFile, OpenMode.Input)
            Do Until EOF(n)
                lines.Add(LineInput(n))
            Loop
        Finally
            FileClose(n)
        End Try
        Return lines
    End Function

    ''' <summary>
    ''' Takes out of lines those whose field 0 is id and returns them split on ",", in file order
    ''' (an empty list when there is none); the other lines stay as they are.
    ''' </summary>
    Private Function SakujoWake(ByVal lines As List(Of String), ByVal id As String) As List(Of String())
        Dim Kesu As New List(Of String())
        For Each line As String In lines
            If Split(line, ",")(0) = id Then
                Kesu.Add(Split(line, ","))
            End If
        Next
        lines.RemoveAll(Function(l) Split(l, ",")(0) = id)
        Return Kesu
    End Function

    ''' <summary>Writes the lines back to dataFile, a line each.</summary>
    Private Sub DataWrite(ByVal dataFile As String, ByVal lines As List(Of String))
        Dim n As Integer = FreeFile()
        Try
            FileOpen(n, dataFile, OpenMode.Output)
            For Each line As String In lines
                PrintLine(n, line)
            Next
        Finally
            FileClose(n)
        End Try
    End Sub

    ''' <summary>
    ''' Sends a record's image, Dir &amp; folder &amp; id &amp; ext (ext: the extension field), to the recycle
    ''' bin; nothing when the record has no image or the file is not there.
    ''' </summary>
    Private Sub GazouSakujo(ByVal folder As String, ByVal id As String, ByVal ext As String)
        If ext <> "" AndAlso My.Computer.FileSystem.FileExists(Dir & folder & id & ext) Then
            My.Computer.FileSystem.DeleteFile(Dir & folder & id & ext, FileIO.UIOption.OnlyErrorDialogs,
                                              FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
        End If
    End Sub

End Module
