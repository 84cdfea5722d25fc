' Handles the main form's menu commands for packaging materials and for display toggles. Each
' toggle handler checks one item of a two-item pair and unchecks its partner. It also forces
' 製品データ旧 on and レシピ原価栄養 off, then reruns ListBox1_SelectedIndexChanged so the current selection is
' drawn again under the new settings. Two commands open Form28 and Form29. The list command reads
' the CSV in File12 through ComboBox1, ComboBox6 and ComboBox5, builds an HTML table, writes it to
' File5 and shows it in WebBrowser1, using the shared StrBuff and Config1 members.
Imports System
Imports System.IO.Compression

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 表示 and 非表示 are kept mutually exclusive. The 製品データ旧/レシピ原価栄養 pair is reset to the former, so
    ''' the redraw always runs in that mode after a toggle.
    ''' </summary>
    Private Sub 表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 表示ToolStripMenuItem.Click
        表示ToolStripMenuItem.Checked = True
        非表示ToolStripMenuItem.Checked = False
        製品データ旧ToolStripMenuItem.Checked = True
        レシピ原価栄養ToolStripMenuItem.Checked = False
        ' Reruns the selection handler so the view reflects the new check state without the user
        ' picking a new list item.
        Call ListBox1_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub 非表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 非表示ToolStripMenuItem.Click
        非表示ToolStripMenuItem.Checked = True
        表示ToolStripMenuItem.Checked = False
        製品データ旧ToolStripMenuItem.Checked = True
        レシピ原価栄養ToolStripMenuItem.Checked = False
        Call ListBox1_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' A second 表示/非表示 pair, the items with suffix 1, that follows the same pattern as the pair
    ''' above.
    ''' </summary>
    Private Sub 表示ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 表示ToolStripMenuItem1.Click
        表示ToolStripMenuItem1.Checked = True
        非表示ToolStripMenuItem1.Checked = False
        製品データ旧ToolStripMenuItem.Checked = True
        レシピ原価栄養ToolStripMenuItem.Checked = False
        Call ListBox1_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub 非表示ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 非表示ToolStripMenuItem1.Click
        非表示ToolStripMenuItem1.Checked = True
        表示ToolStripMenuItem1.Checked = False
        製品データ旧ToolStripMenuItem.Checked = True
        レシピ原価栄養ToolStripMenuItem.Checked = False
        Call ListBox1_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub 包材等の分野ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 包材等の分野ToolStripMenuItem.Click
        ' For the default instance, Show does nothing if the form is already open, and Activate
        ' then brings it to the front.
        Form28.Show()
        Form28.Activate()
    End Sub

    Private Sub 包材等の検索ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 包材等の検索ToolStripMenuItem.Click
        Form29.Show()
        Form29.Activate()
    End Sub

    Private Sub 包材等一覧PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 包材等一覧PToolStripMenuItem.Click
        Try

            ToolStripStatusLabel1.Text = ""
            ToolStripProgressBar1.Visible = True
            ' The range is 1 to 5, so the four PerformStep calls fill the bar to its maximum
            ' (1+4=5) before any work starts. The bar only signals activity.
            ToolStripProgressBar1.Minimum = 1
            ToolStripProgressBar1.Maximum = 5
            ToolStripProgressBar1.Value = 1
            ToolStripProgressBar1.Step = 1
            ToolStripStatusLabel1.Text = "計算しています..."
            ToolStripProgressBar1.PerformStep()
            ToolStripProgressBar1.PerformStep()
            ToolStripProgressBar1.PerformStep()
            ToolStripProgressBar1.PerformStep()
            ' RowsHtml collects every table row. FileEmpty and FileMissing are "yes" flags that
            ' are checked only after reading.
            Dim RowsHtml As String = ""
            Dim FileEmpty As String = ""
            Dim FileMissing As String = ""
            Dim HojoLoopCount As Integer = 0

            Try
                If My.Computer.FileSystem.FileExists(File12) Then
                    FileOpen(1, File12, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
                    ' EOF right after opening means the file has zero lines. The combo boxes are
                    ' still cleared before this flag is acted on, so an empty file leaves them
                    ' empty.
                    If EOF(1) Then
                        FileEmpty = "yes"
                    End If
                    ComboBox1.Items.Clear()
                    ComboBox6.Items.Clear()
                    Do Until EOF(1)
                        StrBuff = LineInput(1)
                        ' Each line needs at least 20 comma-separated fields. A shorter line
                        ' throws on the index and ends in the inner Catch. Fields past index 19
                        ' are dropped.
                        Dim cols() As String = Split(StrBuff, ",")
                        ' Lines with a value in field 6 go to ComboBox1 and the rest to ComboBox6.
                        ' Both lists get the same reordered string: field 2 first, then fields 0
                        ' and 1, then fields 3 to 19 in their original positions.
                        If cols(6) <> "" Then
                            ComboBox1.Items.Add(cols(2) & "," & cols(0) & "," & cols(1) & "," & cols(3) & "," & cols(4) & "," & cols(5) & "," & cols(6) & "," & cols(7) & "," & cols(8) & "," & cols(9) & "," & cols(10) _
                            & "," & cols(11) & "," & cols(12) & "," & cols(13) & "," & cols(14) & "," & cols(15) & "," & cols(16) & "," & cols(17) & "," & cols(18) & "," & cols(19))
                        Else
                            ComboBox6.Items.Add(cols(2) & "," & cols(0) & "," & cols(1) & "," & cols(3) & "," & cols(4) & "," & cols(5) & "," & cols(6) & "," & cols(7) & "," & cols(8) & "," & cols(9) & "," & cols(10) _
                           & "," & cols(11) & "," & cols(12) & "," & cols(13) & "," & cols(14) & "," & cols(15) & "," & cols(16) & "," & cols(17) & "," & cols(18) & "," & cols(19))
                        End If
                    Loop

                Else
                    FileMissing = "yes"
                End If

                If FileMissing = "yes" Then
                    MsgBox("包材等が登録されていません。", MsgBoxStyle.OkOnly, "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    ' Exit Sub inside the Try still runs the Finally, so the file numbers are
                    ' closed.
                    Exit Sub
                End If
                If FileEmpty = "yes" Then
                    MsgBox("包材等が登録されていません。", MsgBoxStyle.OkOnly, "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    Exit Sub
                End If

                ' ComboBox5 joins the two groups: every line with field 6 filled comes first, then
                ' the rest, each group in file order.
                ComboBox5.Items.Clear()
                Dim HojoStr0 As String = ""
                For Each HojoStr0 In ComboBox1.Items
                    ComboBox5.Items.Add(HojoStr0)
                Next
                For Each HojoStr0 In ComboBox6.Items
                    ComboBox5.Items.Add(HojoStr0)
                Next

                Dim HojoNo As Integer = 0
                For Each HojoStr As String In ComboBox5.Items

                    ' HojoNo is the 1-based serial shown in the first cell. HojoLoopCount rises in
                    ' step with it and drives the row shading.
                    HojoNo = HojoNo + 1

                    ' These indexes refer to the reordered string: 0 is file field 2, 1 is file
                    ' field 0 and 2 is file field 1. From index 3 onward the positions match the
                    ' file.
                    Dim cols() As String = Split(HojoStr, ",")
                    If cols(2) = "" Then cols(2) = "未入力"
                    If cols(3) = "" Then cols(3) = "未入力"
                    If cols(4) = "" Then cols(4) = "未入力"
                    If cols(5) = "" Then cols(5) = "未入力"
                    If cols(6) = "" Then cols(6) = "未入力"
                    If cols(7) = "" Then cols(7) = "未入力"
                    If cols(8) = "" Then cols(8) = "未入力"
                    If cols(9) = "" Then cols(9) = "未入力"
                    If cols(10) = "" Then cols(10) = "未入力"
                    If cols(11) = "" Then
                        cols(11) = "未計算"
                    Else
                        ' The string is converted to Decimal implicitly, so a non-numeric value
                        ' throws into the inner Catch. For example, "12.345" becomes 12.35 and
                        ' "-0.125" becomes -0.13.
                        Dim d As Decimal = cols(11)
                        Dim r = Math.Round(d, 2, MidpointRounding.AwayFromZero)
                        cols(11) = r
                    End If
                    Dim kakeru As String = ""
                    If cols(12) = "" Then
                        cols(12) = "未入力"
                    Else
                        ' Turns a ratio into a percentage: "0.08" gives "8%". When the field is
                        ' empty, kakeru stays "" and the tax cell is blank; the 未入力 stored in
                        ' cols(12) is never shown.
                        kakeru = cols(12) * 100 & "%"
                    End If
                    If cols(13) = "" Then cols(13) = "未入力"
                    If cols(14) = "" Then cols(14) = "未入力"
                    If cols(15) = "" Then cols(15) = "未入力"
                    If cols(16) = "" Then cols(16) = "未入力"
                    If cols(17) = "" Then cols(17) = "未入力"
                    If cols(18) = "" Then cols(18) = "未入力"
                    If cols(19) = "" Then cols(19) = "未入力"
                    Dim ZeiLabel1 As String = ""
                    Dim ZeiLabel2 As String = ""
                    ' An empty Config1 is treated as 税抜き. The first price line gets ZeiLabel1 and
                    ' the second gets ZeiLabel2. Any other Config1 value leaves both labels empty.
                    If Config1 = "税抜き" Or Config1 = "" Then
                        ZeiLabel1 = "<small> (税抜き)</small>"
                        ZeiLabel2 = "<small> (税込み)</small>"
                    ElseIf Config1 = "税込み" Then
                        ZeiLabel1 = "<small> (税込み)</small>"
                        ZeiLabel2 = "<small> (税抜き)</small>"
                    End If
                    Dim BgColor As String
                    HojoLoopCount = HojoLoopCount + 1
                    ' Odd rows are white and even rows grey: row 1 gets #ffffff and row 2 gets
                    ' #cccccc.
                    If HojoLoopCount Mod 2 = 0 Then
                        BgColor = "#cccccc"
                    Else
                        BgColor = "#ffffff"
                    End If
                    ' The cell order matches the header written below: serial, cols(1), cols(2),
                    ' cols(0), percentage, then two price lines, cols(3)/cols(4)=cols(5) and
                    ' cols(11)/cols(4)=cols(5). Field text is inserted as it stands.
                    RowsHtml = RowsHtml & "<TR bgcolor=" & BgColor & ">" & "<TD>" & HojoNo & "</TD>" & "<TD>" & cols(1) & "</TD>" & "<TD>" & cols(2) & "</TD>" & "<TD>" & cols(0) & "</TD>" & "<TD>" & kakeru & "</TD>" & "<TD>" & cols(3) & "/" & cols(4) & "=" & cols(5) & ZeiLabel1 & "<br>" & cols(11) & "/" & cols(4) & "=" & cols(5) & ZeiLabel2 & "</TD>" & "</TR>"
                Next

                ' Output mode replaces any earlier content of File5 with the new page.
                FileOpen(2, File5, OpenMode.Output, OpenAccess.Default, OpenShare.Default)
                PrintLine(2, "<HTML>")
                PrintLine(2, "<HEAD>")
                PrintLine(2, "<META http-equiv=""Content-Type"" content=""text/html; charset=Shift_JIS"">")
                PrintLine(2, "<META http-equiv=""Content-Style-Type"" content=""text/css"">")
                PrintLine(2, "<meta http-equiv=""X-UA-Compatible"" content=""IE=edge"">")
                PrintLine(2, "<TITLE>包材等一覧</TITLE>")
                PrintLine(2, "</HEAD>")
                PrintLine(2, "<BODY style=""font-family: 'メイリオ';"">")
                PrintLine(2, "<CENTER style='margin-bottom:5px;'><FONT size=+3>包材等一覧</FONT></CENTER>")
                PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                PrintLine(2, "<TR bgcolor=#0080ff style='font-weight:bold;'>" & "<TD><FONT color=#ffffff>通し番号</FONT></TD>" & "<TD><FONT color=#ffffff>ID</FONT></TD>" & "<TD><FONT color=#ffffff>包材等名</FONT></TD>" & "<TD nowrap><FONT color=#ffffff>ホウザイトウメイ</FONT></TD>" & "<TD nowrap><FONT color=#ffffff>税率(%)</FONT></TD>" & "<TD><FONT color=#ffffff>価格(円/個or枚=g)</FONT></TD>" & "</TR>")
                ' Print adds no line break, so all rows are written as a single line between the
                ' header row and the closing tags.
                Print(2, RowsHtml)
                PrintLine(2, "</TBODY></TABLE>")
                PrintLine(2, "<HR>")
                PrintLine(2, "</BODY></HTML>")
                ' Displays the generated page in the form's embedded browser.
                WebBrowser1.Navigate(File5)
            Catch ex As Exception
                ' Any error while reading, converting or writing ends here. The message is shown,
                ' the status text cleared and the bar hidden, and the Finally still closes both
                ' file numbers.
                MsgBox(ex.Message)
                ToolStripStatusLabel1.Text = ""
                ToolStripProgressBar1.Visible = False
                Exit Sub
            Finally
                ' Runs on every exit path, including the two early Exit Sub returns, so neither
                ' file number stays open for the next call.
                FileClose(1)
                FileClose(2)
            End Try
            ToolStripStatusLabel1.Text = "原材料一覧が表示されました"
            ToolStripProgressBar1.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
