' Exports the registered raw-material records to a CSV file that the user chooses. The click
' handler reads the comma-separated source file named by the form's File field line by line. It
' reorders each record's fields and stages the record in ComboBox1 or ComboBox6, depending on
' whether source field 6 is empty, then copies both lists into ComboBox7. It then walks ComboBox7,
' rounds the numeric fields, fills defaults and appends one row per entry under a header whose
' price labels depend on Config1, advancing the progress bar as it goes. The whole text is written
' at once in Shift_JIS, and file channel 10 is closed in the Finally block.
Imports System.Runtime.InteropServices
Imports System.IO.Compression
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Everything runs on the UI thread inside one Try. Any exception from parsing, indexing or
    ''' file access ends the export through the Catch message, and the Finally block closes channel
    ''' 10 whatever the exit path.
    ''' </summary>
    Private Sub 原材料ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 原材料ToolStripMenuItem.Click
        Try

            ' Without the source file there is nothing to export, so the user gets a message and
            ' no dialog is shown.
            If My.Computer.FileSystem.FileExists(File) = False Then
                MsgBox(GenName & "がまだ登録されていません。")
                Exit Sub
            End If

            Dim sfdl As New SaveFileDialog() With {
            .FileName = GenName & "一覧データ.csv",
            .InitialDirectory = "",
            .Filter = "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*",
            .FilterIndex = 1,
            .Title = "保存先のファイルを選択してください",
            .RestoreDirectory = True,
            .OverwritePrompt = True,
            .CheckPathExists = True
        }


            If sfdl.ShowDialog() = DialogResult.OK Then

                ' Channel 10 is opened only after the user confirms a destination, so cancelling
                ' the dialog reads nothing. The channel stays open until the Finally block.
                FileOpen(10, File, OpenMode.Input)

                ' A source file that exists but is empty ends the export here, and no output file
                ' is created. The status bar is reset, and Finally closes the channel.
                If EOF(10) Then
                    MsgBox(GenName & "がひとつも登録されてません", MsgBoxStyle.Information, "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    ToolStripStatusLabel1.Text = ""

                    Exit Sub

                End If

                'ComboBox1のアイイテムを空にする
                ComboBox1.Items.Clear()
                ' Both combo boxes serve as staging lists and are cleared first, so entries from
                ' an earlier export are not counted again. They keep the new entries after this
                ' handler returns.
                ComboBox6.Items.Clear()

                Dim output() As String


                ' Every line must split into at least 38 fields, because the reordering reads
                ' index 37. A shorter line, including a blank one, raises an exception that the
                ' Catch reports, and nothing is written.
                While Not EOF(10)
                    StrBuff = LineInput(10)
                    output = Split(StrBuff, ",")


                    If output(6) <> "" Then

                        ' The entry is rebuilt as source field 6, then fields 0 to 5, then fields
                        ' 11 to 37, dropping fields 7 to 10, which gives 34 fields. For a line
                        ' a,b,c,d,e,f,g,... the entry starts g,a,b,c,d,e,f. The export loop
                        ' indexes this reordered layout, not the source layout.
                        ComboBox1.Items.Add(output(6) & "," & output(0) & "," & output(1) & "," & output(2) & "," & output(3) & "," & output(4) & "," & output(5) & "," & output(11) & "," & output(12) & "," & output(13) & "," & output(14) & "," & output(15) & "," & output(16) & "," & output(17) & "," & output(18) & "," & output(19) & "," & output(20) & "," & output(21) & "," & output(22) & "," & output(23) & "," & output(24) & "," & output(25) & "," & output(26) & "," & output(27) & "," & output(28) & "," & output(29) & "," & output(30) & "," & output(31) & "," & output(32) & "," & output(33) & "," & output(34) & "," & output(35) & "," & output(36) & "," & output(37))

                    Else
                        ComboBox6.Items.Add(output(6) & "," & output(0) & "," & output(1) & "," & output(2) & "," & output(3) & "," & output(4) & "," & output(5) & "," & output(11) & "," & output(12) & "," & output(13) & "," & output(14) & "," & output(15) & "," & output(16) & "," & output(17) & "," & output(18) & "," & output(19) & "," & output(20) & "," & output(21) & "," & output(22) & "," & output(23) & "," & output(24) & "," & output(25) & "," & output(26) & "," & output(27) & "," & output(28) & "," & output(29) & "," & output(30) & "," & output(31) & "," & output(32) & "," & output(33) & "," & output(34) & "," & output(35) & "," & output(36) & "," & output(37))

                    End If

                End While

                ' ComboBox7 receives the combined, ordered list that drives the export loop and
                ' sets the progress bar maximum.
                ComboBox7.Items.Clear()
                Dim RowCount As Integer = 0
                Dim strcombo As String = ""

                ' ComboBox1 is copied before ComboBox6, so rows with a non-empty field 6 are
                ' always exported ahead of rows without one. RowCount ends as the total row count.
                For Each strcombo In ComboBox1.Items
                    ComboBox7.Items.Add(strcombo)
                    RowCount = RowCount + 1

                Next

                For Each strcombo In ComboBox6.Items
                    ComboBox7.Items.Add(strcombo)
                    RowCount = RowCount + 1
                Next

                ToolStripStatusLabel1.Visible = True
                ToolStripStatusLabel1.Text = "処理しています..."

                ' Lets the status label repaint before the loop, which otherwise blocks message
                ' processing until it finishes.
                System.Windows.Forms.Application.DoEvents()

                ToolStripProgressBar1.Visible = True

                ' RowCount is at least 1 here, because a non-empty file adds at least one entry, so
                ' the range is valid.
                ToolStripProgressBar1.Minimum = 1  'プログレスバーの最小値を設定

                ' PerformStep runs once per row starting from 1, so the bar reaches Maximum one
                ' step early and the last step is clamped. With 3 rows the value goes 1, 2, 3, 3.
                ToolStripProgressBar1.Maximum = RowCount 'プログレスバーの最大値を設定

                ToolStripProgressBar1.Value = 1 'プログレスバーの値を初期化

                ToolStripProgressBar1.Step = 1

                Dim crtax1 As String = ""
                Dim crtax2 As String = ""


                ' A blank setting is treated as tax-excluded. crtax1 prefixes the first price
                ' column pair and crtax2 the second. Any other Config1 value leaves both empty, so
                ' the price headers carry no prefix.
                If Config1 = "税抜き" Or Config1 = "" Then
                    crtax1 = "税抜き"
                    crtax2 = "税込み"

                ElseIf Config1 = "税込み" Then
                    crtax1 = "税込み"
                    crtax2 = "税抜き"

                End If

                Dim Flag3 As Integer = 0
                Dim SerialNo As Integer = 0

                ' The header names 32 columns and ends with a trailing comma and a newline. Rows
                ' are appended to this string, and the file is written only after the loop.
                Dim outStr As String = "通し番号,製品ID,原材料名,分類,歩留まり(%),税率(%)," & crtax1 & "価格(円)," & crtax1 & "価格単位重量(g)," & crtax2 & "価格(円)," & crtax2 & "価格単位重量(g)," & crtax1 & "可食部価格(円)," & crtax1 & "可食部価格単位重量(g)," & crtax2 & "可食部価格(円)," & crtax2 & "可食部価格単位重量(g)," & "熱量(kcal),熱量単位重量(g),脂質(g),脂質単位重量(g),食物繊維総量(g),食物繊維総量単位重量(g),食塩相当量(g),食塩相当量単位重量(g),蛋白質(g),蛋白質単位重量(g),炭水化物(g),炭水化物単位重量(g),予備項目1(g),予備項目1単位重量(g),予備項目2(g),予備項目2単位重量(g),予備項目3(g),予備項目3単位重量(g)," & vbNewLine


                ' Each staged entry is split again, so indices here follow the reordered layout:
                ' index k from 7 upward holds source field k + 4, so index 13 is source field 17.
                ' Index 0, the grouping field, is not written to the row.
                For Each strcombo2 As String In ComboBox7.Items


                    Flag3 = Flag3 + 1
                    SerialNo = SerialNo + 1

                    output = Split(strcombo2, ",")

                    ' Each numeric field is parsed with CDec, converted to Double, rounded to two
                    ' decimals with halves away from zero and stored back as text, so 3.14159
                    ' becomes 3.14 and 1.2 stays 1.2 without padding. An empty field stays empty.
                    ' Non-numeric text makes CDec throw, which ends the export in the Catch.
                    If output(3) <> "" Then
                        Dim Str3 As Decimal = CDec(output(3))
                        output(3) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)

                    Else
                        output(3) = ""

                    End If

                    If output(4) <> "" Then
                        Dim Str3 As Decimal = CDec(output(4))
                        output(4) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)


                    Else
                        output(4) = ""

                    End If

                    If output(5) <> "" Then
                        Dim Str3 As Decimal = CDec(output(5))
                        output(5) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)


                    Else
                        output(5) = ""

                    End If

                    If output(6) <> "" Then
                        Dim Str3 As Decimal = CDec(output(6))
                        output(6) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)

                    Else
                        output(6) = ""

                    End If

                    If output(7) <> "" Then
                        Dim Str3 As Decimal = CDec(output(7))
                        output(7) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)

                    Else
                        output(7) = ""

                    End If

                    If output(8) <> "" Then
                        Dim Str3 As Decimal = CDec(output(8))
                        output(8) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)

                    Else
                        output(8) = ""

                    End If

                    If output(9) <> "" Then
                        Dim Str3 As Decimal = CDec(output(9))
                        output(9) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)

                    Else
                        output(9) = ""

                    End If

                    If output(10) <> "" Then
                        Dim Str3 As Decimal = CDec(output(10))
                        output(10) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)

                    Else
                        output(10) = ""

                    End If

                    If output(11) <> "" Then
                        Dim Str3 As Decimal = CDec(output(11))
                        output(11) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)

                    Else
                        output(11) = ""

                    End If

                    If output(12) <> "" Then
                        Dim Str3 As Decimal = CDec(output(12))
                        output(12) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)

                    Else
                        output(12) = ""

                    End If

                    ' Index 13 is left out of the rounding and goes out unchanged in the fourth
                    ' column.
                    If output(14) <> "" Then
                        Dim Str3 As Decimal = CDec(output(14))
                        output(14) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)

                    Else
                        output(14) = ""

                    End If

                    If output(15) <> "" Then
                        Dim Str3 As Decimal = CDec(output(15))
                        output(15) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)

                    Else
                        output(15) = ""

                    End If

                    If output(16) <> "" Then
                        Dim Str3 As Decimal = CDec(output(16))
                        output(16) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)

                    Else
                        output(16) = ""

                    End If

                    If output(17) <> "" Then
                        Dim Str3 As Decimal = CDec(output(17))
                        output(17) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)

                    Else
                        output(17) = ""

                    End If

                    If output(18) <> "" Then
                        Dim Str3 As Decimal = CDec(output(18))
                        output(18) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)

                    Else
                        output(18) = ""

                    End If

                    If output(19) <> "" Then
                        Dim Str3 As Decimal = CDec(output(19))
                        output(19) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)

                    Else
                        output(19) = ""

                    End If

                    If output(20) <> "" Then
                        Dim Str3 As Decimal = CDec(output(20))
                        output(20) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)


                    Else
                        output(20) = ""

                    End If

                    If output(21) <> "" Then
                        Dim Str3 As Decimal = CDec(output(21))
                        output(21) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)

                    Else
                        output(21) = ""

                    End If

                    If output(22) <> "" Then
                        Dim Str3 As Decimal = CDec(output(22))
                        output(22) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)

                    Else
                        output(22) = ""

                    End If

                    If output(23) <> "" Then
                        Dim Str3 As Decimal = CDec(output(23))
                        output(23) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)

                    Else
                        output(23) = ""

                    End If

                    ' A blank yield is written as 100, while a value that is present is copied
                    ' unrounded.
                    If output(24) <> "" Then
                        output(24) = output(24)
                    Else
                        output(24) = "100"

                    End If

                    If output(25) <> "" Then
                        Dim Str3 As Decimal = CDec(output(25))
                        output(25) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)

                    Else
                        output(25) = ""

                    End If

                    Dim Tax As String = ""

                    ' The rate is stored as a fraction and written as a percentage, so 0.08
                    ' becomes 8. It is not rounded, and a blank rate leaves the column empty.
                    If output(26) <> "" Then
                        Tax = CDbl(output(26)) * 100

                    Else
                        Tax = ""
                    End If

                    ' output(25), output(27) and output(28) fill the second price column and the
                    ' two edible-portion price columns. All four unit-weight columns of the price
                    ' block reuse output(4).
                    If output(27) <> "" Then
                        Dim Str3 As Decimal = CDec(output(27))
                        output(27) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)


                    Else
                        output(27) = ""

                    End If

                    If output(28) <> "" Then
                        Dim Str3 As Decimal = CDec(output(28))
                        output(28) = Math.Round(CDbl(Str3), 2, MidpointRounding.AwayFromZero)

                    Else
                        output(28) = ""

                    End If

                    ' Columns follow the header order, and indices refer to the reordered entry.
                    ' SerialNo supplies the serial number, starting at 1. The trailing comma matches
                    ' the one at the end of the header, so every row has the same column count as
                    ' the header.
                    outStr = outStr & SerialNo & "," & output(1) & "," & output(2) & "," & output(13) & "," & output(24) & "," & Tax & "," & output(3) & "," & output(4) & "," & output(25) & "," & output(4) & "," & output(27) & "," & output(4) & "," & output(28) & "," & output(4) & "," & output(5) & "," & output(6) & "," & output(7) & "," & output(8) & "," & output(9) & "," & output(10) & "," & output(11) & "," & output(12) & "," & output(14) & "," & output(15) & "," & output(16) & "," & output(17) & "," & output(18) & "," & output(19) & "," & output(20) &
                        "," & output(21) & "," & output(22) & "," & output(23) & "," & vbNewLine

                    ToolStripProgressBar1.PerformStep()

                Next

                ' The text is encoded as Shift_JIS. Passing False to StreamWriter replaces any
                ' existing file at the chosen path rather than appending, which matches the
                ' dialog's overwrite prompt.
                Dim sj As Encoding = Encoding.GetEncoding("sjis")

                Using bw As New StreamWriter(sfdl.FileName, False, sj)
                    bw.Write(outStr)
                End Using

                ToolStripProgressBar1.Visible = False

                ToolStripStatusLabel1.Text = "処理が完了しました。"

                MsgBox(GenName & "一覧のデータをcsvファイルに書き出しました。", MsgBoxStyle.Information, "お知らせ")

            End If
        Catch ex As Exception
            ' Any failure, including a malformed line or a failed write, lands here, and the
            ' status bar is reset. Because the file is written only after the loop, a failure
            ' while building rows leaves the destination untouched.
            MsgBox(ex.Message)
            ToolStripProgressBar1.Visible = False
            ToolStripStatusLabel1.Text = ""
            Exit Sub


        Finally

            ' Runs on every exit from the Try, including the early Exit Sub statements, so channel
            ' 10 is released for the next export.
            FileClose(10)

        End Try

    End Sub

End Class
