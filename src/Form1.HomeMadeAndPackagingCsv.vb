' Exports two registered lists to CSV files that the user chooses: the home-made ingredient list
' from File6 and the packaging list from File12. Both menu handlers follow the same path. Each
' checks that the source file exists, asks for a save path, and reads every comma-separated line
' through file number 10. It then sorts rows into ComboBox1 (third field filled) or ComboBox6
' (third field empty), merges them into ComboBox7 in that order, builds the whole CSV text in
' memory and writes it once as Shift_JIS. Both handlers use file number 10 and clear ComboBox1,
' ComboBox6 and ComboBox7 as scratch lists, so whatever those controls held before is replaced.
' Config1 only decides which tax label heads the first of the two price columns.
Option Strict On
Imports System.Text
Imports System.IO

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Writes one 16-column CSV row per line of File6, with named rows first. A short line or a
    ''' non-numeric value throws before the StreamWriter is created, so those failures produce no
    ''' output file.
    ''' </summary>
    Private Sub 自家製原材料JToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 自家製原材料JToolStripMenuItem.Click
        Try
            'File6が無いときはエラー
            If My.Computer.FileSystem.FileExists(File6) = False Then
                ' A missing file ends the export before the dialog is shown, and the Finally block
                ' still runs FileClose(10).
                MsgBox(GenName & "がまだ登録されていません。")
                Exit Sub
            End If

            Dim sfd2 As New SaveFileDialog With {
            .FileName = JikaGenName & "一覧データ.csv",
            .InitialDirectory = "",
            .Filter = "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*",
            .FilterIndex = 1,
            .Title = "保存先のファイルを選択してください",
            .RestoreDirectory = True,
            .OverwritePrompt = True,
            .CheckPathExists = True
        }

            Dim Result = sfd2.ShowDialog
            ' Cancelling the dialog skips everything, because File6 is opened only after OK.
            If Result = Windows.Forms.DialogResult.OK Then

                FileOpen(10, File6, OpenMode.Input)
                ' An empty File6 ends here, and the Finally block closes file number 10.
                If EOF(10) = True Then
                    MsgBox(JikaGenName & "がひとつも登録されてません", MsgBoxStyle.Information, "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    ToolStripStatusLabel1.Text = ""
                    Exit Sub
                End If

                'まずコンボボックス１に内容をプットする
                ComboBox1.Items.Clear()
                ComboBox6.Items.Clear()  'サブ

                ' Each line must hold at least 43 comma-separated fields, since indices up to 42
                ' are read. A shorter line throws and lands in the Catch.
                While Not EOF(10) = True

                    StrBuff2 = LineInput(10)

                    Dim VBuff As String()
                    VBuff = Split(StrBuff2, ",")

                    ' The item string moves file field 2 to the front and keeps 34 fields, so
                    ' VBuff(k) later refers to the item position, not the file column: item 3 is
                    ' file field 10, item 13 is file field 13, item 24 is file field 33 and item
                    ' 25 is file field 34.
                    If VBuff(2) <> "" Then
                        ComboBox1.Items.Add(VBuff(2) & "," & VBuff(0) & "," & VBuff(1) & "," & VBuff(10) & "," & VBuff(11) & "," & VBuff(15) & "," & VBuff(16) & "," & VBuff(17) & "," & VBuff(18) & "," & VBuff(19) & "," & VBuff(20) & "," & VBuff(21) & "," & VBuff(22) & "," & VBuff(13) & "," & VBuff(23) & "," & VBuff(24) & "," & VBuff(25) & "," & VBuff(26) & "," & VBuff(27) & "," & VBuff(28) & "," & VBuff(29) & "," & VBuff(30) & "," & VBuff(31) & "," & VBuff(32) & "," & VBuff(33) & "," & VBuff(34) & "," & VBuff(35) & "," & VBuff(36) & "," & VBuff(37) & "," & VBuff(38) & "," & VBuff(39) & "," & VBuff(40) & "," & VBuff(41) & "," & VBuff(42))
                    Else
                        ComboBox6.Items.Add(VBuff(2) & "," & VBuff(0) & "," & VBuff(1) & "," & VBuff(10) & "," & VBuff(11) & "," & VBuff(15) & "," & VBuff(16) & "," & VBuff(17) & "," & VBuff(18) & "," & VBuff(19) & "," & VBuff(20) & "," & VBuff(21) & "," & VBuff(22) & "," & VBuff(13) & "," & VBuff(23) & "," & VBuff(24) & "," & VBuff(25) & "," & VBuff(26) & "," & VBuff(27) & "," & VBuff(28) & "," & VBuff(29) & "," & VBuff(30) & "," & VBuff(31) & "," & VBuff(32) & "," & VBuff(33) & "," & VBuff(34) & "," & VBuff(35) & "," & VBuff(36) & "," & VBuff(37) & "," & VBuff(38) & "," & VBuff(39) & "," & VBuff(40) & "," & VBuff(41) & "," & VBuff(42))
                    End If

                End While

                'コンボボックス１＋コンボボックスに配列登録する。
                ComboBox7.Items.Clear()  'サブ

                ' ComboBox7 ends up with the filled-name rows in file order, followed by the
                ' empty-name rows. RCount is their total and becomes the progress bar maximum.
                Dim RCount As Integer = 0
                Dim VItems As String = ""
                For Each VItems In ComboBox1.Items
                    ComboBox7.Items.Add(VItems) : RCount += 1
                Next

                For Each VItems In ComboBox6.Items
                    ComboBox7.Items.Add(VItems) : RCount += 1
                Next

                ToolStripStatusLabel1.Visible = True
                ToolStripStatusLabel1.Text = "処理しています..."
                ' DoEvents lets the status text repaint before the formatting loop below runs on
                ' the UI thread.
                Application.DoEvents()

                ToolStripProgressBar1.Visible = True
                ToolStripProgressBar1.Minimum = 1
                ToolStripProgressBar1.Maximum = RCount
                ToolStripProgressBar1.Value = 1
                ToolStripProgressBar1.Step = 1

                Dim ZeiLabel1 As String = ""
                Dim ZeiLabel2 As String = ""

                ' Only the header labels swap. The values are written in the same positions either
                ' way, item 3 first and item 25 second. Any other Config1 value leaves both labels
                ' empty, so both headers read 価格(円/g).
                If Config1 = "税抜き" Or Config1 = "" Then
                    '従来通り
                    ZeiLabel1 = "税抜き"
                    ZeiLabel2 = "税込み"
                ElseIf Config1 = "税込み" Then
                    '並び順が変わるだけ
                    ZeiLabel1 = "税込み"
                    ZeiLabel2 = "税抜き"
                End If

                ' 書き込み
                Dim GCount As Integer = 0
                ' The header has 16 columns plus a trailing comma, matching the 16 values each row
                ' writes, and every line ends in CR LF.
                Dim Sendstr As String = "通し番号,ID,自家製原材料名,分類,仕上り重量比(%)," & ZeiLabel1 & "価格(円/g)," & ZeiLabel2 & "価格(円/g),熱量(kcal/g),脂質(g/g),食物繊維総量(g/g),食塩相当量(g/g),蛋白質(g/g),炭水化物(g/g),予備項目1(g/g),予備項目2(g/g),予備項目3(g/g),"
                Sendstr = Sendstr & vbCr & vbLf
                ' GCount numbers rows in ComboBox7 order, so serial numbers follow the named-first
                ' ordering rather than the order in File6.
                For Each Item1 As String In ComboBox7.Items
                    GCount += 1   '通し番号
                    Dim w As String = CStr(GCount)
                    Dim VBuff As String() = Split(Item1, ",")

                    '価格
                    If VBuff(3) = "" Then
                        VBuff(3) = "計算不可"
                    Else

                        Dim vvv As Decimal = CDec(VBuff(3))
                        VBuff(3) = CStr(Math.Round(CDbl(vvv), 2, MidpointRounding.AwayFromZero))
                    End If

                    ' Denominators are kept as read, without rounding. Item 4 is the denominator
                    ' of both price columns.
                    If VBuff(4) = "" Then
                        VBuff(4) = "計算不可"
                    End If

                    If VBuff(5) = "" Then
                        VBuff(5) = "計算不可"
                    Else
                        Dim vvv As Decimal = CDec(VBuff(5))
                        VBuff(5) = CStr(Math.Round(CDbl(vvv), 2, MidpointRounding.AwayFromZero))
                    End If

                    If VBuff(6) = "" Then
                        VBuff(6) = "計算不可"
                    End If

                    If VBuff(7) = "" Then
                        VBuff(7) = "計算不可"
                    Else
                        Dim vvv As Decimal = CDec(VBuff(7))
                        VBuff(7) = CStr(Math.Round(CDbl(vvv), 2, MidpointRounding.AwayFromZero))
                    End If

                    If VBuff(8) = "" Then
                        VBuff(8) = "計算不可"
                    End If

                    If VBuff(9) = "" Then
                        VBuff(9) = "計算不可"
                    Else
                        Dim vvv As Decimal = CDec(VBuff(9))
                        VBuff(9) = CStr(Math.Round(CDbl(vvv), 2, MidpointRounding.AwayFromZero))
                    End If

                    If VBuff(10) = "" Then
                        VBuff(10) = "計算不可"
                    End If

                    If VBuff(11) = "" Then
                        VBuff(11) = "計算不可"
                    Else
                        Dim vvv As Decimal = CDec(VBuff(11))
                        VBuff(11) = CStr(Math.Round(CDbl(vvv), 2, MidpointRounding.AwayFromZero))
                    End If

                    If VBuff(12) = "" Then
                        VBuff(12) = "計算不可"
                    End If

                    If VBuff(14) = "" Then
                        VBuff(14) = "計算不可"
                    Else
                        Dim vvv As Decimal = CDec(VBuff(14))
                        VBuff(14) = CStr(Math.Round(CDbl(vvv), 2, MidpointRounding.AwayFromZero))
                    End If

                    If VBuff(15) = "" Then
                        VBuff(15) = "計算不可"
                    End If

                    If VBuff(16) = "" Then
                        VBuff(16) = "計算不可"
                    Else
                        Dim vvv As Decimal = CDec(VBuff(16))
                        VBuff(16) = CStr(Math.Round(CDbl(vvv), 2, MidpointRounding.AwayFromZero))
                    End If

                    If VBuff(17) = "" Then
                        VBuff(17) = "計算不可"
                    End If

                    If VBuff(18) = "" Then
                        VBuff(18) = "計算不可"
                    Else
                        Dim vvv As Decimal = CDec(VBuff(18))
                        VBuff(18) = CStr(Math.Round(CDbl(vvv), 2, MidpointRounding.AwayFromZero))
                    End If

                    If VBuff(19) = "" Then
                        VBuff(19) = "計算不可"
                    End If

                    If VBuff(20) = "" Then
                        VBuff(20) = "計算不可"
                    Else
                        Dim vvv As Decimal = CDec(VBuff(20))
                        VBuff(20) = CStr(Math.Round(CDbl(vvv), 2, MidpointRounding.AwayFromZero))
                    End If

                    If VBuff(21) = "" Then
                        VBuff(21) = "計算不可"
                    End If

                    If VBuff(22) = "" Then
                        VBuff(22) = "計算不可"
                    Else
                        Dim vvv As Decimal = CDec(VBuff(22))
                        VBuff(22) = CStr(Math.Round(CDbl(vvv), 2, MidpointRounding.AwayFromZero))
                    End If

                    If VBuff(23) = "" Then
                        VBuff(23) = "計算不可"
                    End If

                    ' An empty finished-weight ratio (item 24, file field 33) defaults to 100, so
                    ' such a row reports 100 percent.
                    If VBuff(24) = "" Then
                        VBuff(24) = "100"
                    Else
                        VBuff(24) = VBuff(24)
                    End If

                    '価格
                    If VBuff(25) = "" Then
                        VBuff(25) = "計算不可"
                    Else
                        Dim vvv As Decimal = CDec(VBuff(25))
                        VBuff(25) = CStr(Math.Round(CDbl(vvv), 2, MidpointRounding.AwayFromZero))
                    End If

                    ' Output order is the serial number, item 1 (file field 0), item 2 (file field
                    ' 1), item 13 and item 24, then eleven pairs. Item 0, the sort key, is not
                    ' written. Values are joined without quoting, and since each came from a comma
                    ' split, none contains a comma.
                    Sendstr = Sendstr & w & "," & VBuff(1) & "," & VBuff(2) & "," & VBuff(13) & "," & VBuff(24) & "," & VBuff(3) & "/" & VBuff(4) & "," & VBuff(25) & "/" & VBuff(4) & "," & VBuff(5) & "/" & VBuff(6) & "," & VBuff(7) & "/" & VBuff(8) & "," & VBuff(9) & "/" & VBuff(10) & "," & VBuff(11) & "/" & VBuff(12) & "," & VBuff(14) & "/" & VBuff(15) & "," & VBuff(16) & "/" & VBuff(17) & "," & VBuff(18) & "/" & VBuff(19) & "," & VBuff(20) & "/" & VBuff(21) & "," & VBuff(22) & "/" & VBuff(23) & ","

                    Sendstr = Sendstr & vbCr & vbLf

                Next
                'csv書き込み Encodingを指定

                Dim enc As Encoding = System.Text.Encoding.GetEncoding("sjis")

                ' The whole text is written in one call with the sjis code page, replacing any
                ' file at the chosen path. OverwritePrompt has already asked the user before
                ' replacement.
                Using objSWriter As New StreamWriter(sfd2.FileName, False, enc)
                    objSWriter.Write(Sendstr)
                End Using


                ToolStripProgressBar1.Visible = False
                ToolStripStatusLabel1.Text = "処理が完了しました。"
                MsgBox(JikaGenName & "一覧のデータをcsvファイルに書き出しました。", MsgBoxStyle.Information, "お知らせ")

            End If
        Catch ex As Exception
            ' Read, conversion and write errors all end here. The message is shown, the progress
            ' bar is hidden and the status text is cleared.
            MsgBox(ex.Message)
            ToolStripProgressBar1.Visible = False
            ToolStripStatusLabel1.Text = ""

        Finally
            ' Closes file number 10 on every path, including the early Exit Sub returns, so the
            ' next export can open that number again.
            FileClose(10)
        End Try

    End Sub





    ''' <summary>
    ''' Exports File12 with 9 columns per row. Each line needs at least 20 fields, and rows are
    ''' sorted and merged through the combo boxes as in the home-made export.
    ''' </summary>
    Private Sub 包材等一覧HToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 包材等一覧HToolStripMenuItem.Click
        Try

            'File12が無いときはエラー
            If My.Computer.FileSystem.FileExists(File12) = False Then
                MsgBox(HouName & "がまだ登録されていません。")
                Exit Sub
            End If

            Dim sfd2 As New SaveFileDialog With {
            .FileName = HouName & "一覧.csv",
            .InitialDirectory = "",
            .Filter = "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*",
            .FilterIndex = 1,
            .Title = "保存先のファイルを選択してください",
            .RestoreDirectory = True,
            .OverwritePrompt = True,
            .CheckPathExists = True
        }

            Dim Result = sfd2.ShowDialog
            If Result = Windows.Forms.DialogResult.OK Then

                ' File12 is opened only after the user confirms a path. An empty file ends the
                ' export here, and Finally closes it.
                FileOpen(10, File12, OpenMode.Input)
                If EOF(10) = True Then
                    MsgBox(HouName & "がひとつも登録されてません", MsgBoxStyle.Information, "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    ToolStripStatusLabel1.Text = ""
                    Exit Sub
                End If

                'まずコンボボックス１に内容をプットする
                ComboBox1.Items.Clear()
                ComboBox6.Items.Clear()  'サブ

                While Not EOF(10) = True

                    StrBuff = LineInput(10)

                    Dim VBuff As String()
                    VBuff = Split(StrBuff, ",")

                    ' The item string moves file field 2 to the front, after which item 1 is file
                    ' field 0, item 2 is file field 1, and items 3 to 19 equal file fields 3 to
                    ' 19.
                    If VBuff(2) <> "" Then
                        ComboBox1.Items.Add(VBuff(2) & "," & VBuff(0) & "," & VBuff(1) & "," & VBuff(3) & "," & VBuff(4) & "," & VBuff(5) & "," & VBuff(6) & "," & VBuff(7) & "," & VBuff(8) & "," & VBuff(9) & "," & VBuff(10) & "," & VBuff(11) & "," & VBuff(12) & "," & VBuff(13) & "," & VBuff(14) & "," & VBuff(15) & "," & VBuff(16) & "," & VBuff(17) & "," & VBuff(18) & "," & VBuff(19))
                    Else
                        ComboBox6.Items.Add(VBuff(2) & "," & VBuff(0) & "," & VBuff(1) & "," & VBuff(3) & "," & VBuff(4) & "," & VBuff(5) & "," & VBuff(6) & "," & VBuff(7) & "," & VBuff(8) & "," & VBuff(9) & "," & VBuff(10) & "," & VBuff(11) & "," & VBuff(12) & "," & VBuff(13) & "," & VBuff(14) & "," & VBuff(15) & "," & VBuff(16) & "," & VBuff(17) & "," & VBuff(18) & "," & VBuff(19))
                    End If

                End While

                'コンボボックス１＋コンボボックスに配列登録する。
                ComboBox7.Items.Clear()  'サブ

                Dim RCount As Integer = 0
                Dim VItems As String = ""
                For Each VItems In ComboBox1.Items
                    ComboBox7.Items.Add(VItems) : RCount += 1
                Next

                For Each VItems In ComboBox6.Items
                    ComboBox7.Items.Add(VItems) : RCount += 1
                Next

                ToolStripStatusLabel1.Visible = True
                ToolStripStatusLabel1.Text = "処理しています..."
                Application.DoEvents()

                ToolStripProgressBar1.Visible = True
                ToolStripProgressBar1.Minimum = 1
                ToolStripProgressBar1.Maximum = RCount
                ToolStripProgressBar1.Value = 1
                ToolStripProgressBar1.Step = 1

                Dim ZeiLabel1 As String = ""
                Dim ZeiLabel2 As String = ""

                ' As in the home-made export, only the two price header labels swap, and any other
                ' Config1 value leaves both labels empty.
                If Config1 = "税抜き" Or Config1 = "" Then
                    '従来通り
                    ZeiLabel1 = "税抜き"
                    ZeiLabel2 = "税込み"
                ElseIf Config1 = "税込み" Then
                    '並び順が変わるだけ
                    ZeiLabel1 = "税込み"
                    ZeiLabel2 = "税抜き"
                End If

                ' 書き込み
                Dim GCount As Integer = 0
                ' Nine header columns plus a trailing comma, matching the nine values written per
                ' row.
                Dim Sendstr As String = "通し番号,ID,包材等名,分類,税率(%)," & ZeiLabel1 & "価格(円)," & ZeiLabel2 & "価格(円),単位枚数,単位枚数当たり重量,"
                Sendstr = Sendstr & vbCr & vbLf
                For Each Item1 As String In ComboBox7.Items
                    GCount += 1   '通し番号
                    Dim w As String = CStr(GCount)
                    Dim VBuff As String() = Split(Item1, ",")

                    '原価単位当たり価格
                    If VBuff(11) <> "" Then
                        Dim v2 As Decimal = CDec(VBuff(11))
                        VBuff(11) = CStr(Math.Round(v2, 2, MidpointRounding.AwayFromZero))
                    Else
                        VBuff(11) = ""
                    End If

                    ' Item 12 is written as a percentage by multiplying by 100 in Double without
                    ' rounding, so 0.5 becomes 50. A non-numeric value makes CDbl throw.
                    Dim v3 As String = ""
                    If VBuff(12) <> "" Then
                        Dim v4 As Double = CDbl(VBuff(12))
                        v3 = CStr(v4 * 100)
                    Else
                        v3 = ""
                    End If

                    'Nullを除いておく
                    If VBuff(2) = "" Then
                        VBuff(2) = ""
                    End If

                    If VBuff(3) = "" Then
                        VBuff(3) = ""
                    End If

                    If VBuff(4) = "" Then
                        VBuff(4) = ""
                    End If

                    If VBuff(5) = "" Then
                        VBuff(5) = ""
                    End If

                    If VBuff(6) = "" Then
                        VBuff(6) = ""
                    End If

                    If VBuff(7) = "" Then
                        VBuff(7) = ""
                    End If

                    If VBuff(8) = "" Then
                        VBuff(8) = ""
                    End If

                    If VBuff(9) = "" Then
                        VBuff(9) = ""
                    End If

                    If VBuff(10) = "" Then
                        VBuff(10) = ""
                    End If

                    If VBuff(11) = "" Then
                        VBuff(11) = ""
                    End If

                    If VBuff(12) = "" Then
                        VBuff(12) = ""
                    End If

                    If VBuff(13) = "" Then
                        VBuff(13) = ""
                    End If

                    If VBuff(14) = "" Then
                        VBuff(14) = ""
                    End If

                    If VBuff(15) = "" Then
                        VBuff(15) = ""
                    End If

                    If VBuff(16) = "" Then
                        VBuff(16) = ""
                    End If

                    If VBuff(17) = "" Then
                        VBuff(17) = ""
                    End If

                    If VBuff(18) = "" Then
                        VBuff(18) = ""
                    End If

                    If VBuff(19) = "" Then
                        VBuff(19) = ""
                    End If

                    ' Columns are the serial number, item 1, item 2, then item 7 as the category
                    ' and the percentage, then items 3 and 11 as the two prices, then items 4 and
                    ' 5. Items 6, 8 to 10 and 13 to 19 are not part of the output.
                    Sendstr = Sendstr & w & "," & VBuff(1) & "," & VBuff(2) & "," & VBuff(7) & "," & v3 & "," & VBuff(3) & "," & VBuff(11) & "," & VBuff(4) & "," & VBuff(5) & ","

                    Sendstr = Sendstr & vbCr & vbLf

                Next
                'csv書き込み Encodingを指定
                Dim enc As Encoding = System.Text.Encoding.GetEncoding("sjis")
                ' This is the same one-call Shift_JIS write as the home-made export, replacing the
                ' chosen file.
                Using objSWriter As New StreamWriter(sfd2.FileName, False, enc)
                    objSWriter.Write(Sendstr)
                End Using


                ToolStripProgressBar1.Visible = False
                ToolStripStatusLabel1.Text = "処理が完了しました。"
                MsgBox(HouName & "一覧のデータをcsvファイルに書き出しました。", MsgBoxStyle.Information, "お知らせ")

            End If
            Exit Sub

        Catch ex As Exception
            ' A line with fewer than 20 fields or a non-numeric price or rate is reported here
            ' before the writer is created, so no file is produced.
            MsgBox(ex.Message)
            ToolStripProgressBar1.Visible = False
            ToolStripStatusLabel1.Text = ""

        Finally
            ' Runs after the early Exit Sub returns too, releasing file number 10.
            FileClose(10)
        End Try

    End Sub


End Class
