' Handles the form's print, page-setup, preview, exit, help and delete menu commands, and builds a
' product list as an HTML page shown in WebBrowser1. The print commands act on whatever page
' WebBrowser1 currently holds, and two of them first require a selection in ListBox1 or ListBox2.
' The delete commands pass the text before the first comma of the selected line to ItemSakujo or
' GenSakujo. The product list reads every line of File2 and passes the lines through ComboBox1,
' ComboBox6, ComboBox7 and ComboBox5. It calls ItemKeisan for each line in the chosen range and
' writes one table per product to File9, then navigates to that file.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '印刷ダイアログの呼び出し
    Private Sub 印刷ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles 印刷ToolStripMenuItem3.Click
        ' Prints the page already loaded in WebBrowser1, with no check that anything has been
        ' loaded.
        WebBrowser1.ShowPrintDialog()
    End Sub

    'ページ設定の呼び出し
    Private Sub ページ設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ページ設定ToolStripMenuItem.Click
        WebBrowser1.ShowPageSetupDialog()
    End Sub

    '印刷プレビューの呼び出し
    Private Sub プレヴューToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles プレヴューToolStripMenuItem.Click
        WebBrowser1.ShowPrintPreviewDialog()
    End Sub

    Private Sub MenuItem3_Click(sender As Object, e As EventArgs) Handles MenuItem3.Click
        End
    End Sub

    Private Sub 印刷ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 印刷ToolStripMenuItem.Click
        ' With no selection, SelectedItem is Nothing, and VB's late-bound comparison treats that
        ' as equal to an empty string, so no selection also shows the notice; otherwise the loaded
        ' page is printed, not the selected line itself.
        If ListBox2.SelectedItem = "" Then
            MsgBox("原材料が選択されていません", vbInformation, "お知らせ")
        Else
            WebBrowser1.ShowPrintDialog()
        End If

    End Sub

    Private Sub 印刷ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 印刷ToolStripMenuItem1.Click
        ' Same check as the raw-material print, applied to the product list in ListBox1.
        If ListBox1.SelectedItem = "" Then
            MsgBox("製品が選択されていません", vbInformation, "お知らせ")
        Else
            WebBrowser1.ShowPrintDialog()
        End If
    End Sub

    Private Sub オンラインヘルプToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles オンラインヘルプToolStripMenuItem.Click
        ToolStripStatusLabel1.Text = ""
        ' The status text is cleared first; Process.Start then hands Official_Url to the shell,
        ' which opens it with its default handler.
        Process.Start(Official_Url)
    End Sub
    Private Sub 削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 削除ToolStripMenuItem.Click
        Try
            If ListBox1.SelectedItem = "" Then
                MsgBox("製品が選択されていません。", vbInformation, "お知らせ")
            Else
                ' Only the text before the first comma is passed on, e.g. a line "12,Bread,..."
                ' passes "12"; an exception from ItemSakujo lands in the Catch and is shown as a
                ' message.
                ItemSakujo(Split(ListBox1.SelectedItem, ",")(0))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 削除ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 削除ToolStripMenuItem1.Click
        If ListBox2.SelectedItem = "" Then
            MsgBox("原材料が選択されていません。", vbInformation, "お知らせ")
        Else
            Dim b() As String '原材料行分割後格納用
            b = Split(ListBox2.SelectedItem, ",")
            ' A "J" anywhere in the key, not only at its start, sends the user to the
            ' homemade-material command, so this menu never calls GenSakujo for such keys.
            If b(0).Contains("J") Then
                MsgBox("自家製原材料は「自家製原材料の削除」から削除してください。", vbInformation, "お知らせ")
                Exit Sub
            End If
            GenSakujo(b(0))
        End If
    End Sub

    Private Sub 商品一覧ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 商品一覧ToolStripMenuItem.Click
        Try

            ' The notice comes before any work, and processing continues whichever button is
            ' pressed.
            MsgBox("製品一覧は、表示するのに時間がかかる場合があります。", vbOKOnly, "お知らせ")
            ' Both bounds stay 0 if ComboBox4 holds none of the listed texts, so no position
            ' matches and the method ends with the out-of-range notice.
            Dim StrMushimeNo As Integer = 0
            Dim EndMushimeNo As Integer = 0
            If My.Computer.FileSystem.FileExists(File2) = False Then
                MsgBox("製品がひとつも登録されていません。", vbInformation, "お知らせ")
                ToolStripStatusLabel1.Text = ""
                ToolStripProgressBar1.Visible = False
                Exit Sub
            End If
            If ComboBox4.Text = "1-100" Then
                StrMushimeNo = 1
                EndMushimeNo = 100
            End If
            If ComboBox4.Text = "101-200" Then
                StrMushimeNo = 101
                EndMushimeNo = 200
            End If
            If ComboBox4.Text = "201-300" Then
                StrMushimeNo = 201
                EndMushimeNo = 300
            End If
            If ComboBox4.Text = "301-400" Then
                StrMushimeNo = 301
                EndMushimeNo = 400
            End If
            If ComboBox4.Text = "401-500" Then
                StrMushimeNo = 401
                EndMushimeNo = 500
            End If
            If ComboBox4.Text = "501-600" Then
                StrMushimeNo = 501
                EndMushimeNo = 600
            End If
            If ComboBox4.Text = "601-700" Then
                StrMushimeNo = 601
                EndMushimeNo = 700
            End If
            If ComboBox4.Text = "701-800" Then
                StrMushimeNo = 701
                EndMushimeNo = 800
            End If
            If ComboBox4.Text = "801-900" Then
                StrMushimeNo = 801
                EndMushimeNo = 900
            End If
            If ComboBox4.Text = "901-1000" Then
                StrMushimeNo = 901
                EndMushimeNo = 1000
            End If
            ' The last choice is capped at 10000, so lines beyond that position are never written.
            If ComboBox4.Text = "1001-" Then
                StrMushimeNo = 1001
                EndMushimeNo = 10000
            End If
            ''ヘッダーの記述
            FileOpen(2, File9, OpenMode.Output)
            ''文字コードはShift_JISとする
            ''その他Windows規格の<>で囲まれているものは半角文字のタグ、スタイルシート等の記述
            PrintLine(2, "<HTML>")
            PrintLine(2, "<HEAD>")
            ' File number 2 keeps File9 open for output until the Finally blocks close it; this
            ' charset tells WebBrowser1 how to decode the bytes FileOpen writes.
            PrintLine(2, "<META http-equiv=""Content-Type"" content=""text/html; charset=Shift_JIS"">")
            PrintLine(2, "<META http-equiv=""Content-Style-Type"" content=""text/css"">")
            ' Asks the WebBrowser control to use its newest rendering mode instead of a legacy
            ' one.
            PrintLine(2, "<meta http-equiv=""X-UA-Compatible"" content=""IE=edge"">")
            PrintLine(2, "<TITLE>製品一覧</TITLE>")
            PrintLine(2, "</HEAD>")
            PrintLine(2, "<BODY style=""font-family: 'メイリオ';"">")
            PrintLine(2, "<CENTER style='margin-bottom:5px;'><FONT size=+3>製品一覧</FONT></CENTER>")

            Try
                ' File2 is read through file number 10; if it is empty the method ends here, and
                ' the Finally still closes both files, leaving File9 with only the header.
                FileOpen(10, File2, OpenMode.Input)
                If EOF(10) Then
                    MsgBox("製品がひとつも登録されていません。", vbInformation, "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    ToolStripStatusLabel1.Text = ""
                    Exit Sub
                End If
                ' ComboBox1 collects lines whose field 2 is filled and ComboBox6 those where it is
                ' empty; each entry is that field, "<<<" and the whole line, so any ordering the
                ' boxes apply keys on that field first. A line with fewer than three fields throws
                ' and is reported by the Catch.
                ComboBox1.Items.Clear()
                ComboBox6.Items.Clear()

                While Not (EOF(10))
                    StrBuff = LineInput(10)
                    Dim strArr() As String = Split(StrBuff, ",")
                    If strArr(2) <> "" Then
                        ComboBox1.Items.Add(strArr(2) & "<<<" & StrBuff)
                    Else
                        ComboBox6.Items.Add(strArr(2) & "<<<" & StrBuff)
                    End If
                End While
                ' ComboBox7 holds every ComboBox1 entry followed by every ComboBox6 entry, so
                ' lines with an empty field 2 come last.
                ComboBox7.Items.Clear()
                Dim KeyedLine As String = ""
                For Each KeyedLine In ComboBox1.Items
                    ComboBox7.Items.Add(KeyedLine)
                Next
                For Each KeyedLine In ComboBox6.Items
                    ComboBox7.Items.Add(KeyedLine)
                Next

                ComboBox5.Items.Clear()

                Dim strArr2() As String
                For Each KeyedLine In ComboBox7.Items

                    ''分類単位に、そしてそのなかで名前順にソート済みアイテムがcomboboxの7にある
                    strArr2 = Split(KeyedLine, "<<<")
                    ' Element 1 after splitting on "<<<" removes the key, so ComboBox5 holds the
                    ' original File2 lines that drive both loops below.
                    ComboBox5.Items.Add(strArr2(1))
                Next
                Dim ItemNo2 As Integer = 0
                Dim ItemPos As Integer = 0
                Dim existsflag As String = "no"
                Dim tuushiNo As Integer = 0
                Dim strArr3 As String = ""
                Dim strbunkatu() As String
                Dim DispTotalbunrui As String = 0
                Dim ForMax As Integer = 0
                ''登録数をカウントして最大数をカウント
                For Each strArr3 In ComboBox5.Items
                    ' Both branches add one, so ForMax ends as the count of all lines, not only
                    ' those in range; e.g. 250 lines with range 101-200 gives a maximum of 250.
                    ItemNo2 += 1
                    If ItemNo2 >= StrMushimeNo And ItemNo2 <= EndMushimeNo Then
                        ForMax = ForMax + 1
                    Else
                        ForMax = ForMax + 1
                    End If

                Next
                ' The bar starts at 1 and steps once per line, so it spans the whole file;
                ' DoEvents lets the status text paint before the loop occupies the UI thread.
                ToolStripProgressBar1.Visible = True
                ToolStripProgressBar1.Minimum = 1
                ToolStripProgressBar1.Maximum = ForMax
                ToolStripProgressBar1.Value = 1
                ToolStripProgressBar1.Step = 1
                ToolStripStatusLabel1.Visible = True
                ToolStripStatusLabel1.Text = "処理しています..."
                Application.DoEvents()
                For Each strArr3 In ComboBox5.Items
                    ToolStripProgressBar1.PerformStep()
                    ' tuushiNo and ItemPos rise together, so the serial number printed is the
                    ' line's position in ComboBox5, e.g. the first product in range 101-200 shows
                    ' 101.
                    tuushiNo += 1

                    ItemPos += 1
                    If ItemPos >= StrMushimeNo And ItemPos <= EndMushimeNo Then
                        ' ItemKeisan runs before any StShow… or HaigoAll value is read, so the
                        ' table uses what those shared values hold after it handles this line.
                        ItemKeisan(strArr3)
                        existsflag = "yes"

                        strbunkatu = Split(strArr3, ",")

                        '画像のサイズを計算する。横か縦が400をオーバーしていたらサイズを計算する。
                        Dim X1 As Double = 0
                        Dim X2 As Double = 0
                        Dim Xkari As Double = 0
                        Dim YY As Double = 0
                        Dim Ykari As Double = 0
                        Dim YY2 As Double = 0
                        Dim sogo1 As Double = 0
                        Dim ImgLen1 As Integer = 0
                        Dim ImgLen2 As Integer = 0
                        If strbunkatu(7) <> "" And strbunkatu(8) <> "" And strbunkatu(9) <> "" Then
                            If CDbl(strbunkatu(7)) > 400 Or CDbl(strbunkatu(8)) > 400 Then
                                X1 = 400 / CDbl(strbunkatu(7))
                                YY = 400 / CDbl(strbunkatu(8))
                                If X1 < YY Then
                                    sogo1 = X1
                                Else
                                    sogo1 = YY
                                End If

                                ImgLen1 = Int(CDbl(strbunkatu(7)) * sogo1)
                                ImgLen2 = Int(CDbl(strbunkatu(8)) * sogo1)
                            Else
                                ImgLen1 = CInt(strbunkatu(7))
                                ImgLen2 = CInt(strbunkatu(8))
                            End If
                        End If

                        Dim ZeiLabel1 As String = ""
                        Dim ZeiLabel2 As String = ""
                        ' Config1 decides which label goes on the primary price (field 11) and
                        ' which on the secondary (field 17); an empty Config1 counts as
                        ' tax-excluded, and any other value leaves both labels empty.
                        If Config1 = "税抜き" Or Config1 = "" Then
                            ZeiLabel1 = " (税抜き)"
                            ZeiLabel2 = " (税込み)"
                        ElseIf Config1 = "税込み" Then
                            ZeiLabel1 = " (税込み)"
                            ZeiLabel2 = " (税抜き)"
                        End If

                        Dim BaikaText1 As String = ""

                        ' An empty field shows 未入力; otherwise CDbl(HaigoAll) decides between
                        ' showing the unit weight and a note that one unit has no content. A
                        ' non-numeric HaigoAll throws and ends the whole list through the Catch.
                        If strbunkatu(11) = "" Then
                            BaikaText1 = "未入力"
                        ElseIf CDbl(HaigoAll) <> 0 Then
                            BaikaText1 = strbunkatu(11) & "円" & ZeiLabel1 & "/1個 (重量" & StShowItemJuryo & "g)"
                        Else
                            BaikaText1 = strbunkatu(11) & "円" & ZeiLabel1 & "/1個(配合量が0か、すべて削除されていて、１個の実体がありません)"
                        End If

                        Dim BaikaText2 As String = ""
                        If strbunkatu(17) = "" Then
                            BaikaText2 = "未入力"
                        ElseIf CDbl(HaigoAll) <> 0 Then
                            BaikaText2 = strbunkatu(17) & "円" & ZeiLabel2 & "/1個(重量" & StShowItemJuryo & "g)"
                        Else
                            BaikaText2 = strbunkatu(17) & "円" & ZeiLabel2 & "/1個(配合量が0か、すべて削除されていて、１個の実体がありません)"
                        End If
                        Dim ZeiritsuText As String = ""
                        ' Field 18 is a fraction: "0.08" becomes "(8%)"; if it is empty, the price
                        ' heading shows no rate.
                        If strbunkatu(18) <> "" Then
                            ZeiritsuText = "(" & CDbl(strbunkatu(18)) * 100 & "%)"
                        End If
                        PrintLine(2, "<TABLE width=""100%"" cellpadding=""3"" cellspacing=""0"" style=""border-width : 1px 1px 1px 1px;border-style : solid solid solid solid;border-color : #800000 #800000 #800000 #800000;""><TBODY>")
                        ' Each product gets an outer table whose header shows field 1 as the name,
                        ' the serial number, field 0 as the ID and field 13 as the category; the
                        ' inner table goes into the cell this line leaves open. A line with fewer
                        ' than 19 fields throws earlier, at the field 17 or 18 lookups.
                        PrintLine(2, "<TR bgcolor=""#ed7a1d""><TD><B><FONT color=#FFFFFF>" & strbunkatu(1) & "</FONT></B></TD><TD align=right><FONT color=#ffffff>通し番号：" & tuushiNo & "／製品ID：" & strbunkatu(0) & "／分類：" & strbunkatu(13) & "</FONT></TD></TR><TR><TD colspan=2>")
                        PrintLine(2, "<TABLE width=""100%"" cellpadding=""5"" cellspacing=""0""><TBODY><TR>")

                        ' Each cost and cost-ratio cell shows two values, the plain one and its
                        ' Dai2 counterpart, matching the two price lines.
                        PrintLine(2, "<TR><TD width=""25%"" valign=""top""><B>製品原価：</B><BR>" & StShowGenka22 & "<br>" & StShowDai2Genka22 & "</TD>")
                        PrintLine(2, "<TD width=""25%"" valign=""top""><B>包材等原価：</B><BR>" & StShowPkgP & "<br>" & StShowPkgP2 & "</TD>")
                        PrintLine(2, "<TD width=""25%"" valign=""top""><B>製品原価(包材等込み)：</B><BR>" & StShowPkgKomiGenka & "<br>" & StShowDai2PkgKomiGenka & "</TD>")
                        PrintLine(2, "<TD width=""25%"" valign=""top""><B>製品売価" & ZeiritsuText & "： </B><BR>" & BaikaText1 & "<br>" & BaikaText2 & "</TD></TR>")
                        PrintLine(2, "<TR><TD width=""25%"" valign=""top""><B>製品原価率：</B><BR>" & StShowGenkaRitsu & "<br>" & StShowDai2GenkaRitsu & "</TD>")
                        PrintLine(2, "<TD width=""25%"" valign=""top""><B>製品原価率(包材等込み)：</B><BR>" & StShowPkgKomiGenkaRitsu & "<br>" & StShowPkgKomiDai2GenkaRitsu & "</TD>")
                        PrintLine(2, "<TD width=""25%"" valign=""top""><B>製品熱量：</B><BR>" & StShowCalory22 & "</TD>")
                        PrintLine(2, "<TD width=""25%"" valign=""top""><B>製品脂質：</B><BR>" & StShowFat22 & "</TD></TR>")
                        PrintLine(2, "<TR><TD width=""25%"" valign=""top""><B>製品食物繊維総量：</B><BR>" & StShowSeni22 & "</TD>")
                        PrintLine(2, "<TD width=""25%"" valign=""top""><B>製品食塩相当量：</B><BR>" & StShowShio22 & "</TD>")
                        PrintLine(2, "<TD width=""25%"" valign=""top""><B>製品蛋白質：</B><BR>" & StShowTanpaku22 & "</TD>")
                        PrintLine(2, "<TD width=""25%"" valign=""top""><B>製品炭水化物：</B><BR>" & StShowTansui22 & "</TD></TR>")
                        PrintLine(2, "<TR><TD width=""25%"" valign=""top""><B>製品予備項目1：</B><BR>" & StShowYobi122 & "</TD>")
                        PrintLine(2, "<TD width=""25%"" valign=""top""><B>製品予備項目2：</B><BR>" & StShowYobi222 & "</TD>")
                        PrintLine(2, "<TD width=""25%"" valign=""top""><B>製品予備項目3：</B><BR>" & StShowYobi322 & "</TD></TR>")
                        PrintLine(2, "</TBODY></TABLE>")
                        PrintLine(2, "</TD></TR></TBODY></TABLE><BR>")

                        DispTotalbunrui = DispTotalbunrui + 1
                    End If

                Next

                ' The footer is written even when nothing matched, but the notice below then ends
                ' the method before the page is shown.
                PrintLine(2, "<HR>")
                PrintLine(2, "</BODY></HTML>")
                If existsflag <> "yes" Then
                    MsgBox("指定した範囲内に製品がありません。", vbOKOnly, "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    ToolStripStatusLabel1.Text = ""
                    Exit Sub
                End If

            Catch ex As Exception
                MsgBox(ex.Message)
                ToolStripStatusLabel1.Text = ""
                ToolStripProgressBar1.Visible = False
                Exit Sub
            Finally
                ' This runs on every exit from the Try, including the early Exit Sub paths, so
                ' File9 is closed before Navigate reads it.
                FileClose(10)
                FileClose(2)
            End Try

            Try
                ' Navigate loads File9 from disk and replaces the page that the print commands act
                ' on.
                WebBrowser1.Navigate(File9)
                ToolStripStatusLabel1.Text = "製品一覧が表示されました"
                ToolStripProgressBar1.Visible = False
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            Finally
                FileClose(2)

            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
