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
    ' パン袋: 500円/550円 and 200 g for 100.
    Private Const Bag As String = "H1,パン袋,パンブクロ,500,100,200,,袋,,,,550,0.1,,,,,,,,削除厳禁"
    ' あんパン: dough 強力粉 100 + 砂糖 20 + 食塩 2 (%), 分割重量 61 g, filling カスタード 30 g per 61 g of dough,
    ' one パン袋, 150円/162円, finished at 90 %.
    Private Const Bun As String = "1,あんパン,アンパン,説明,工程,1#強力粉#100#生地#####<>2#砂糖#20######<>3#食塩#2######,61,,,,J1#カスタード#30#61#####,150,%,パン,要点,備考,90,162,0.08,<><><><><><><>,H1#パン袋#1######,,,,,,,削除厳禁"

    Public Sub New()
        Run(Sub() ResetData())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    ''' <summary>Opens the main window on the data given, with the product view and the home-made view of WhichItemPageFile.</summary>
    Private Sub OpenWith(ByVal pages As String)
        WriteData(Module1.File, Flour, Sugar, Salt)
        WriteData(File6, Custard)
        WriteData(File12, Bag)
        WriteData(File2, Bun)
        WriteData(WhichItemPageFile, pages)
        WriteData(File11, "税抜き", "パン工房<>東京都<>03-0000-0000<>")
        OpenMain()
    End Sub

    Private Function Page(ByVal file As String) As String
        Return String.Join(vbLf, ReadData(file))
    End Function

    <Fact>
    Public Sub HomeMadeCostBreakdownComesFromItsRecipeAndYield()
        OpenWith("page1,page2,")
        Run(Sub() App.Form1.ListBox2.SelectedItem = "J1,カスタード" & JikaAddWord)
        Dim text = Page(File7)
        ' 400 g 強力粉 and 600 g 砂糖 per 1000 g of dough: 100 + 120 = 220円, 108 + 129.6 = 237.6円, over 0.8.
        Assert.Contains("<th>合計</th><th>-</th><th>-</th><th nowrap>1250 &#8658; 1000", text)
        Assert.Contains("</th><th>275</th><th>297</th><th>-</th></tr>", text)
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
        Assert.Contains("<TD>製品原価</TD><TD>22.85円(税抜き)/1個<br>24.68円(税込み)/1個</TD>", text)
        Assert.Contains("<TD>製品原価率</TD><TD>15.23%(税抜き)<br>15.23%(税込み)</TD>", text)
        Assert.Contains("<TD>包材等価格</TD><TD>5円(税抜き)/1個<br>5.5円(税込み)/1個</TD>", text)
        Assert.Contains("<TD>製品原価(包材等込み)</TD><TD>27.85円(税抜き)/1個<br>30.18円(税込み)/1個</TD>", text)
        Assert.Contains("<TD>製品熱量</TD><TD width=80%>344.83kcal/1個</TD>", text)
        Assert.Contains("<TD>製品食塩相当量</TD><TD>1g/1個</TD>", text)
    End Sub

End Class
