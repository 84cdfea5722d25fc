' Builds an HTML table of raw-material records from the comma-separated file named by File, writes
' it to File5 and shows it in WebBrowser1, alongside two handlers that open local help pages in
' the same browser. The list handler sorts each record into ComboBox1 or ComboBox6 by whether
' field 6 is blank, then copies both lists into ComboBox5 so that records with field 6 come first.
' It then formats each ComboBox5 entry into one table row. File, File5, StrBuff and Config1 are
' form members shared with the rest of the class, and the progress bar and status label give the
' user feedback.
Option Explicit On
Option Strict On
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The progress bar is stepped from 1 up to its maximum of 5 before any file work starts, so it
    ''' already shows full while the list is being built.
    ''' </summary>
    Private Sub 原材料一覧ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 原材料一覧ToolStripMenuItem.Click
        Try
            '原材料一覧

            Me.ToolStripStatusLabel1.Text = ""
            Me.ToolStripProgressBar1.Visible = True
            Me.ToolStripProgressBar1.Minimum = 1
            Me.ToolStripProgressBar1.Maximum = 5
            Me.ToolStripProgressBar1.Value = 1
            Me.ToolStripProgressBar1.Step = 1
            Me.ToolStripStatusLabel1.Text = "計算しています..."
            Me.ToolStripProgressBar1.PerformStep()
            Me.ToolStripProgressBar1.PerformStep()
            Me.ToolStripProgressBar1.PerformStep()
            Me.ToolStripProgressBar1.PerformStep()

            ' bString collects every table row before the page is written. EOF2 and NoSource act
            ' as flags that hold "yes" when the source file is empty or missing.
            Dim bString As String = ""
            Dim EOF2 As String = ""
            Dim NoSource As String = ""
            Dim RowNo As Integer = 0

            Try
                If My.Computer.FileSystem.FileExists(File) Then
                    FileOpen(1, File, OpenMode.Input)
                    ' An empty file is detected before the loop, because the loop body would never
                    ' run and the page would otherwise be written with no rows.
                    If EOF(1) Then
                        EOF2 = "yes"
                    End If
                    Me.ComboBox1.Items.Clear()
                    Me.ComboBox6.Items.Clear()
                    ' Each line needs at least 38 comma-separated fields (index 37). A shorter
                    ' line makes the indexing throw, and the inner Catch then reports it.
                    Do Until EOF(1)
                        StrBuff = LineInput(1)
                        Dim result() As String = Split(StrBuff, ",")

                        If result(6) <> "" Then
                            ' Entries are rebuilt with field 6 first, then fields 0–5, then 11–37,
                            ' and fields 7–10 are dropped. In the rebuilt entry, indices 1–6 are
                            ' the original 0–5, and from index 7 on, index k is the original k+4
                            ' (for example, entry index 25 is original field 29).
                            ComboBox1.Items.Add(result(6) & "," & result(0) & "," & result(1) & "," & result(2) & "," & result(3) & "," & result(4) & "," & result(5) & "," & result(11) & "," & result(12) & "," & result(13) & "," & result(14) & "," & result(15) & "," & result(16) & "," & result(17) & "," & result(18) & "," & result(19) & "," & result(20) & "," & result(21) & "," & result(22) & "," & result(23) & "," & result(24) & "," & result(25) & "," & result(26) & "," & result(27) & "," & result(28) & "," & result(29) & "," & result(30) & "," & result(31) & "," & result(32) & "," & result(33) & "," & result(34) & "," & result(35) & "," & result(36) & "," & result(37))
                        Else
                            ComboBox6.Items.Add(result(6) & "," & result(0) & "," & result(1) & "," & result(2) & "," & result(3) & "," & result(4) & "," & result(5) & "," & result(11) & "," & result(12) & "," & result(13) & "," & result(14) & "," & result(15) & "," & result(16) & "," & result(17) & "," & result(18) & "," & result(19) & "," & result(20) & "," & result(21) & "," & result(22) & "," & result(23) & "," & result(24) & "," & result(25) & "," & result(26) & "," & result(27) & "," & result(28) & "," & result(29) & "," & result(30) & "," & result(31) & "," & result(32) & "," & result(33) & "," & result(34) & "," & result(35) & "," & result(36) & "," & result(37))

                        End If
                    Loop
                Else
                    NoSource = "yes"
                End If
                ' Exit Sub inside the Try still runs the Finally block, so file number 1 is closed
                ' on this path too.
                If NoSource = "yes" Then
                    MsgBox("原材料が登録されていません。", vbOKOnly, "お知らせ")
                    Me.ToolStripProgressBar1.Visible = False
                    Exit Sub

                End If
                If EOF2 = "yes" Then
                    MsgBox("原材料が登録されていません。", vbOKOnly, "お知らせ")
                    Me.ToolStripProgressBar1.Visible = False
                    Exit Sub
                End If
                Me.ComboBox5.Items.Clear()

                Dim item As String = ""

                ' ComboBox5 is refilled in a fixed order, ComboBox1 entries and then ComboBox6
                ' entries, and that order becomes the row order of the table.
                For Each item In Me.ComboBox1.Items
                    Me.ComboBox5.Items.Add(item)
                Next
                For Each item In Me.ComboBox6.Items
                    Me.ComboBox5.Items.Add(item)
                Next
                Dim i1 As Integer = 0

                ' i1 is the 1-based serial number shown in the first column. RowNo counts the same
                ' rows and only drives the stripe colour, so even rows are grey and odd rows are
                ' white.
                For Each item In Me.ComboBox5.Items
                    i1 += 1
                    Dim result() As String = Split(item, ",")

                    ' Blank fields 3–12 and 14–23 are shown as a small "not entered" marker. Field
                    ' 13, the category column, is printed as is even when blank.
                    If result(3) = "" Then
                        result(3) = "<SMALL>未入力</SMALL>"
                    End If
                    If result(4) = "" Then
                        result(4) = "<SMALL>未入力</SMALL>"
                    End If
                    If result(5) = "" Then
                        result(5) = "<SMALL>未入力</SMALL>"
                    End If
                    If result(6) = "" Then
                        result(6) = "<SMALL>未入力</SMALL>"
                    End If
                    If result(7) = "" Then
                        result(7) = "<SMALL>未入力</SMALL>"
                    End If
                    If result(8) = "" Then
                        result(8) = "<SMALL>未入力</SMALL>"
                    End If
                    If result(9) = "" Then
                        result(9) = "<SMALL>未入力</SMALL>"
                    End If
                    If result(10) = "" Then
                        result(10) = "<SMALL>未入力</SMALL>"
                    End If
                    If result(11) = "" Then
                        result(11) = "<SMALL>未入力</SMALL>"
                    End If
                    If result(12) = "" Then
                        result(12) = "<SMALL>未入力</SMALL>"
                    End If
                    If result(14) = "" Then
                        result(14) = "<SMALL>未入力</SMALL>"
                    End If
                    If result(15) = "" Then
                        result(15) = "<SMALL>未入力</SMALL>"
                    End If
                    If result(16) = "" Then
                        result(16) = "<SMALL>未入力</SMALL>"
                    End If
                    If result(17) = "" Then
                        result(17) = "<SMALL>未入力</SMALL>"
                    End If
                    If result(18) = "" Then
                        result(18) = "<SMALL>未入力</SMALL>"
                    End If
                    If result(19) = "" Then
                        result(19) = "<SMALL>未入力</SMALL>"
                    End If
                    If result(20) = "" Then
                        result(20) = "<SMALL>未入力</SMALL>"
                    End If
                    If result(21) = "" Then
                        result(21) = "<SMALL>未入力</SMALL>"
                    End If
                    If result(22) = "" Then
                        result(22) = "<SMALL>未入力</SMALL>"
                    End If
                    If result(23) = "" Then
                        result(23) = "<SMALL>未入力</SMALL>"
                    End If
                    ' Field 24 is the yield. A value such as "80" becomes "80%", and a blank is
                    ' treated as full yield and shown as "100%".
                    If result(24) <> "" Then
                        result(24) = result(24) & "%"
                    Else
                        result(24) = "100%"
                    End If
                    If result(25) <> "" Then
                        ' CDec throws on non-numeric text, which ends the whole list through the
                        ' inner Catch. AwayFromZero rounds 12.345 to 12.35, where the default
                        ' banker's rounding would give 12.34.
                        Dim price25 As Decimal = CDec(result(25))
                        result(25) = CStr(Math.Round(price25, 2, MidpointRounding.AwayFromZero))
                    Else
                        result(25) = "<small>未計算</small>"
                    End If

                    Dim result26 As String = ""

                    If result(26) <> "" Then
                        ' The tax rate is stored as a fraction and shown as a percentage, so
                        ' "0.08" becomes "8%". It is kept in a separate variable because
                        ' result(26) is not reused.
                        result26 = CStr(CDbl(result(26)) * 100) & "%"
                    Else
                        result26 = "未入力"
                    End If
                    If result(27) <> "" Then
                        Dim price27 As Decimal = CDec(result(27))
                        result(27) = CStr(Math.Round(price27, 2, MidpointRounding.AwayFromZero))
                    Else
                        result(27) = "<small>未計算</small>"
                    End If
                    If result(28) <> "" Then
                        Dim price28 As Decimal = CDec(result(28))
                        result(28) = CStr(Math.Round(price28, 2, MidpointRounding.AwayFromZero))
                    Else
                        result(28) = "<small>未計算</small>"
                    End If

                    Dim TaxYN As String = ""
                    Dim TaxYN2 As String = ""
                    ' A blank Config1 or "税抜き" labels the first price line as tax-excluded and the
                    ' second as tax-included, and "税込み" swaps them. Any other value leaves both
                    ' labels empty.
                    If Config1 = "税抜き" Or Config1 = "" Then
                        TaxYN = "<small> (税抜き)</small>"
                        TaxYN2 = "<small> (税込み)</small>"
                    ElseIf Config1 = "税込み" Then
                        TaxYN = "<small> (税込み)</small>"
                        TaxYN2 = "<small> (税抜き)</small>"
                    End If

                    RowNo = RowNo + 1
                    Dim RowColor As String
                    If RowNo Mod 2 = 0 Then
                        RowColor = "#cccccc"
                    Else
                        RowColor = "#ffffff"
                    End If
                    ' Each row has 17 cells, matching the 17 header cells in order. The two price
                    ' cells each show two prices over the unit in field 4, such as field 3 and
                    ' field 25, and the nutrient cells pair adjacent fields as value/unit.
                    bString = bString & "<TR bgcolor=" & RowColor & ">" & _
                            "<TD>" & i1 & "</TD>" & _
                            "<TD>" & result(1) & "</TD>" & _
                            "<TD>" & result(2) & "</TD>" & _
                            "<TD>" & result(13) & "</TD>" & _
                            "<TD>" & result(24) & "</TD>" & _
                            "<TD>" & result(3) & "/" & result(4) & TaxYN & "<br>" & result(25) & "/" & result(4) & TaxYN2 & "</TD>" & _
                            "<TD>" & result(27) & "/" & result(4) & TaxYN & "<br>" & result(28) & "/" & result(4) & TaxYN2 & "</TD>" & _
                            "<TD>" & result26 & "</TD>" & _
                            "<TD>" & result(5) & "/" & result(6) & "</TD>" & _
                            "<TD>" & result(7) & "/" & result(8) & "</TD>" & _
                            "<TD>" & result(9) & "/" & result(10) & "</TD>" & _
                            "<TD>" & result(11) & "/" & result(12) & "</TD>" & _
                            "<TD>" & result(14) & "/" & result(15) & "</TD>" & _
                            "<TD>" & result(16) & "/" & result(17) & "</TD>" & _
                            "<TD>" & result(18) & "/" & result(19) & "</TD>" & _
                            "<TD>" & result(20) & "/" & result(21) & "</TD>" & _
                            "<TD>" & result(22) & "/" & result(23) & "</TD>" & _
                            "</TR>"

                Next

                ' File5 is overwritten on every run. The meta tag declares Shift_JIS, so the page
                ' reads correctly only where FileOpen's default text encoding is Shift_JIS.
                FileOpen(2, File5, OpenMode.Output)
                PrintLine(2, "<HTML>")
                PrintLine(2, "<HEAD>")
                PrintLine(2, "<META http-equiv=""Content-Type"" content=""text/html; charset=Shift_JIS"">")
                PrintLine(2, "<META http-equiv=""Content-Style-Type"" content=""text/css"">")
                PrintLine(2, "<meta http-equiv=""X-UA-Compatible"" content=""IE=edge"">")


                PrintLine(2, "<TITLE>原材料一覧</TITLE>")
                PrintLine(2, "</HEAD>")
                PrintLine(2, "<BODY style=""font-family: 'メイリオ';"">")
                PrintLine(2, "<CENTER style='margin-bottom:5px;'><FONT size=+3>原材料一覧</FONT></CENTER>")

                PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                PrintLine(2, "<TR bgcolor=#0080ff style='font-weight:bold;'><TD><FONT color=#ffffff>通し番号</FONT></TD><TD><FONT color=#ffffff>ID</FONT></TD><TD><FONT color=#ffffff>原材料名</FONT></TD><TD nowrap><FONT color=#ffffff>分類</FONT></TD><TD><FONT color=#ffffff>歩留まり</FONT></TD><TD><FONT color=#ffffff>価格(円/g)</FONT></TD><TD><FONT color=#ffffff>可食部価格(円/g)</FONT></TD><TD><FONT color=#ffffff>税率(%)</FONT></TD><TD><FONT color=#ffffff>熱量(kcal/g)</FONT></TD><TD><FONT color=#ffffff>脂質(g/g)</FONT></TD><TD><FONT color=#ffffff>食物繊維総量(g/g)</FONT></TD><TD><FONT color=#ffffff>食塩相当量(g/g)</FONT></TD><TD><FONT color=#ffffff>蛋白質(g/g)</FONT></TD><TD><FONT color=#ffffff>炭水化物(g/g)</FONT></TD><TD><FONT color=#ffffff>予備項目1(g/g)</FONT></TD><TD><FONT color=#ffffff>予備項目2(g/g)</FONT></TD><TD><FONT color=#ffffff>予備項目3(g/g)</FONT></TD></TR>")

                ' Print is used rather than PrintLine, so all rows go out as one unbroken run of
                ' text before the closing table tag.
                Print(2, bString)
                PrintLine(2, "</TBODY></TABLE>")
                PrintLine(2, "<HR>")
                PrintLine(2, "</BODY></HTML>")
                Me.WebBrowser1.Navigate(File5)

            Catch ex As Exception

                ' This Catch handles file, parsing and conversion errors by showing the message,
                ' clearing the status and hiding the bar. Its Exit Sub skips the success message
                ' below.
                MsgBox(ex.Message)
                Me.ToolStripStatusLabel1.Text = ""
                Me.ToolStripProgressBar1.Visible = False
                Exit Sub
            Finally
                ' Both file numbers are closed on every exit path, including the early exits for a
                ' missing or empty source.
                FileClose(1)
                FileClose(2)
            End Try

            ' This line is reached only when the inner Try finishes without an exception or an
            ' early exit.
            Me.ToolStripStatusLabel1.Text = "原材料一覧が表示されました"
            Me.ToolStripProgressBar1.Visible = False
        Catch ex As Exception
            ' This outer Catch covers failures outside the inner Try, such as the progress bar and
            ' status label setup.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The help path is built from the process's current working directory, not the executable's
    ''' folder. If the directory is a drive root such as "C:\", joining gives "C:\\ヘルプ\...", and
    ''' Replace collapses the doubled backslash to "C:\ヘルプ\...".
    ''' </summary>
    Private Sub インストール方法ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Me.ToolStripStatusLabel1.Text = ""
            ' The status label is cleared a second time here, and only this help handler sets the
            ' "計算しています..." text.
            Me.ToolStripStatusLabel1.Text = ""
            Me.ToolStripProgressBar1.Visible = True
            Me.ToolStripProgressBar1.Minimum = 1
            Me.ToolStripProgressBar1.Maximum = 5
            Me.ToolStripProgressBar1.Value = 1
            Me.ToolStripProgressBar1.Step = 1
            Me.ToolStripProgressBar1.PerformStep()
            Me.ToolStripStatusLabel1.Text = "計算しています..."
            Me.ToolStripProgressBar1.PerformStep()
            Dim helpkai As String
            helpkai = System.IO.Directory.GetCurrentDirectory
            helpkai = helpkai & "\ヘルプ\インストール方法.htm"
            helpkai = Replace(helpkai, "\\", "\")
            Me.ToolStripProgressBar1.PerformStep()
            Me.ToolStripProgressBar1.PerformStep()

            ' Navigate receives a local file path, and the status text below is set right after
            ' the call rather than after the page loads.
            Me.WebBrowser1.Navigate(helpkai)
            Me.ToolStripProgressBar1.PerformStep()
            Me.ToolStripStatusLabel1.Text = "インストール方法が表示されました"
            Me.ToolStripProgressBar1.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This follows the same path-building and progress pattern as the install-guide handler,
    ''' pointing at the usage manual page instead. It shows no working message before navigating.
    ''' </summary>
    Private Sub 使用マニュアルToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Me.ToolStripStatusLabel1.Text = ""
            Me.ToolStripProgressBar1.Visible = True
            Me.ToolStripProgressBar1.Minimum = 1
            Me.ToolStripProgressBar1.Maximum = 5
            Me.ToolStripProgressBar1.Value = 1
            Me.ToolStripProgressBar1.Step = 1
            Me.ToolStripProgressBar1.PerformStep()
            Me.ToolStripProgressBar1.PerformStep()

            Dim helpkai As String
            helpkai = System.IO.Directory.GetCurrentDirectory
            helpkai = helpkai & "\ヘルプ\使用マニュアル.htm"
            ' As in the install-guide handler, this collapses the doubled backslash produced when
            ' the current directory ends in a backslash.
            helpkai = Replace(helpkai, "\\", "\")
            Me.ToolStripProgressBar1.PerformStep()
            Me.ToolStripProgressBar1.PerformStep()

            Me.WebBrowser1.Navigate(helpkai)
            Me.ToolStripProgressBar1.PerformStep()
            Me.ToolStripStatusLabel1.Text = "使用マニュアルが表示されました"
            ' The bar is hidden only on success. If an exception is caught, the bar stays visible
            ' because the Catch only shows the message.
            Me.ToolStripProgressBar1.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
