''' <summary>The main window's pages, lists and CSV files, and the cost calculation they rest on.</summary>
<Collection("UI")>
Public Class MainWindowTests
    Implements IDisposable

    ' 強力粉 250円(税抜き)/270円(税込み) per 1000 g, 3370 kcal and 0 g salt per 1000 g; 砂糖 200/216円, 3870 kcal;
    ' 食塩 100/108円 per 1000 g, 1000 g salt per 1000 g.
    Private Const Flour As String = "1,強力粉,250,1000,3370,1000,キョウリキコ,,,,小麦粉,15,1000,27,1000,0,1000,粉類,118,1000,718,1000,,,,,,,100,270,0.08,250,270,,,,,"
    Private Const Sugar As String = "2,砂糖,200,1000,3870,1000,サトウ,,,,,0,1000,0,1000,0,1000,糖類,0,1000,998,1000,,,,,,,100,216,0.08,200,216,,,,,"
    Private Const Salt As String = "3,食塩,100,1000,0,1000,ショクエン,,,,,0,1000,0,1000,1000,1000,調味料,0,1000,0,1000,,,,,,,100,108,0.08,100,108,,,,,"
    ' カスタード: 強力粉 100 + 砂糖 150, finished at 80 %.
    Private Const Custard As String = "J1,カスタード,カスタード,,,1#強力粉#100######<>2#砂糖#150######,,,,,275,1000,g,その他,,,1000,,1000,,1000,,1000,,1000,,1000,,1000,,1000,,1000,80,297,,,,,,,,,削除厳禁"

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
        WriteData(WhichItemPageFile, pages)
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

End Class
