''' <summary>The main window's pages, lists and CSV files, and the cost calculation they rest on.</summary>
<Collection("UI")>
Public Class MainWindowTests
    Implements IDisposable

    ' 強力粉 250円(税抜き)/270円(税込み) per 1000 g, 3370 kcal and 0 g salt per 1000 g; 砂糖 200/216円, 3870 kcal;
    ' 食塩 100/108円 per 1000 g, 1000 g salt per 1000 g.
    Private Const Flour As String = "1,強力粉,250,1000,3370,1000,キョウリキコ,,,,小麦粉,15,1000,27,1000,0,1000,粉類,118,1000,718,1000,,,,,,,100,270,0.08,250,270,,,,,"
    Private Const Sugar As String = "2,砂糖,200,1000,3870,1000,サトウ,,,,,0,1000,0,1000,0,1000,糖類,0,1000,998,1000,,,,,,,100,216,0.08,200,216,,,,,"
    Private Const Salt As String = "3,食塩,100,1000,0,1000,ショクエン,,,,,0,1000,0,1000,1000,1000,調味料,0,1000,0,1000,,,,,,,100,108,0.08,100,108,,,,,"
    ' カスタード: 強力粉 100 + 砂糖 150, finished at 80 %: per 1000 g 275円/297円, 4587.5 kcal, 0 g salt.
    Private Const Custard As String = "J1,カスタード,カスタード,,,1#強力粉#100######<>2#砂糖#150######,,,,,275,1000,g,その他,,4587.5,1000,,1000,,1000,0,1000,,1000,,1000,,1000,,1000,,1000,80,297,,,,,,,,,削除厳禁"
    ' 練り生地: its recipe names a deleted raw material, so its values are blank.
    Private Const Dough As String = "J2,練り生地,ネリキジ,,,1#強力粉#100######<>8#廃番粉#10######,,,,,,1000,g,その他,,,1000,,1000,,1000,,1000,,1000,,1000,,1000,,1000,,1000,100,,,,,,,,,,削除厳禁"
    ' パン袋: 500円/550円 and 200 g for 100.
    Private Const Bag As String = "H1,パン袋,パンブクロ,500,100,200,,袋,,,,550,0.1,,,,,,,,削除厳禁"
    ' あんパン: dough 強力粉 100 + 砂糖 20 + 食塩 2 (%), 分割重量 61 g, filling カスタード 30 g per 61 g of dough,
    ' one パン袋, 150円/162円, finished at 90 %.
    Private Const Bun As String = "1,あんパン,アンパン,説明,工程,1#強力粉#100#生地#####<>2#砂糖#20######<>3#食塩#2######,61,,,,J1#カスタード#30#61#####,150,%,パン,要点,備考,90,162,0.08,菓子パン<>小麦粉、砂糖、食塩、カスタード<><>直射日光を避けて保存<><><><>,H1#パン袋#1######,,,,,,,削除厳禁"

    Public Sub New()
        Run(Sub() ResetData())
    End Sub

    ''' <summary>
    ''' Besides closing the windows, the data is reset and the configuration re-read on the
    ''' program's thread. Tests here change settings the program saves, such as the views in
    ''' WhichItemPageFile.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        Run(Sub()
                ResetData()
                ConfigData_Read()
            End Sub)
    End Sub

    ''' <summary>Opens the main window on the data above and more products, with the views of WhichItemPageFile.</summary>
    Private Sub OpenWith(ByVal pages As String, ParamArray moreProducts() As String)
        ' Every data file is overwritten, so a test sees only these records plus the products
        ' passed in.
        WriteData(Module1.File, Flour, Sugar, Salt)
        WriteData(File6, Custard, Dough)
        WriteData(File12, Bag)
        WriteData(File2, {Bun}.Concat(moreProducts).ToArray())
        ' The first entry of pages chooses the product view and the second the home-made view.
        ' "page1,page2," shows J1's cost breakdown.
        WriteData(WhichItemPageFile, pages)
        ' File11 holds the tax basis and the maker's name, address and phone joined by "<>", which
        ' the label pages print.
        WriteData(File11, "税抜き", "パン工房<>東京都<>03-0000-0000<>")
        OpenMain()
    End Sub

    Private Function Page(ByVal file As String) As String
        ' Lines are joined with LF, so assertions that span lines use vbLf.
        Return String.Join(vbLf, ReadData(file))
    End Function

    ''' <summary>
    ''' Clicks an item of Form1's menus as a user does, goes through the windows it opens with the
    ''' steps given, and waits until the click has been handled.
    ''' </summary>
    Private Shared Sub Click(ByVal item As String, ParamArray steps() As Action)
        ' Post returns without waiting, which lets the steps answer the dialogs the click opens.
        ' done completes when the handler ends.
        Dim done = Post(Sub() Form1Menu(item).PerformClick())
        For Each s In steps
            s()
        Next
        ' Waiting at most 60 seconds turns a click stuck on an unanswered dialog into a failure
        ' instead of a hang.
        Assert.True(done.Wait(60000))
    End Sub

    ''' <summary>
    ''' The lines of the CSV file a menu item writes: its save dialog, which must propose the name
    ''' given, is answered with that name in the data folder, and so is the message that follows.
    ''' </summary>
    Private Shared Function SaveCsv(ByVal item As String, ByVal name As String) As String()
        ' The file is written into the data folder under MyDocumentDir and read back from that
        ' same path.
        Dim path = IO.Path.Combine(MyDocumentDir, DirName, name)
        Click(item, Sub()
                        Dim dialog = WaitForm(Function(x) x.Text = "保存先のファイルを選択してください")
                        Run(Sub()
                                ' The file-name box is found by the proposed name, so First throws
                                ' if the dialog proposes another name. Its text is then replaced
                                ' with the full path.
                                dialog.Controls.OfType(Of ComboBox).First(Function(c) c.Text = name).Text = path
                                dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                            End Sub)
                        Assert.Contains("csvファイルに書き出しました", Answer())
                    End Sub)
        ' The file is read back with Sjis so that the Japanese text compares equal.
        Return IO.File.ReadAllLines(path, Sjis)
    End Function

    <Fact>
    Public Sub HomeMadeCostBreakdownComesFromItsRecipeAndYield()
        OpenWith("page1,page2,")
        Run(Sub() App.Form1.ListBox2.SelectedItem = "J1,カスタード" & JikaAddWord)
        Dim text = Page(File7)
        Assert.Contains("<head>" & vbLf & "<meta http-equiv=""Content-Type"" content=""text/html; charset=Shift_JIS"">", text)
        ' 400 g 強力粉 and 600 g 砂糖 per 1000 g of dough: 100 + 120 = 220円, 108 + 129.6 = 237.6円, over 0.8.
        Assert.Contains("<th>合計</th><th>-</th><th>-</th><th nowrap>1250 &#8658; 1000", text)
        Assert.Contains("</th><th>275</th><th>297</th><th>-</th></tr>", text)
        ' 強力粉 scales to 500 g: 0.25 × 500 = 125 yen, and 0.27 × 500 = 135 yen with tax.
        Assert.Contains("<td>強力粉</td><td>0.25</td><td>0.27</td><td>500</td><td>125</td><td>135</td><td>小麦粉</td>", text)
    End Sub

    <Fact>
    Public Sub ProductPageAgreesWithAHandCalculation()
        OpenWith("page1,page1,")
        Run(Sub() App.Form1.ListBox1.SelectedItem = "1,あんパン")
        Dim text = Page(File4)
        ' Per piece: 強力粉 50 g, 砂糖 10 g, 食塩 1 g, カスタード 30 g; 12.5 + 2 + 0.1 + 8.25 = 22.85円 against 150円;
        ' 168.5 + 38.7 + 137.625 = 344.825 kcal; 1 g salt; (61 + 30) × 0.9 = 81.9 g.
        Assert.Contains("150円 (税抜き)/1個 (重量81.9g)", text)
        ' With tax: 13.5 + 2.16 + 0.108 + 8.91 = 24.678, shown as 24.68.
        Assert.Contains("<TD>製品原価</TD><TD>22.85円(税抜き)/1個<br>24.68円(税込み)/1個</TD>", text)
        ' 22.85 / 150 and 24.678 / 162 both round to 15.23 %.
        Assert.Contains("<TD>製品原価率</TD><TD>15.23%(税抜き)<br>15.23%(税込み)</TD>", text)
        ' One パン袋 is 500 / 100 = 5 yen, or 550 / 100 = 5.5 yen with tax.
        Assert.Contains("<TD>包材等価格</TD><TD>5円(税抜き)/1個<br>5.5円(税込み)/1個</TD>", text)
        ' 22.85 + 5 = 27.85, and 24.678 + 5.5 = 30.178, shown as 30.18.
        Assert.Contains("<TD>製品原価(包材等込み)</TD><TD>27.85円(税抜き)/1個<br>30.18円(税込み)/1個</TD>", text)
        Assert.Contains("<TD>製品熱量</TD><TD width=80%>344.83kcal/1個</TD>", text)
        Assert.Contains("<TD>製品食塩相当量</TD><TD>1g/1個</TD>", text)
    End Sub

    <Fact>
    Public Sub ProductViewChosenFromTheMenuIsKeptForTheNextStart()
        OpenWith("page1,page1,")
        Run(Sub() App.Form1.ListBox1.SelectedItem = "1,あんパン")
        Click("レシピ原価内訳栄養ToolStripMenuItem")
        Dim text = Page(File4)
        Assert.Contains("<head>" & vbLf & "<meta http-equiv="" Content-Type"" content="" text/html; charset=Shift_JIS"">", text)
        ' The weight is 91 g before the 90 % yield and 81.9 g after it.
        Assert.Contains("<th>合計</th><th>-</th><th>-</th><th nowrap>91 &#8658; 81.9", text)
        Assert.Contains("</th><th>22.85</th><th>24.68</th><th>-</th></tr><tr bgcolor=skyblue><td>パン袋</td><td>5</td><td>5.5</td><td>1</td><td>5</td><td>5.5</td>", text)
        Click("食品表示ラベルToolStripMenuItem")
        text = Page(File4)
        Assert.Contains("内容量：</td><td>81.9g</td>", text)
        ' The "<>"-joined maker line from File11 is printed with <br> between its parts.
        Assert.Contains("製造者：</td><td>パン工房<br>東京都<br>03-0000-0000</td>", text)
        Assert.Contains("エネルギー：</td><td width=75%>344.83 kcal</td>", text)
        ' The same energy per 100 g: 344.825 / 81.9 × 100 = 421.03.
        Assert.Contains("エネルギー：</td><td width=75%>421.03 kcal</td>", text)
        Click("レシピ栄養内訳ToolStripMenuItem")
        Assert.Contains("<title>製品(栄養の内訳)</title>", Page(File4))
        Click("製品データ旧ToolStripMenuItem")
        Assert.Contains("<TD valign=top>あんパン ／ 1</TD>", Page(File4))
        Run(Sub() App.Form1.Close())
        ' Closing saves the last product view picked, 製品データ旧, as page5. The home-made entry keeps
        ' page1.
        Assert.Equal("page5,page1,", IO.File.ReadAllText(WhichItemPageFile))
    End Sub

    <Fact>
    Public Sub ProductListsShowEachProductsCost()
        OpenWith("page1,page1,")
        ' Each of these list menu items ends in a message box, which is answered while the click
        ' runs.
        Click("商品一覧ToolStripMenuItem", Sub() Answer())
        Dim text = Page(File9)
        Assert.Contains("<B>製品原価：</B><BR>22.85円(税抜き)/1個<br>24.68円(税込み)/1個</TD>", text)
        Assert.Contains("<B>製品熱量：</B><BR>344.83kcal/1個</TD>", text)
        Click("商品一覧原価のみToolStripMenuItem", Sub() Answer())
        ' The second pair includes packaging: 27.85 / 150 = 18.57 %, and 30.178 / 162 = 18.63 %.
        Assert.Contains("<TD align=center>15.23%(税抜き)<br>15.23%(税込み)</TD><TD align=center>18.57%(税抜き)<br>18.63%(税込み)</TD></TR>", Page(File10))
    End Sub

    <Fact>
    Public Sub IngredientListsShowEveryRecord()
        OpenWith("page1,page1,")
        Click("原材料一覧ToolStripMenuItem")
        Assert.Contains("<TD>3</TD><TD>3</TD><TD>食塩</TD><TD>調味料</TD><TD>100%</TD><TD>100/1000<small> (税抜き)</small><br>108/1000<small> (税込み)</small></TD>", Page(File5))
        Click("自家製原材料一覧ToolStripMenuItem")
        Assert.Contains("<TD>1</TD><TD>J1</TD><TD>カスタード</TD><TD>その他</TD><TD>80%</TD><TD>275/1000 (税抜き)<br>297/1000 (税込み)</TD><TD>4587.5/1000</TD>", Page(File8))
        ' J2 names raw material 8, which is not in the file, so its cost reads 計算不可.
        Assert.Contains("<TD>J2</TD><TD>練り生地</TD><TD>その他</TD><TD>100%</TD><TD><SMALL>計算不可</SMALL>/1000 (税抜き)", Page(File8))
    End Sub

    <Fact>
    Public Sub ProductCsvFilesHoldTheComputedValues()
        OpenWith("page1,page1,")
        ' Some worked columns: 14.6 yen of dough per piece is 239.34 per 1000 g (14.6 / 61 ×
        ' 1000). 83.9 g is 81.9 g plus the bag's 2 g (200 g per 100). 207.2 kcal of dough is
        ' 3396.72 per 1000 g.
        Assert.StartsWith("1,あんパン,パン,61,150,162,239.34,14.6,258.49,15.77,22.85,24.68,15.23,15.23,81.9,5,5.5,27.85,30.18,18.57,18.63,83.9,3396.72,207.2,344.83,421.03,",
                          SaveCsv("製品の計算値KToolStripMenuItem", "製品の計算値.csv")(1))
        Assert.StartsWith("1,1,あんパン,パン,90,61,81.9,83.9,22.85,24.68,150,162,15.23,15.23,5,5.5,27.85,30.18,18.57,18.63,344.83,421.03,",
                          SaveCsv("製品SToolStripMenuItem", "製品一覧.csv")(1))
        Assert.Equal("1,1,あんパン,パン,菓子パン,小麦粉、砂糖、食塩、カスタード,,54.9g,,直射日光を避けて保存,パン工房　東京都　03-0000-0000,",
                     SaveCsv("製品表示ラベルToolStripMenuItem", "製品表示ラベル.csv")(1))
        Assert.Equal("1,1,あんパン,パン,344.83,,,,1,", SaveCsv("栄養表示製品1個ToolStripMenuItem", "栄養表示(製品1個)用データ.csv")(1))
        ' Salt per 100 g: 1 / 81.9 × 100 = 1.22.
        Assert.Equal("1,1,あんパン,パン,421.03,,,,1.22,", SaveCsv("栄養表示製品100gToolStripMenuItem", "栄養表示(製品100g)用データ.csv")(1))
    End Sub

    <Fact>
    Public Sub IngredientCsvFilesHoldEveryRecord()
        OpenWith("page1,page1,")
        Assert.Equal("1,1,強力粉,粉類,100,8,250,1000,270,1000,250,1000,270,1000,3370,1000,15,1000,27,1000,0,1000,118,1000,718,1000,,,,,,,",
                     SaveCsv("原材料ToolStripMenuItem", "原材料一覧データ.csv")(1))
        Assert.StartsWith("1,J1,カスタード,その他,80,275/1000,297/1000,4587.5/1000,", SaveCsv("自家製原材料JToolStripMenuItem", "自家製原材料一覧データ.csv")(1))
        ' 10 is the tax rate in percent, taken from the 0.1 in Bag's record.
        Assert.Equal("1,H1,パン袋,袋,10,500,550,100,200,", SaveCsv("包材等一覧HToolStripMenuItem", "包材等一覧.csv")(1))
    End Sub

    <Fact>
    Public Sub DeletedEntriesAndAMissingDivisionWeightReadAsNotComputable()
        ' クリームパン leaves its division weight (field 6) empty. 古いパン names raw material 9 and
        ' packaging H9, neither of which is in the files, and J2, whose own recipe has a deleted
        ' entry.
        OpenWith("page1,page1,", "2,クリームパン,,,,1#強力粉#100######,,,,,,150,%,パン,,,100,162,0.08,<><><><><><><>,,,,,,,,削除厳禁",
                 "3,古いパン,,,,1#強力粉#100######<>9#古い粉#50######,60,,,,J2#練り生地#10#60#####,150,%,パン,,,100,162,0.08,<><><><><><><>,H9#古い袋#1######,,,,,,,削除厳禁")
        Run(Sub() App.Form1.ListBox1.SelectedItem = "2,クリームパン")
        Dim text = Page(File4)
        Assert.Contains("150円 (税抜き)/1個 (分割重量が未入力のため重量が定まりません)", text)
        ' The dough's cost per 1000 g is still computed from 強力粉 alone. Only the per-piece values
        ' need the division weight.
        Assert.Contains("<TD>生地原価</TD><TD>250円(税抜き)/1000g<br>計算不可(税抜き)/分割重量<br><br>270円(税込み)/1000g<br>計算不可(税込み)/分割重量</TD>", text)
        Assert.Contains("<TD>製品原価率</TD><TD>計算不可(税抜き)<br>計算不可(税込み)</TD>", text)
        Assert.Contains("<TD>製品熱量</TD><TD width=80%>計算不可/1個</TD>", text)

        Run(Sub() App.Form1.ListBox1.SelectedItem = "3,古いパン")
        text = Page(File4)
        Assert.Contains("のうち、1個の原材料、自家製原材料が、削除されているので", text)
        Assert.Contains("のうち、1個の包材等が、削除されているので", text)
        Assert.Contains("<TR bgcolor=yellow><TD width=50%>古い粉(削除済)</TD><TD>50%</TD></TR>", text)
        ' J2's row is marked for a deletion below it, not as deleted itself.
        Assert.Contains("<TD width=50%>練り生地[自家製]<font color=green>(配下に削除あり)</font></TD>", text)
        Assert.Contains("<TD>生地原価</TD><TD>計算不可(税抜き)/1000g<br>", text)
        Assert.Contains("<TD>包材等価格</TD><TD>計算不可(税抜き)/1個<br>計算不可(税込み)/1個</TD>", text)
    End Sub

    <Fact>
    Public Sub DeletingFromTheMainListsMenusRemovesTheProductAndTheRawMaterial()
        OpenWith("page1,page1,")
        Run(Sub() App.Form1.ListBox1.SelectedItem = "1,あんパン")
        Click("削除ToolStripMenuItem", Sub()
                                         ' Deleting a product asks for confirmation and then
                                         ' reports the deletion, so two messages are answered.
                                         Answer(DialogResult.Yes)
                                         Answer()
                                     End Sub)
        Run(Sub() App.Form1.ListBox2.SelectedItem = "J1,カスタード" & JikaAddWord)
        ' This menu, used on a home-made ingredient, gives a single message mentioning 自家製原材料の削除
        ' and asks no Yes/No question.
        Click("削除ToolStripMenuItem1", Sub() Assert.Contains("自家製原材料の削除", Answer()))
        Run(Sub() App.Form1.ListBox2.SelectedItem = "3,食塩")
        Click("削除ToolStripMenuItem1", Sub()
                                          Answer(DialogResult.Yes)
                                          Answer()
                                      End Sub)
        Assert.Empty(ReadData(File2))
        ' Only 食塩 is gone from the raw materials file. The other records are unchanged and still
        ' in order.
        Assert.Equal({Flour, Sugar}, ReadData(Module1.File))
        Assert.Empty(Run(Function() App.Form1.ListBox1.Items.Cast(Of String).ToArray()))
        Assert.DoesNotContain("3,食塩", Run(Function() App.Form1.ListBox2.Items.Cast(Of String).ToArray()))
    End Sub

End Class
