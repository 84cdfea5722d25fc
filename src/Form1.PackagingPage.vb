' Shows, edits and deletes the packaging records kept as comma-separated lines in File12, and
' keeps the view menus' check marks in step with the pages they draw. Selecting an item in
' ListBox15 finds the line whose first field matches the item's ID, writes an HTML page to File3
' and shows it in WebBrowser1. The edit handler fills Form27 from the same line, and Form26 and
' HouzaitouSakujo take registration and deletion. Menu handlers switch check marks and then call
' the ListBox1 or ListBox2 selection handler to redraw. On closing, the checked main and sub views
' are saved to WhichItemPageFile.
Imports System.IO
Imports System.Text.RegularExpressions
Imports WINDOWS = System.Windows

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'フォームを閉じる時の処理
    Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Saves which main view and which sub view are checked as "pageN,pageM," so they can be
        ' restored later. The If chains take the first checked item in order, and an empty part
        ' stays if none is checked. For example, 食品表示ラベル plus 栄養の内訳 gives "page3,page3,".
        Try

            Dim MainPageString As String = ""

            If レシピ原価栄養ToolStripMenuItem.Checked = True Then
                MainPageString = "page1"
            ElseIf レシピ原価内訳栄養ToolStripMenuItem.Checked = True Then
                MainPageString = "page2"
            ElseIf 食品表示ラベルToolStripMenuItem.Checked = True Then
                MainPageString = "page3"
            ElseIf レシピ栄養内訳ToolStripMenuItem.Checked = True Then
                MainPageString = "page4"
            ElseIf 製品データ旧ToolStripMenuItem.Checked = True Then
                MainPageString = "page5"
            End If

            Dim SubPageString As String = ""

            If 自家製原材料データToolStripMenuItem.Checked = True Then
                SubPageString = "page1"
            ElseIf 原価の内訳ToolStripMenuItem.Checked = True Then
                SubPageString = "page2"
            ElseIf 栄養の内訳ToolStripMenuItem.Checked = True Then
                SubPageString = "page3"
            End If

            Dim Status As String = MainPageString & "," & SubPageString & ","

            ' The file is written only when the Dir folder exists, so closing never creates it.
            ' The Finally closes file number 1 on every path, including when it was never opened.
            If My.Computer.FileSystem.DirectoryExists(Dir) = True Then
                FileOpen(1, WhichItemPageFile, OpenMode.Output)
                Print(1, Status)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            FileClose(1)
        End Try
    End Sub

    '製造者情報
    Private Sub 製造者情報ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 製造者情報ToolStripMenuItem.Click
        ' Config4 holds three values joined by "<>". Values with fewer parts are padded so the
        ' split below yields at least three entries: "" becomes "<><><>", "a<>" becomes "a<><><>"
        ' and "a<>b<>" becomes "a<>b<><>".
        Try
            If Config4 = "" Then
                Config4 = "<><><>"
            ElseIf Regex.IsMatch(Config4, "^([^<>]*<>)$") = True Then
                Config4 = Regex.Replace(Config4, "^([^<>]*<>)$", "$1<><>")
            ElseIf Regex.IsMatch(Config4, "^([^<>]*<>[^<>]*<>)$") = True Then
                Config4 = Regex.Replace(Config4, "^([^<>]*<>[^<>]*<>)$", "$1<>")
            End If

            ' Any other shape of Config4 is split as it stands. If it gives fewer than three
            ' parts, the indexing below raises an exception, which is shown in a message box.
            Dim SeizoushaParts = Split(Config4, "<>")

            Form22.Show()
            Form22.TextBox1.Text = SeizoushaParts(0)
            Form22.TextBox2.Text = SeizoushaParts(1)
            Form22.TextBox3.Text = SeizoushaParts(2)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The three sub-view items act as one exclusive choice. Each handler sets its own check mark,
    ''' clears the other two, and re-runs the ListBox2 selection handler so the page matches.
    ''' </summary>
    Private Sub 原価の内訳ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 原価の内訳ToolStripMenuItem.Click
        Try
            自家製原材料データToolStripMenuItem.Checked = False
            原価の内訳ToolStripMenuItem.Checked = True
            栄養の内訳ToolStripMenuItem.Checked = False
            ListBox2_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 栄養の内訳ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 栄養の内訳ToolStripMenuItem.Click
        Try
            自家製原材料データToolStripMenuItem.Checked = False
            原価の内訳ToolStripMenuItem.Checked = False
            栄養の内訳ToolStripMenuItem.Checked = True
            ListBox2_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 自家製原材料データToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 自家製原材料データToolStripMenuItem.Click
        Try
            自家製原材料データToolStripMenuItem.Checked = True
            原価の内訳ToolStripMenuItem.Checked = False
            栄養の内訳ToolStripMenuItem.Checked = False
            ListBox2_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    'ドライバーダウンロード
    Private Sub ブラザーToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Shows a not-yet-available message and returns at once. The Finally still runs
        ' FileClose(10) on the way out.
        Try
            MsgBox("この機能は只今準備中です。") : Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
            ToolStripProgressBar1.Visible = False : ToolStripStatusLabel1.Text = ""
        Finally
            FileClose(10)
        End Try
    End Sub

    '包材登録
    Private Sub 包材等の登録RToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 包材等の登録RToolStripMenuItem.Click
        Form26.Show()
        Form26.Activate()
    End Sub

    '包材選択
    Private Sub ListBox15_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox15.SelectedIndexChanged
        ' Builds and shows the detail page for the packaging item picked in ListBox15. The item
        ' text's first comma field is the ID looked up in File12.
        Try
            Dim ZeiBetu1 As String = ""
            Dim ZeiBetu2 As String = ""
            ' ZeiBetu1 labels the stored price (field 3) and ZeiBetu2 labels the other price
            ' (field 11). An empty Config1 counts as tax-excluded. Any value other than the two
            ' named ones leaves both labels empty.
            If Config1 = "税抜き" Or Config1 = "" Then
                ZeiBetu1 = "<small>(税抜き)</small>"
                ZeiBetu2 = "<small>(税込み)</small>"
            ElseIf Config1 = "税込み" Then
                ZeiBetu1 = "<small>(税込み)</small>"
                ZeiBetu2 = "<small>(税抜き)</small>"
            End If

            ' Resets HaigoShow, IngCheck and List3 on every selection, even when the selection is
            ' empty.
            HaigoShow = ""
            IngCheck = 0
            List3.Clear()

            Dim PkgOwari As String = ""
            Dim SPkgOwari = Split(ListBox15.SelectedItem, ",")

            ToolStripStatusLabel1.Text = ""

            If ListBox15.SelectedItem = "" Then
                Exit Sub
            Else
                ' The bar runs from 1 to 5. Two steps here bring it to 3, and the two steps taken
                ' while writing a matched record bring it to 5.
                ToolStripProgressBar1.Visible = True
                ToolStripProgressBar1.Minimum = 1
                ToolStripProgressBar1.Maximum = 5
                ToolStripProgressBar1.Value = 1
                ToolStripProgressBar1.Step = 1
                ToolStripStatusLabel1.Text = "計算しています..."
                ToolStripProgressBar1.PerformStep()
                ToolStripProgressBar1.PerformStep()

                If My.Computer.FileSystem.FileExists(File12) Then

                    Try
                        FileOpen(1, File12, OpenMode.Input)

                        ' If the file is empty, the Exit Sub still passes through this inner
                        ' Finally, which hides the bar, and through the outer Finally, which
                        ' closes files 1 and 2.
                        If EOF(1) Then
                            Try
                                MsgBox("包材等がひとつも登録されていません。", MsgBoxStyle.Information, "お知らせ") : Exit Sub
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            Finally
                                ToolStripProgressBar1.Visible = False
                                ToolStripStatusLabel1.Text = ""
                            End Try
                        End If

                        ' The scan reads to the end of the file instead of stopping at the first
                        ' match. PkgOwari records whether any line matched.
                        Do While Not EOF(1)
                            StrBuff = LineInput(1)
                            Dim Stext = Split(StrBuff, ",")

                            ' Fields used below: 1 name, 3 price, 4 count, 5 weight, 6
                            ' description, 7 category, 8 and 9 image width and height, 10 the
                            ' image file suffix after the ID, 11 the second price, and 12 the tax
                            ' rate.
                            If Stext(0) = SPkgOwari(0) Then
                                Dim AfterWidth As Double = 0
                                Dim AfterHeight As Double = 0
                                Dim RePol As Double = 0
                                Dim RoundWidth As Integer = 0
                                Dim RoundHeight As Integer = 0

                                ' Image size is computed only when category, width and height are
                                ' all filled; otherwise both sizes stay 0. A side over 280 scales
                                ' both sides by the smaller ratio to keep the shape. For example,
                                ' 560x350 gives ratios 0.5 and 0.8, so RePol is 0.5 and the image
                                ' is drawn at 280x175.
                                If Not Stext(7) = "" And Not Stext(8) = "" And Not Stext(9) = "" Then
                                    If CDbl(Stext(8)) > 280 Or CDbl(Stext(9)) > 280 Then
                                        AfterWidth = 280 / CDbl(Stext(8))
                                        AfterHeight = 280 / CDbl(Stext(9))
                                        If AfterWidth < AfterHeight Then
                                            RePol = AfterWidth
                                        Else
                                            RePol = AfterHeight
                                        End If
                                        RoundWidth = Int(CDbl(Stext(8)) * RePol)
                                        RoundHeight = Int(CDbl(Stext(9)) * RePol)
                                    Else
                                        ' Sizes of 280 or less are used unchanged. The
                                        ' string-to-Integer conversion is implicit, so a
                                        ' non-numeric or fractional value is converted or raises
                                        ' here.
                                        RoundWidth = Stext(8)
                                        RoundHeight = Stext(9)
                                    End If
                                End If

                                If Not Stext(3) = "" Then
                                    ' The price is rounded to two decimals, with halves away from
                                    ' zero. It then passes through Double so trailing zeros drop:
                                    ' "12.345" shows as "12.35円" and "12.50" as "12.5円".
                                    Dim PkgPrice As Decimal = Stext(3)
                                    Stext(3) = Math.Round(PkgPrice, 2, MidpointRounding.AwayFromZero)
                                    Stext(3) = CDbl(Stext(3)) * 1
                                    Stext(3) &= "円"
                                Else
                                    Stext(3) = "未入力"
                                End If

                                If Not Stext(4) = "" Then
                                    Stext(4) &= "個"
                                Else
                                    Stext(4) = "未入力"
                                End If

                                If Not Stext(5) = "" Then
                                    Stext(5) &= "グラム"
                                Else
                                    Stext(5) = "未入力"
                                End If

                                ' Field 11 gets the same rounding as the price. An empty field
                                ' shows as 未計算 rather than 未入力.
                                If Not Stext(11) = "" Then
                                    Dim PkgUnitPrice As Decimal = Stext(11)
                                    Stext(11) = Math.Round(PkgUnitPrice, 2, MidpointRounding.AwayFromZero)
                                    Stext(11) = CDbl(Stext(11)) * 1
                                    Stext(11) &= "円"
                                Else
                                    Stext(11) = "未計算"
                                End If

                                ' An empty tax rate is treated as 0.08, so the page shows 8%. The
                                ' edit form maps an empty rate to 8% in the same way.
                                If Stext(12) = "" Then Stext(12) = "0.08"
                                Dim PkgZeiritu As Decimal = CDbl(Stext(12)) * 100

                                '棒グラフ
                                ToolStripProgressBar1.PerformStep()

                                'HTML打ち出し
                                FileOpen(2, File3, OpenMode.Output)
                                PrintLine(2, "<HTML>")
                                PrintLine(2, "<HEAD>")
                                PrintLine(2, "<META http-equiv=""Content-Type"" content=""text/html; charset=Shift_JIS"">")
                                PrintLine(2, "<META http-equiv=""Content-Style-Type"" content=""text/css"">")
                                PrintLine(2, "<meta http-equiv=""X-UA-Compatible"" content=""IE=edge"">")
                                PrintLine(2, "<TITLE>包材等</TITLE>")
                                PrintLine(2, "</HEAD>")
                                PrintLine(2, "<BODY style=""font-family: 'メイリオ';"">")
                                PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                                ' Field values and HouAddWord are written into the HTML without
                                ' any escaping, so markup in a stored value becomes part of the
                                ' page.
                                PrintLine(2, "<TR><TD align=center><font size=+3>" & Stext(1) & HouAddWord & "</font></TD></TR>")
                                PrintLine(2, "</TBODY></TABLE>")

                                PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                                PrintLine(2, "<TR><TD align=center>" & Stext(6) & "</TD></TR>")
                                PrintLine(2, "</TBODY></TABLE>")

                                ' The image row depends only on field 9 being non-empty. If
                                ' category or width was empty, it is written with width and height
                                ' 0. The image path is Dir\PkgImage\ followed by the ID and field
                                ' 10.
                                If Not Stext(9) = "" Then
                                    PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0 style=""border-width : 1px 1px 1px 1px;border-style : solid solid solid solid;border-color : black black black black;""><TBODY>")
                                    PrintLine(2, "<TR><TD align=center><IMG src=""file://" & Dir & "\PkgImage\" & Stext(0) & Stext(10) & """ width=" & RoundWidth & " height=" & RoundHeight & " border=0></TD></TR>")
                                    PrintLine(2, "</TBODY></TABLE><BR>")
                                End If

                                PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                                PrintLine(2, "<TR bgcolor=""#cccccc""><TD><B>分類：</B>" & Stext(7) & "</TD><TD align=right><B>ID：</B>" & Stext(0) & "／<B>税率：</B>" & PkgZeiritu & "%</TD></TR>")
                                PrintLine(2, "</TBODY></TABLE>")

                                PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                                ' Each price is followed by its tax label and divided by the
                                ' count, so a filled record reads like "12.5円(税抜き)/10個".
                                PrintLine(2, "<TR><TD width=50%><B>価格：</B><BR>" & Stext(3) & ZeiBetu1 & "/" & Stext(4) & "<br>" & Stext(11) & ZeiBetu2 & "/" & Stext(4) & "</TD><TD></TD></TR>")
                                PrintLine(2, "<TR><TD width=50%><B>重量：</B><BR>" & Stext(5) & "/" & Stext(4) & "</TD><TD></TD></TR>")
                                PrintLine(2, "</TBODY></TABLE><BR>")

                                PrintLine(2, "<HR>")
                                PrintLine(2, "</BODY></HTML>")

                                '棒グラフ
                                ToolStripProgressBar1.PerformStep()

                                ' Navigation happens after the page is fully written, but file 2
                                ' is closed only in the Finally below.
                                WebBrowser1.Navigate(File3)
                                ToolStripStatusLabel1.Text = Stext(1) & "のページが表示されました"
                                ToolStripProgressBar1.Visible = False
                                PkgOwari = "yes"
                            End If
                        Loop

                        ' The no-match message appears only after the whole file has been read
                        ' without any line's first field equalling the selected ID.
                        If PkgOwari = "" Then
                            '一致するものがひとつもない場合
                            MsgBox("原材料IDが一致するものがありません。", MsgBoxStyle.OkOnly, "お知らせ")
                            ToolStripStatusLabel1.Text = ""
                            ToolStripProgressBar1.Visible = False
                        End If

                    Catch ex As Exception
                        MessageBox.Show(ex.Message) : Exit Sub
                    Finally
                        FileClose(1)
                        FileClose(2)
                    End Try
                Else
                    Try
                        MsgBox("原材料がありません", MsgBoxStyle.OkOnly, "お知らせ")
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    Finally
                        ToolStripStatusLabel1.Text = ""
                        ToolStripProgressBar1.Visible = False
                    End Try
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '下の修正ボタンは包材登録ボタンを呼ぶ
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Form26.Show()
        Form26.Activate()
    End Sub

    '包材等修正
    Private Sub 包材等の修正削除SToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 包材等の修正削除UToolStripMenuItem.Click, 包材等の修正削除SToolStripMenuItem.Click
        Try
            ' Does nothing but warn when no item is selected. Otherwise it fills Form27 from the
            ' matching File12 line.
            If Me.ListBox15.SelectedItem = "" Then
                MsgBox("包材等が選択されていません", MsgBoxStyle.Information, "お知らせ")
            Else

                ' Closing the default instance first means the following Form27 accesses work on a
                ' newly created form. The category list is therefore filled once per edit, from
                ' PkgBunrui.
                Form27.Close()

                For Each i As String In PkgBunrui
                    Form27.ComboBox1.Items.Add(i)
                Next

                If My.Computer.FileSystem.FileExists(File12) Then
                    Try
                        FileOpen(1, File12, OpenMode.Input)

                        Do While Not EOF(1)
                            StrBuff = LineInput(1)
                            Dim FStext = Split(StrBuff, ",")
                            Dim SelectPkg = Split(ListBox15.SelectedItem, ",")
                            If FStext(0) = SelectPkg(0) Then
                                Form27.Show()
                                Form27.Activate()

                                ' The description is stored on one comma-separated line with
                                ' "<br>" for line breaks. It is turned back into CR LF for the
                                ' text box.
                                FStext(6) = Replace(FStext(6), "<br>", Chr(13) & Chr(10))

                                ' TextBox11 keeps the original ID so an update can find the record
                                ' even if other fields change.
                                Form27.TextBox11.Text = FStext(0)   '更新用
                                Form27.TextBox1.Text = FStext(1)
                                Form27.TextBox2.Text = FStext(2)
                                Form27.TextBox3.Text = FStext(6)
                                Form27.TextBox4.Text = FStext(3)
                                Form27.TextBox5.Text = FStext(4)
                                Form27.TextBox6.Text = FStext(5)
                                Form27.TextBox12.Text = FStext(8)
                                Form27.TextBox13.Text = FStext(9)
                                Form27.TextBox14.Text = FStext(10)
                                If Not FStext(10) = "" Then
                                    Form27.TextBox15.Text = Dir & "\PkgImage\" & FStext(0) & FStext(10)  '画像パス
                                End If

                                Form27.ComboBox1.Text = FStext(7)

                                ' On the edit form an empty rate shows as 8%, as the display
                                ' page reads the same empty field as 0.08.
                                If FStext(12) = "0.1" Then
                                    Form27.ComboBox2.Text = "10%"
                                ElseIf FStext(12) = "0.08" Or FStext(12) = "" Then
                                    Form27.ComboBox2.Text = "8%"
                                End If

                                ' The image is loaded only when field 10 is set and the file
                                ' exists. It is read through ImageCopy from a stream that the
                                ' Using block closes afterwards.
                                If Not FStext(10) = "" And My.Computer.FileSystem.FileExists(Dir & "\PkgImage\" & FStext(0) & FStext(10)) Then
                                    Using FileStrm As New System.IO.FileStream(Dir & "\PkgImage\" & FStext(0) & FStext(10), IO.FileMode.Open, IO.FileAccess.Read)
                                        Form27.PictureBox1.Image = ImageCopy(FileStrm)
                                    End Using
                                End If
                            End If
                        Loop
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    Finally
                        FileClose(1)
                    End Try
                Else
                    MsgBox("包材等がまだ登録されていません。(データファイルがありません)")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 包材等の削除DToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 包材等の削除DToolStripMenuItem.Click
        ' Passes only the ID, the first comma field of the selected item, to HouzaitouSakujo,
        ' which does the deletion.
        If Me.ListBox15.SelectedItem = "" Then
            MsgBox("包材等が選択されていません。", MsgBoxStyle.Information, "お知らせ")
        Else
            Dim SelectPackingSakujo = Split(ListBox15.SelectedItem, ",")
            HouzaitouSakujo(SelectPackingSakujo(0))
        End If
    End Sub

    ''' <summary>
    ''' 表示, 非表示 and すべて非表示 act as one exclusive choice. Each also checks レシピ原価栄養 and clears 製品データ旧,
    ''' then redraws through the ListBox1 selection handler. The other main-view items are left as
    ''' they are.
    ''' </summary>
    Private Sub 表示ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles 表示ToolStripMenuItem2.Click
        Try
            表示ToolStripMenuItem2.Checked = True
            非表示ToolStripMenuItem2.Checked = False
            すべて非表示ToolStripMenuItem.Checked = False
            レシピ原価栄養ToolStripMenuItem.Checked = True
            製品データ旧ToolStripMenuItem.Checked = False
            ListBox1_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 非表示ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles 非表示ToolStripMenuItem2.Click
        表示ToolStripMenuItem2.Checked = False
        非表示ToolStripMenuItem2.Checked = True
        すべて非表示ToolStripMenuItem.Checked = False
        レシピ原価栄養ToolStripMenuItem.Checked = True
        製品データ旧ToolStripMenuItem.Checked = False
        ListBox1_SelectedIndexChanged(sender, e)
    End Sub
    Private Sub すべて非表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles すべて非表示ToolStripMenuItem.Click
        表示ToolStripMenuItem2.Checked = False
        非表示ToolStripMenuItem2.Checked = False
        すべて非表示ToolStripMenuItem.Checked = True
        レシピ原価栄養ToolStripMenuItem.Checked = True
        製品データ旧ToolStripMenuItem.Checked = False
        ListBox1_SelectedIndexChanged(sender, e)
    End Sub

End Class
