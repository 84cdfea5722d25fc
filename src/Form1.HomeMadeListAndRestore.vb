' Handles several menu commands on the main form. The list command reads comma-separated
' ingredient lines from File6 and sorts them into ComboBox1 (field 2 set) and ComboBox6 (field 2
' empty). It merges both into ComboBox5, then writes an HTML table to File8 and shows it in
' WebBrowser1. The restore command replaces the Dir directory with a copy of BackUpDir after two
' confirmations. The remaining handlers open two URLs, show Form18, or check one of five view-mode
' menu items and redraw through ListBox1_SelectedIndexChanged. Shared state used here includes
' File6, File8, Dir, BackUpDir, Config1, StrBuff2 and VB file numbers 12 and 2.
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.FileIO

Imports System.IO.Compression
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the ingredient list on every click. Each File6 line is split on commas and must
    ''' have at least 43 fields, because indexes up to 42 are read. A shorter line throws, and the
    ''' inner Catch shows the message. Values themselves cannot contain commas, since a plain Split
    ''' would shift every later field. The progress bar is already at its maximum before any reading
    ''' starts.
    ''' </summary>
    Private Sub 自家製原材料一覧ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 自家製原材料一覧ToolStripMenuItem.Click
        Try
            ToolStripStatusLabel1.Text = ""

            ToolStripProgressBar1.Visible = True
            ToolStripProgressBar1.Minimum = 1
            ToolStripProgressBar1.Maximum = 5
            ToolStripProgressBar1.Value = 1
            ToolStripProgressBar1.Step = 1

            ToolStripStatusLabel1.Text = "計算しています..."
            ' Minimum 1 plus four steps of 1 reaches Maximum 5, so the bar shows full while the
            ' file is processed.
            ToolStripProgressBar1.PerformStep()
            ToolStripProgressBar1.PerformStep()
            ToolStripProgressBar1.PerformStep()
            ToolStripProgressBar1.PerformStep()

            ' RowsHtml collects the table rows. The two flags record why no list can be produced.
            Dim RowsHtml As String = ""
            Dim FileEmpty As String = ""
            Dim FileMissing As String = ""

            Dim Mei2 As String

            ' Counts rendered rows and drives the alternating row colours. It moves in step with
            ' NumHyoji.
            Dim NumColor As Integer = 0

            Try

                If My.Computer.FileSystem.FileExists(File6) Then

                    ' File number 12 stays open until the inner Finally, which closes it on every
                    ' exit path, including the early Exit Subs below.
                    FileOpen(12, File6, OpenMode.Input)
                    ' EOF before any read means the file has no lines, so it is treated the same
                    ' as a missing file.
                    If EOF(12) Then
                        FileEmpty = "yes"
                    End If

                    ' The combos are cleared only when File6 exists. When the file is missing,
                    ' they keep whatever an earlier run put in them.
                    Me.ComboBox1.Items.Clear()
                    Me.ComboBox6.Items.Clear()

                    Do Until EOF(12)

                        StrBuff2 = LineInput(12)
                        ' Repacks each line into a 34-field string. Display index 0 is raw 2, 1 is
                        ' raw 0, 2 is raw 1, 3 is raw 10, 4 is raw 11, 5–12 are raw 15–22, 13 is
                        ' raw 13, and 14–33 are raw 23–42. The display loop below uses these
                        ' display indexes, not the raw ones.
                        Dim fields As String() = Split(StrBuff2, ",")

                        If fields(2) <> "" Then
                            Me.ComboBox1.Items.Add(fields(2) & "," & fields(0) & "," & fields(1) & "," & fields(10) & "," & fields(11) & "," _
                & fields(15) & "," & fields(16) & "," & fields(17) & "," & fields(18) & "," & fields(19) & "," & fields(20) & "," & fields(21) & "," & fields(22) & "," _
                & fields(13) & "," & fields(23) & "," & fields(24) & "," & fields(25) & "," & fields(26) & "," & fields(27) & "," & fields(28) & "," & fields(29) & "," _
                & fields(30) & "," & fields(31) & "," & fields(32) & "," & fields(33) & "," & fields(34) & "," & fields(35) & "," & fields(36) & "," & fields(37) & "," _
                & fields(38) & "," & fields(39) & "," & fields(40) & "," & fields(41) & "," & fields(42))
                        Else
                            ' Same 34-field layout as the ComboBox1 branch, so both lists can be
                            ' read by one loop later.
                            Me.ComboBox6.Items.Add(fields(2) & "," & fields(0) & "," & fields(1) & "," & fields(10) & "," & fields(11) & "," _
& fields(15) & "," & fields(16) & "," & fields(17) & "," & fields(18) & "," & fields(19) & "," & fields(20) & "," & fields(21) & "," & fields(22) & "," _
& fields(13) & "," & fields(23) & "," & fields(24) & "," & fields(25) & "," & fields(26) & "," & fields(27) & "," & fields(28) & "," & fields(29) & "," _
& fields(30) & "," & fields(31) & "," & fields(32) & "," & fields(33) & "," & fields(34) & "," & fields(35) & "," & fields(36) & "," & fields(37) & "," _
& fields(38) & "," & fields(39) & "," & fields(40) & "," & fields(41) & "," & fields(42))
                        End If

                    Loop

                Else
                    FileMissing = "yes"
                End If

                ' FileMissing marks a missing file and FileEmpty marks an empty one. Both show the same
                ' message.
                If FileMissing = "yes" Then
                    MsgBox("自家製原材料が登録されていません。", MsgBoxStyle.OkOnly, "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    ' Exit Sub here still runs the inner Finally, so file number 12 is closed.
                    Exit Sub

                End If

                If FileEmpty = "yes" Then

                    MsgBox("自家製原材料が登録されていません。", MsgBoxStyle.OkOnly, "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    Exit Sub

                End If

                ' ComboBox5 receives all ComboBox1 items and then all ComboBox6 items. Rows with
                ' raw field 2 set are therefore always numbered before rows without it.
                Me.ComboBox5.Items.Clear() '初期化

                Mei2 = ""
                For Each Mei2 In Me.ComboBox1.Items
                    Me.ComboBox5.Items.Add(Mei2)
                Next
                For Each Mei2 In Me.ComboBox6.Items
                    Me.ComboBox5.Items.Add(Mei2)
                Next

                Dim RecipeURIkakaku As Decimal
                Dim RecipeURIeiyou As Decimal

                Dim NumHyoji As Integer = 0
                ' Each pass turns one repacked string into one table row. NumHyoji gives the
                ' running number in the first column.
                For Each Mei1 As String In Me.ComboBox5.Items '一覧表示

                    NumHyoji = NumHyoji + 1

                    Dim fields As String() = Split(Mei1, ",")

                    ' Numeric columns follow one pattern. An empty value becomes the small 計算不可
                    ' marker. Otherwise the value goes through Decimal, is rounded to 2 places
                    ' (halves away from zero), and then through Double to drop trailing zeros. For
                    ' example, "2.104" becomes 2.10, then "2.10", then 2.1, shown as "2.1".
                    ' "0.125" becomes 0.13. CDec and Double.Parse both use the current culture.
                    If fields(3) = "" Then
                        fields(3) = "<SMALL>計算不可</SMALL>"
                    Else
                        RecipeURIkakaku = CDec(fields(3))
                        fields(3) = Math.Round(RecipeURIkakaku, 2, MidpointRounding.AwayFromZero)
                        fields(3) = Double.Parse(fields(3))
                    End If

                    ' Even-numbered display fields from 4 to 12 are unit suffixes. They pass
                    ' through unchanged and are replaced by the marker only when empty.
                    If fields(4) = "" Then fields(4) = "<SMALL>計算不可</SMALL>"

                    If fields(5) = "" Then
                        fields(5) = "<SMALL>計算不可</SMALL>"
                    Else
                        RecipeURIeiyou = CDec(fields(5))
                        fields(5) = Math.Round(RecipeURIeiyou, 2, MidpointRounding.AwayFromZero)
                        fields(5) = Double.Parse(fields(5))
                    End If
                    If fields(6) = "" Then fields(6) = "<SMALL>計算不可</SMALL>"

                    If fields(7) = "" Then
                        fields(7) = "<SMALL>計算不可</SMALL>"
                    Else
                        RecipeURIeiyou = CDec(fields(7))
                        fields(7) = Math.Round(RecipeURIeiyou, 2, MidpointRounding.AwayFromZero)
                        fields(7) = Double.Parse(fields(7))
                    End If
                    If fields(8) = "" Then fields(8) = "<SMALL>計算不可</SMALL>"

                    If fields(9) = "" Then
                        fields(9) = "<SMALL>計算不可</SMALL>"
                    Else
                        RecipeURIeiyou = CDec(fields(9))
                        fields(9) = Math.Round(RecipeURIeiyou, 2, MidpointRounding.AwayFromZero)
                        fields(9) = Double.Parse(fields(9))
                    End If
                    If fields(10) = "" Then fields(10) = "<SMALL>計算不可</SMALL>"

                    If fields(11) = "" Then
                        fields(11) = "<SMALL>計算不可</SMALL>"
                    Else
                        RecipeURIeiyou = CDec(fields(11))
                        fields(11) = Math.Round(RecipeURIeiyou, 2, MidpointRounding.AwayFromZero)
                        fields(11) = Double.Parse(fields(11))
                    End If
                    If fields(12) = "" Then fields(12) = "<SMALL>計算不可</SMALL>"


                    ' Field 13, the category, is skipped here and shown as-is. Fields 14–23 repeat
                    ' the value/suffix pattern for the second group of columns.
                    If fields(14) = "" Then
                        fields(14) = "<SMALL>計算不可</SMALL>"
                    Else
                        RecipeURIkakaku = CDec(fields(14))
                        fields(14) = Math.Round(RecipeURIkakaku, 2, MidpointRounding.AwayFromZero)
                        fields(14) = Double.Parse(fields(14))
                    End If

                    If fields(15) = "" Then fields(15) = "<SMALL>計算不可</SMALL>"

                    If fields(16) = "" Then
                        fields(16) = "<SMALL>計算不可</SMALL>"
                    Else
                        RecipeURIeiyou = CDec(fields(16))
                        fields(16) = Math.Round(RecipeURIeiyou, 2, MidpointRounding.AwayFromZero)
                        fields(16) = Double.Parse(fields(16))
                    End If
                    If fields(17) = "" Then fields(17) = "<SMALL>計算不可</SMALL>"

                    If fields(18) = "" Then
                        fields(18) = "<SMALL>計算不可</SMALL>"
                    Else
                        RecipeURIeiyou = CDec(fields(18))
                        fields(18) = Math.Round(RecipeURIeiyou, 2, MidpointRounding.AwayFromZero)
                        fields(18) = Double.Parse(fields(18))
                    End If

                    If fields(19) = "" Then fields(19) = "<SMALL>計算不可</SMALL>"

                    If fields(20) = "" Then
                        fields(20) = "<SMALL>計算不可</SMALL>"
                    Else
                        RecipeURIeiyou = CDec(fields(20))
                        fields(20) = Math.Round(RecipeURIeiyou, 2, MidpointRounding.AwayFromZero)
                        fields(20) = Double.Parse(fields(20))
                    End If
                    If fields(21) = "" Then fields(21) = "<SMALL>計算不可</SMALL>"

                    If fields(22) = "" Then
                        fields(22) = "<SMALL>計算不可</SMALL>"
                    Else
                        RecipeURIeiyou = CDec(fields(22))
                        fields(22) = Math.Round(RecipeURIeiyou, 2, MidpointRounding.AwayFromZero)
                        fields(22) = Double.Parse(fields(22))
                    End If
                    If fields(23) = "" Then fields(23) = "<SMALL>計算不可</SMALL>"

                    ' Field 24 (raw 37) is the finish-weight ratio. A value such as "85" is shown
                    ' as "85%". An empty value defaults to "100%" rather than the marker.
                    If fields(24) <> "" Then
                        fields(24) = fields(24) & "%"
                    Else
                        fields(24) = "100%"
                    End If

                    ' Field 25 (raw 38) is the second price, shown under the first price with the
                    ' same suffix from field 4.
                    If fields(25) = "" Then
                        fields(25) = "<SMALL>計算不可</SMALL>"
                    Else
                        RecipeURIeiyou = CDec(fields(25))
                        fields(25) = Math.Round(RecipeURIeiyou, 2, MidpointRounding.AwayFromZero)
                        fields(25) = Double.Parse(fields(25))
                    End If


                    Dim ZeiLabel1 As String = ""
                    Dim ZeiLabel2 As String = ""
                    ' When Config1 is "税抜き" or empty, ZeiLabel1 holds the 税抜き label and goes
                    ' on the first price line (display field 3). ZeiLabel2 goes on the second
                    ' line (display field 25). Both lines share the suffix in field 4. Any other
                    ' Config1 value leaves both labels empty.
                    If Config1 = "税抜き" Or Config1 = "" Then
                        ZeiLabel1 = " (税抜き)"
                        ZeiLabel2 = " (税込み)"
                    ElseIf Config1 = "税込み" Then
                        ZeiLabel1 = " (税込み)"
                        ZeiLabel2 = " (税抜き)"
                    End If

                    Dim Color1 As String
                    NumColor = NumColor + 1
                    ' The first row is white, the second grey, and so on. The header row is blue.
                    If NumColor Mod 2 = 0 Then
                        Color1 = "#cccccc"
                    Else
                        Color1 = "#ffffff"
                    End If
                    ' Builds 15 cells to match the 15 header columns. Field text is inserted
                    ' without HTML escaping, which is what lets the SMALL marker render as markup.
                    ' RowsHtml grows by string concatenation, one row per item.
                    RowsHtml = RowsHtml & "<TR bgcolor=" & Color1 & ">" _
& "<TD>" & NumHyoji & "</TD><TD>" & fields(1) & "</TD><TD>" & fields(2) & "</TD><TD>" & fields(13) & "</TD><TD>" & fields(24) & "</TD><TD>" & fields(3) & "/" & fields(4) & ZeiLabel1 & "<br>" & fields(25) & "/" & fields(4) & ZeiLabel2 & "</TD><TD>" & fields(5) & "/" & fields(6) & "</TD><TD>" & fields(7) & "/" & fields(8) & "</TD><TD>" & fields(9) & "/" & fields(10) & "</TD><TD>" & fields(11) & "/" & fields(12) & "</TD><TD>" & fields(14) & "/" & fields(15) & "</TD><TD>" & fields(16) & "/" & fields(17) & "</TD><TD>" & fields(18) & "/" & fields(19) & "</TD><TD>" & fields(20) & "/" & fields(21) & "</TD><TD>" & fields(22) & "/" & fields(23) & "</TD>" _
                   & "</TR>"

                Next

                ' OpenMode.Output creates or truncates File8, so each click replaces the previous
                ' page.
                FileOpen(2, File8, OpenMode.Output)

                PrintLine(2, "<HTML>")
                PrintLine(2, "<HEAD>")
                PrintLine(2, "<META http-equiv=""Content-Type"" content=""text/html; charset=Shift_JIS"">")
                PrintLine(2, "<META http-equiv=""Content-Style-Type"" content=""text/css"">")
                PrintLine(2, "<meta http-equiv=""X-UA-Compatible"" content=""IE=edge"">")
                PrintLine(2, "<TITLE>自家製原材料一覧</TITLE>")
                PrintLine(2, "</HEAD>")
                PrintLine(2, "<BODY style=""font-family: 'メイリオ';"">")
                PrintLine(2, "<CENTER style='margin-bottom:5px;'><FONT size=+3>自家製原材料一覧</FONT></CENTER>")
                PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                ' Column order here must match the cell order built into RowsHtml above. Changing
                ' one without the other misaligns the table.
                PrintLine(2, "<TR bgcolor=#0080ff style='font-weight:bold;'><TD><FONT color=#ffffff>通し番号</FONT></TD><TD><FONT color=#ffffff>ID</FONT></TD><TD><FONT color=#ffffff>自家製原材料名</FONT></TD><TD nowrap><FONT color=#ffffff>分類</FONT></TD><TD><FONT color=#ffffff>仕上り重量比</FONT></TD><TD><FONT color=#ffffff>価格(円/g)</FONT></TD><TD><FONT color=#ffffff>熱量(kcal/g)</FONT></TD><TD><FONT color=#ffffff>脂質(g/g)</FONT></TD><TD><FONT color=#ffffff>食物繊維総量(g/g)</FONT></TD><TD><FONT color=#ffffff>食塩相当量(g/g)</FONT></TD><TD><FONT color=#ffffff>蛋白質(g/g)</FONT></TD><TD><FONT color=#ffffff>炭水化物(g/g)</FONT></TD><TD><FONT color=#ffffff>予備項目1(g/g)</FONT></TD><TD><FONT color=#ffffff>予備項目2(g/g)</FONT></TD><TD><FONT color=#ffffff>予備項目3(g/g)</FONT></TD></TR>")

                '間の表の部分
                Print(2, RowsHtml)

                PrintLine(2, "</TBODY></TABLE>")
                PrintLine(2, "<HR>")
                PrintLine(2, "</BODY></HTML>")
                ' The browser is pointed at the file path itself. File number 2 is closed
                ' afterwards, in the Finally block.
                WebBrowser1.Navigate(File8)

            Catch ex As Exception
                ' On any failure, the status is cleared and the sub exits, so the success status
                ' below is reached only when the page was fully written.
                MsgBox(ex.Message)
                ToolStripStatusLabel1.Text = ""
                ToolStripProgressBar1.Visible = False
                Exit Sub
            Finally
                ' Both file numbers are closed whether the page was built, the file was missing or
                ' empty, or an exception occurred.
                FileClose(12)
                FileClose(2)
            End Try

            ToolStripStatusLabel1.Text = "自家製原材料一覧が表示されました"
            ToolStripProgressBar1.Visible = False

            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub 使用マニュアルMToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 使用マニュアルMToolStripMenuItem.Click
        ToolStripStatusLabel1.Text = ""
        ' Process.Start with a URL string opens it through the shell's default handler.
        System.Diagnostics.Process.Start(Manual_Url)
    End Sub

    Private Sub ライセンス購入ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ライセンス購入ToolStripMenuItem.Click
        ToolStripStatusLabel1.Text = ""
        System.Diagnostics.Process.Start(Bl_Url)
    End Sub

    ''' <summary>
    ''' Restores by deleting Dir and copying BackUpDir in its place. It asks first whether to
    ''' restore at all, and again after BackUpDir is found. The outer Finally clears the status and
    ''' hides the bar on every path. That includes after a successful restore, so the completion
    ''' status set below is blanked right away and only the message box remains.
    ''' </summary>
    Private Sub バックアップデータに復元ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles バックアップデータに復元ToolStripMenuItem.Click
        Try

            ToolStripStatusLabel1.Text = ""

            ToolStripProgressBar1.Visible = True
            ToolStripProgressBar1.Minimum = 1
            ToolStripProgressBar1.Maximum = 5
            ToolStripProgressBar1.Value = 1
            ToolStripProgressBar1.Step = 1

            ToolStripProgressBar1.PerformStep()
            ToolStripStatusLabel1.Text = "バックアップデータに復元する準備が完了しました..."

            ' Answering No here skips all file operations.
            If MsgBox("最後にバックアップしたデータの状態に戻しますか？" & vbCrLf & vbCrLf & "このコマンドを実行すると、最後にデータのバックアップを行った時点の状態に戻すことができます。しかし、現在のデータは上書きされ、元に戻すことはできません。", MsgBoxStyle.YesNo, "バックアップデータへの復元") = MsgBoxResult.Yes Then

                ToolStripStatusLabel1.Text = "バックアップデータに復元しています..."
                ToolStripProgressBar1.PerformStep()

                ' Without a backup directory, nothing is deleted. The user is told no backup
                ' exists yet.
                If My.Computer.FileSystem.DirectoryExists(BackUpDir) Then

                    If MsgBox("現在のデータを破棄して、バックアップデータを復元します。よろしいですか？", MsgBoxStyle.YesNo, "バックアップデータへの復元") = MsgBoxResult.Yes Then
                        ' Deletion is attempted only when Dir exists, since DeleteDirectory fails
                        ' on a missing directory. Files go to the Recycle Bin. With
                        ' UICancelOption.DoNothing, a cancelled delete raises no error and leaves
                        ' Dir in place.
                        If My.Computer.FileSystem.DirectoryExists(Dir) Then
                            My.Computer.FileSystem.DeleteDirectory(Dir, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        ' Overwrite True lets the copy succeed when Dir still exists, for example
                        ' after a cancelled delete. In that case same-named files are replaced,
                        ' and files absent from the backup remain.
                        My.Computer.FileSystem.CopyDirectory(BackUpDir, Dir, True)

                    Else

                        ToolStripStatusLabel1.Text = ""
                        ToolStripProgressBar1.Visible = False

                        MsgBox("バックアップデータへの復元は行われませんでした", MsgBoxStyle.Exclamation, "お知らせ")
                        Exit Sub
                    End If

                    ToolStripProgressBar1.PerformStep()
                    ToolStripProgressBar1.PerformStep()

                    ToolStripStatusLabel1.Text = "バックアップデータへの復元を完了しました"
                    ToolStripProgressBar1.Visible = False
                    MsgBox("バックアップデータへの復元を完了しました", MsgBoxStyle.Information, "お知らせ")

                    ' Called only after the copy completed without an exception.
                    ShikiGamen()
                Else


                    ' This inner Finally hides the bar before the outer Finally does the same.
                    Try
                        MsgBox("バックアップデータがまだ作成されていません", MsgBoxStyle.OkOnly, "お知らせ")
                        Exit Sub
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    Finally
                        ToolStripStatusLabel1.Text = ""
                        ToolStripProgressBar1.Visible = False
                    End Try

                End If

            Else
                ToolStripStatusLabel1.Text = ""
                ToolStripProgressBar1.Visible = False

            End If

            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ToolStripStatusLabel1.Text = ""
            ToolStripProgressBar1.Visible = False
        End Try
    End Sub

    Private Sub 税抜き税込みToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 税抜き税込みToolStripMenuItem.Click
        Try
            ' Show followed by Activate also brings Form18 to the front when it is already open.
            Form18.Show()
            Form18.Activate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The five view-mode handlers below each check their own item and uncheck the other four.
    ''' After any of them runs, exactly one of the five is checked. The check states are set before
    ''' ListBox1_SelectedIndexChanged is called directly, so the redraw runs with the new mode
    ''' already in place. The menu item's sender and e are passed through, not ListBox1's.
    ''' </summary>
    Private Sub レシピ原価栄養ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles レシピ原価栄養ToolStripMenuItem.Click

        Try
            レシピ原価栄養ToolStripMenuItem.Checked = True
            レシピ原価内訳栄養ToolStripMenuItem.Checked = False
            レシピ栄養内訳ToolStripMenuItem.Checked = False
            食品表示ラベルToolStripMenuItem.Checked = False
            製品データ旧ToolStripMenuItem.Checked = False

            ListBox1_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Selects the recipe cost-breakdown-and-nutrition mode, then redraws the current selection.
    ''' </summary>
    Private Sub レシピ原価内訳栄養ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles レシピ原価内訳栄養ToolStripMenuItem.Click

        Try
            レシピ原価栄養ToolStripMenuItem.Checked = False
            レシピ原価内訳栄養ToolStripMenuItem.Checked = True
            レシピ栄養内訳ToolStripMenuItem.Checked = False
            食品表示ラベルToolStripMenuItem.Checked = False
            製品データ旧ToolStripMenuItem.Checked = False

            ListBox1_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Selects the food-label mode, then redraws the current selection.
    ''' </summary>
    Private Sub 食品表示ラベルToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 食品表示ラベルToolStripMenuItem.Click
        Try
            レシピ原価栄養ToolStripMenuItem.Checked = False
            レシピ原価内訳栄養ToolStripMenuItem.Checked = False
            レシピ栄養内訳ToolStripMenuItem.Checked = False
            食品表示ラベルToolStripMenuItem.Checked = True
            製品データ旧ToolStripMenuItem.Checked = False

            ListBox1_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Selects the recipe nutrition-breakdown mode, then redraws the current selection.
    ''' </summary>
    Private Sub レシピ栄養内訳ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles レシピ栄養内訳ToolStripMenuItem.Click

        Try
            レシピ原価栄養ToolStripMenuItem.Checked = False
            レシピ原価内訳栄養ToolStripMenuItem.Checked = False
            レシピ栄養内訳ToolStripMenuItem.Checked = True
            食品表示ラベルToolStripMenuItem.Checked = False
            製品データ旧ToolStripMenuItem.Checked = False

            ListBox1_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Selects the 製品データ旧 mode, then redraws the current selection. Any exception from the redraw
    ''' is shown in a message box.
    ''' </summary>
    Private Sub 製品データ旧ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 製品データ旧ToolStripMenuItem.Click
        Try
            レシピ原価栄養ToolStripMenuItem.Checked = False
            レシピ原価内訳栄養ToolStripMenuItem.Checked = False
            レシピ栄養内訳ToolStripMenuItem.Checked = False
            食品表示ラベルToolStripMenuItem.Checked = False
            製品データ旧ToolStripMenuItem.Checked = True

            ListBox1_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
