' Builds a cost-only product list as an HTML page from the product file File2 and shows it in
' WebBrowser1. The handler reads every line of File2 and orders the lines through ComboBox1,
' ComboBox6 and ComboBox7, putting lines with a non-empty third field first. It leaves the raw
' lines in that order in ComboBox5. It then writes File10 as a table, one row per line whose
' position falls in the block chosen in ComboBox4, calling ItemKeisan for each such line before
' printing the shared StShow values. The progress bar and status label are hidden again on the
' early returns and on inner errors.
Imports System.IO.Compression

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared state used here: File2 is read as file number 10, File10 is written as file number 2,
    ''' StrBuff receives each line, and Config1 decides which price field gets which tax label.
    ''' </summary>
    Private Sub 商品一覧原価のみToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 商品一覧原価のみToolStripMenuItem.Click
        Try
            MsgBox("製品一覧(原価のみ)は、表示するのに時間がかかる場合があります。", , "お知らせ")

            ' The bar runs from 1 to 10 and PerformStep stops at Maximum. After the two steps
            ' below, seven more steps fill it, so with many products it only signals activity, not
            ' an exact fraction.
            ToolStripProgressBar1.Visible = True
            ToolStripProgressBar1.Minimum = 1          '最小値
            ToolStripProgressBar1.Maximum = 10        '最大値
            ToolStripProgressBar1.Value = 1           '現在の値
            ToolStripProgressBar1.Step = 1

            ToolStripStatusLabel1.Text = "処理しています..."
            ' DoEvents lets the form repaint the bar and the status text before the file work
            ' blocks the UI thread.
            Application.DoEvents()

            Dim DArray() As String

            If My.Computer.FileSystem.FileExists(File2) = False Then
                MsgBox("製品がひとつも登録されていません。", MsgBoxStyle.Information, "お知らせ")
                ToolStripStatusLabel1.Text = ""
                ToolStripProgressBar1.Visible = False
                Return
            End If

            ToolStripProgressBar1.PerformStep() '1ステップ進める
            ToolStripProgressBar1.PerformStep() '1ステップ進める


            ' This early return closes file 10 itself because it is outside the inner Try, whose
            ' Finally would otherwise close it.
            FileOpen(10, File2, OpenMode.Input)
            If EOF(10) = True Then
                '行がない場合
                MsgBox("製品がひとつも登録されていません。", MsgBoxStyle.Information, "お知らせ")
                ToolStripProgressBar1.Visible = False
                ToolStripStatusLabel1.Text = ""
                FileClose(10)
                Return

            End If

            'ComboBox1  検索窓に表示する製品
            '           v2.5.9.1 から ComboBox1はそのまま元のまま表示のする名前を入れているだけにする。
            'ComboBox6  非表示にする製品

            'コンボボックスへ読み込み
            ComboBox1.Items.Clear()    'コンボボックスを空にする
            ComboBox6.Items.Clear()    'コンボボックスを空にする

            Do Until EOF(10) = True   '最後まで繰り返す
                StrBuff = LineInput(10)

                DArray = Split(StrBuff, ",")     'カンマごとに分割
                ' Every line needs at least three comma fields; a shorter line makes DArray(2)
                ' throw, and the outer Catch reports it. Each item is stored as the third field,
                ' the marker <<<, then the whole line.
                If DArray(2) <> "" Then
                    'コンボボックスの項目の値に読み込んだ1行をすべて
                    ComboBox1.Items.Add(DArray(2) & "<<<" & StrBuff)
                Else
                    'コンボボックスの項目の値に読み込んだ1行をすべて
                    ComboBox6.Items.Add(DArray(2) & "<<<" & StrBuff)
                End If
            Loop

            ' ComboBox7 takes the ComboBox1 items before the ComboBox6 items, so lines with a
            ' third field come first, each group in file order. Example: file order A(blank third
            ' field), B, C gives B, C, A.
            ComboBox7.Items.Clear()    'コンボボックスを空にする
            Dim n As String
            n = ""
            For Each n In ComboBox1.Items     'コンボボックスのリストをすべて表示する
                ComboBox7.Items.Add(n)
            Next

            For Each n In ComboBox6.Items     'コンボボックスのリストをすべて表示する
                ComboBox7.Items.Add(n)
            Next

            ComboBox5.Items.Clear()    'コンボボックスを空にする
            Dim StrShowTemp As String
            Dim SplitTemp() As String
            '名称  本来の名前を ComboBox1とComboBox7, ComboBox6とComboBox7の２つのみに入れて
            'データをつくる
            For Each StrShowTemp In ComboBox7.Items
                ' Index 1 is the part after the first <<< marker, which holds the line appended
                ' above. ComboBox5 therefore ends up with the product lines in ComboBox7 order.
                SplitTemp = Split(StrShowTemp, "<<<")
                ComboBox5.Items.Add(SplitTemp(1))
            Next

            ' File10 is rewritten from scratch on each run and is fully written before WebBrowser1
            ' is pointed at it.
            FileOpen(2, File10, OpenMode.Output, OpenAccess.Default, OpenShare.Default)
            PrintLine(2, "<HTML>")
            PrintLine(2, "<HEAD>")
            PrintLine(2, "<META http-equiv=""Content-Type"" content=""text/html; charset=Shift_JIS"">")
            PrintLine(2, "<META http-equiv=""Content-Style-Type"" content=""text/css"">")
            PrintLine(2, "<meta http-equiv=""X-UA-Compatible"" content=""IE=edge"">")
            PrintLine(2, "<TITLE>" & "製品一覧(原価のみ)" & "</TITLE>")
            PrintLine(2, "</HEAD>")
            PrintLine(2, "<BODY style=""font-family: 'メイリオ';"">")
            PrintLine(2, "<CENTER>" & "<FONT size=+3>" & "製品一覧(原価のみ)" & "</FONT></CENTER>")


            ' The header has eleven columns. Each row written below fills them in the same order,
            ' with a <br> between the two values of every column after the category.
            PrintLine(2, "<TABLE border=1 width=100%><TBODY><TR><TD align=center><B>通し番号</B></TD><TD align=center><B>ID</B></TD><TD align=center><B>製品名</B></TD><TD align=center nowrap><B>分類</B></TD><TD align=center><B>販売価格</B></TD><TD align=center><B>生地原価</B></TD><TD align=center><B>製品原価</B></TD><TD align=center><B>包材等原価</B></TD><TD align=center><B>製品原価(包材等込み)</B></TD><TD align=center><B>原価率</B></TD><TD align=center><B>原価率(包材等込み)</B></TD></TR>")

            Try
                Dim Kaisi1 As Integer
                Dim Shuryo1 As Integer
                Dim Loopindex As Integer
                Kaisi1 = 0
                Shuryo1 = 0
                Loopindex = 0
                ' existsflag becomes yes once any row is written, and decides below whether the
                ' page is shown.
                Dim existsflag As String = "no"
                ' ComboBox4 selects a block of list positions. Any text other than these eleven
                ' choices leaves both bounds at 0, which no position (starting at 1) can meet, so
                ' the empty-range message appears.
                If ComboBox4.Text = "1-100" Then
                    Kaisi1 = 1
                    Shuryo1 = 100
                End If
                If ComboBox4.Text = "101-200" Then
                    Kaisi1 = 101
                    Shuryo1 = 200
                End If
                If ComboBox4.Text = "201-300" Then
                    Kaisi1 = 201
                    Shuryo1 = 300
                End If
                If ComboBox4.Text = "301-400" Then
                    Kaisi1 = 301
                    Shuryo1 = 400
                End If
                If ComboBox4.Text = "401-500" Then
                    Kaisi1 = 401
                    Shuryo1 = 500
                End If
                If ComboBox4.Text = "501-600" Then
                    Kaisi1 = 501
                    Shuryo1 = 600
                End If
                If ComboBox4.Text = "601-700" Then
                    Kaisi1 = 601
                    Shuryo1 = 700
                End If
                If ComboBox4.Text = "701-800" Then
                    Kaisi1 = 701
                    Shuryo1 = 800
                End If
                If ComboBox4.Text = "801-900" Then
                    Kaisi1 = 801
                    Shuryo1 = 900
                End If
                If ComboBox4.Text = "901-1000" Then
                    Kaisi1 = 901
                    Shuryo1 = 1000
                End If
                ' The last block stops at 10000, so positions beyond that are never listed.
                If ComboBox4.Text = "1001-" Then
                    Kaisi1 = 1001
                    Shuryo1 = 10000
                End If

                Dim Nyuryoku As String
                Dim SuuryoI As Integer
                Dim i As Integer
                i = 0

                ' i and Loopindex rise together from 1, so the serial number printed is the
                ' position in the whole list, not within the block: choosing 101-200 prints 101 on
                ' the first row.
                For Each Nyuryoku In ComboBox5.Items
                    i = i + 1
                    Loopindex = Loopindex + 1

                    'LoopIndexがComboBox4.Textが指定する範囲内なら処理します。(開始回数から終了回数まで)
                    If Loopindex >= Kaisi1 And Loopindex <= Shuryo1 Then


                        ' The row below reads HaigoAll, StShowItemJuryo and the StShow cost
                        ' values, none of which this handler assigns, so ItemKeisan is called
                        ' first for the same line.
                        Call ItemKeisan(Nyuryoku)
                        existsflag = "yes"
                        Dim DArray9() As String
                        DArray9 = Split(Nyuryoku, ",")     'カンマごとに分割

                        '***** 仮焼(フルデータ)
                        Dim Hi1 As Double
                        Dim Hi2 As Double
                        Dim HiT As Double
                        Hi1 = 0
                        Hi2 = 0
                        HiT = 0

                        ' This block runs only when fields 7, 8 and 9 are all filled. A
                        ' non-numeric value there makes CDbl or CInt throw into the inner Catch.
                        If DArray9(7) <> "" And DArray9(8) <> "" _
                            And DArray9(9) <> "" Then
                            ' If field 7 or field 8 exceeds 400, both are scaled by the smaller of
                            ' 400/field7 and 400/field8, so the larger lands on 400. Example: 800
                            ' and 200 give HiT 0.5, then 400 and 100. The second assignment in
                            ' each branch leaves SuuryoI taken from field 8.
                            If CDbl(DArray9(7)) > 400 Or CDbl(DArray9(8)) > 400 Then
                                Hi1 = 400 / CDbl(DArray9(7))
                                Hi2 = 400 / CDbl(DArray9(8))
                                If Hi1 < Hi2 Then
                                    HiT = Hi1
                                Else
                                    HiT = Hi2
                                End If
                                SuuryoI = CInt(Int(CDbl(DArray9(7)) * HiT))
                                SuuryoI = CInt(Int(CDbl(DArray9(8)) * HiT))
                            Else
                                SuuryoI = CInt(DArray9(7))
                                SuuryoI = CInt(DArray9(8))
                            End If
                        End If
                        '*****

                        Dim ZeiLabel1 As String
                        Dim ZeiLabel2 As String
                        ZeiLabel1 = ""
                        ZeiLabel2 = ""

                        ' An empty Config1 counts as tax-excluded. ZeiLabel1 tags field 11 and
                        ' ZeiLabel2 tags field 17, giving them opposite labels; any other Config1
                        ' value leaves both labels blank.
                        If Config1 = "税抜き" Or Config1 = "" Then
                            ZeiLabel1 = " (税抜き)"
                            ZeiLabel2 = " (税込み)"
                        Else
                            If Config1 = "税込み" Then
                                ZeiLabel1 = " (税込み)"
                                ZeiLabel2 = " (税抜き)"
                            End If
                        End If

                        Dim BaikaText1 As String
                        BaikaText1 = ""

                        ' An empty field 11 shows 未入力. Otherwise the weight from StShowItemJuryo
                        ' is appended only when HaigoAll converts to a non-zero number; with a
                        ' zero total the text says one piece has no substance.
                        If DArray9(11) = "" Then
                            BaikaText1 = "未入力"
                        Else
                            If Convert.ToDouble(HaigoAll) <> 0 Then
                                BaikaText1 = DArray9(11) & "円" & ZeiLabel1 & "1個 (重量" & StShowItemJuryo & "g)"
                            Else
                                BaikaText1 = DArray9(11) & "円" & ZeiLabel1 & "/1個(配合量が0か、すべて削除されていて、１個の実体がありません)"
                            End If
                        End If

                        Dim BaikaText2 As String
                        BaikaText2 = ""

                        ' The same rule applies to field 17, the price carrying the other tax
                        ' label.
                        If DArray9(17) = "" Then
                            BaikaText2 = "未入力"
                        Else
                            If Convert.ToDouble(HaigoAll) <> 0 Then
                                BaikaText2 = DArray9(17) & "円" & ZeiLabel2 & "/1個(重量" & StShowItemJuryo & "g)"
                            Else
                                BaikaText2 = DArray9(17) & "円" & ZeiLabel2 & "/1個(配合量が0か、すべて削除されていて、１個の実体がありません)"
                            End If
                        End If


                        ' Field 0 is the ID, field 1 the name and field 13 the category. Each
                        ' later column pairs a StShow value with its Dai2 counterpart on a second
                        ' line.
                        PrintLine(2, "<TR><TD align=center>" & CStr(i) & "</TD><TD align=center>" & DArray9(0) _
                            & "</TD><TD align=center>" & DArray9(1) & "</TD><TD align=center>" & DArray9(13) & "</TD><TD align=center>" & BaikaText1 & "<br>" & BaikaText2 & "</TD><TD align=center>" _
                            & StShowGenka2 & "<br>" & StShowDai2Genka2 & "</TD><TD align=center>" _
                            & StShowGenka22 & "<br>" & StShowDai2Genka22 & "</TD><TD align=center>" _
                            & StShowPkgP & "<br>" & StShowPkgP2 & "</TD><TD align=center>" _
                            & StShowPkgKomiGenka & "<br>" & StShowDai2PkgKomiGenka & "</TD><TD align=center>" _
                            & StShowGenkaRitsu & "<br>" & StShowDai2GenkaRitsu & "</TD><TD align=center>" _
                            & StShowPkgKomiGenkaRitsu & "<br>" & StShowPkgKomiDai2GenkaRitsu & "</TD></TR>")
                    End If
                    ' The bar steps for every list item, inside the range or not, and stays at
                    ' Maximum once reached.
                    ToolStripProgressBar1.PerformStep()
                Next
                PrintLine(2, "</TBODY></TABLE>")

                PrintLine(2, "<HR>")
                PrintLine(2, "</BODY></HTML>")

                ' The table is still closed off in File10 when no row was written; only the
                ' display is skipped, and Finally still closes the files on this return.
                If existsflag <> "yes" Then
                    MsgBox("指定した範囲内に製品がありません。", , "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    ToolStripStatusLabel1.Text = ""
                    Return
                End If

                ' WebBrowser1 loads the finished page from File10, and the status text reports
                ' that the list is shown.
                WebBrowser1.Navigate(File10)
                ToolStripProgressBar1.PerformStep()
                ToolStripStatusLabel1.Text = "製品一覧(原価のみ)が表示されました。"
                ToolStripProgressBar1.Visible = False

            Catch ex As Exception
                MsgBox(ex.Message)
                ToolStripStatusLabel1.Text = ""
                ToolStripProgressBar1.Visible = False
            Finally
                ' Finally runs on success, on the early return and on errors, so files 2 and 10
                ' are released on every path out of the inner block.
                FileClose(1)
                FileClose(2)
                FileClose(10)
            End Try

        Catch ex As Exception
            ' Errors raised before the inner Try, such as a line with fewer than three fields or a
            ' failed FileOpen, land here, and file 10 is closed.
            MsgBox(ex.Message)
            FileClose(10)
        End Try


    End Sub


End Class
