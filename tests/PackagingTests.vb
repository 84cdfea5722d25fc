Imports System.Reflection
''' <summary>Packaging (包材等): register, correct and delete, search and browse by category.</summary>
<Collection("UI")>
Public Class PackagingTests
    Implements IDisposable

    ''' <summary>
    ''' Bag: 500 yen for 100 (550 with tax), 2 g each, category 袋, rate 0.1. Box: 80 yen for 1 (86.4
    ''' with tax), 30 g, category 箱, rate 0.08.
    ''' </summary>
    Private Const Bag As String = "H1,パン袋,パンブクロ,500,100,2,薄い袋,袋,,,,550,0.1,,,,,,,,削除厳禁"
    Private Const Box As String = "H2,ケーキ箱,ケーキバコ,80,1,30,,箱,,,,86.4,0.08,,,,,,,,削除厳禁"

    Public Sub New()
        Run(Sub() ResetData())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    ''' <summary>Fills Form26 and presses 登録 (the message box it opens is left to the caller).</summary>
    Private Sub Register(ByVal name As String, ByVal price As String, ByVal count As String)
        ' The menu click is run and waited for, so Form26 exists before its fields are filled.
        Menu("包材等の登録RToolStripMenuItem")
        Run(Sub()
                App.Form26.TextBox1.Text = name
                App.Form26.TextBox4.Text = price
                App.Form26.TextBox5.Text = count
                App.Form26.ComboBox1.Text = "袋"
            End Sub)
        ' The click is posted so that the caller can answer the message box it ends in.
        Post(Sub() App.Form26.Button1.PerformClick())
    End Sub

    Private Function Items() As String()
        Return Run(Function() App.Form1.ListBox15.Items.Cast(Of String).ToArray())
    End Function

    ''' <summary>Clicks a menu item of Form1 by its name, as the user picks it from the menu.</summary>
    Private Sub Menu(ByVal item As String, Optional ByVal wait As Boolean = True)
        Dim click As Action = Sub() Form1Menu(item).PerformClick()
        ' Pass wait as False when the click ends in a message box, which would otherwise block
        ' Run. The caller then answers the box.
        If wait Then Run(click) Else Post(click)
    End Sub

    Private Sub SelectItem(ByVal text As String)
        Run(Sub() App.Form1.ListBox15.SelectedItem = text)
    End Sub

    Private Function Selected() As String
        Return Run(Function() CStr(App.Form1.ListBox15.SelectedItem))
    End Function

    <Fact>
    Public Sub TwoItemsRegisteredThroughForm26AreWrittenAndListed()
        OpenMain()
        Register("パン袋", "500", "100")
        Assert.Equal("登録しました。", Answer())
        ' Price and count are both empty, which the rule that they come as a pair allows.
        Register("紙,袋", "", "")
        Assert.Equal("登録しました。", Answer())
        ' The comma in a name is stored as a full-width comma, so the record keeps its field
        ' count. 500 at the default 8 % gives 540, and an empty price leaves the taxed price
        ' empty.
        Assert.Equal({"H1,パン袋,,500,100,,,袋,,,,540,0.08,,,,,,,,削除厳禁", "H2,紙，袋,,,,,,袋,,,,,0.08,,,,,,,,削除厳禁"}, ReadData(File12))
        Assert.Equal({"H1,パン袋" & HouAddWord, "H2,紙，袋" & HouAddWord}, Items())
    End Sub

    <Fact>
    Public Sub Form26RefusesAMissingNameOrPrice()
        OpenMain()
        Register("", "500", "100")
        Assert.Equal("包材等名は必ず入力してください。", Answer())
        Register("パン袋", "", "100")
        Assert.Equal("価格と個(枚)数は必ずペアで入力してください", Answer())
        ' Neither refusal creates File12.
        Assert.False(IO.File.Exists(File12))
    End Sub

    <Fact>
    Public Sub CorrectingAnItemThroughForm27RewritesItsRecordAndItsNameInProducts()
        ' ケーキ箱 has no rate stored: the page reads it as 8%, and so must Form27.
        Dim untaxedBox = Replace(Box, ",0.08,", ",,")
        WriteData(File12, Bag, untaxedBox)
        WriteData(File2, "1,あんパン,アンパン,,,,60,,,,,100,%,パン,,,100,108,0.08,<><><><><><><>,H1#パン袋#1######<>H2#ケーキ箱#1######,,,,,,,削除厳禁")
        OpenMain()
        ' Form3 is opened so that its ComboBox31 list can be checked after the rename.
        Run(Sub() App.Form3.Show())
        SelectItem("H1,パン袋" & HouAddWord)
        Menu("包材等の修正削除UToolStripMenuItem")
        Dim f = Run(Function() App.Form27)
        ' Form27 loads H1's ID, description and category, and shows the stored 0.1 as 10%.
        Assert.Equal({"H1", "薄い袋", "袋", "10%"}, Run(Function() {f.TextBox11.Text, f.TextBox3.Text, f.ComboBox1.Text, f.ComboBox2.Text}))
        Run(Sub()
                f.TextBox1.Text = "ポリ袋"
                ' Changing the rate to 8 % recomputes the taxed price: 500 × 1.08 = 540.
                f.ComboBox2.Text = "8%"
            End Sub)
        Post(Sub() f.Button1.PerformClick())
        ' A rename first reports the name change, then the correction.
        Assert.Contains("包材等名が変更されました", Answer())
        Assert.Equal("修正しました。", Answer())
        Assert.Equal({"H1,ポリ袋,パンブクロ,500,100,2,薄い袋,袋,,,,540,0.08,,,,,,,,削除厳禁", untaxedBox}, ReadData(File12))
        ' The product's packaging entry takes the new name, and H2's entry is untouched.
        Assert.Contains(",H1#ポリ袋#1######<>H2#ケーキ箱#1######,", ReadData(File2)(0))
        Assert.Equal("H1,ポリ袋" & HouAddWord, Selected())
        Assert.Contains("H1,ポリ袋" & HouAddWord, Run(Function() App.Form3.ComboBox31.Items.Cast(Of String).ToArray()))
        SelectItem("H2,ケーキ箱" & HouAddWord)
        ' Selecting H2 writes its page to File3, where the missing rate is read as 8%.
        Assert.Contains("<B>税率：</B>8%", String.Join("", ReadData(File3)))
        Menu("包材等の修正削除UToolStripMenuItem")
        Assert.Equal("8%", Run(Function() App.Form27.ComboBox2.Text))
    End Sub

    <Fact>
    Public Sub DeletingThroughForm27AndThroughTheMenuRemovesTheRecordAndItsImage()
        ' The three fields after the category become 1, 1 and .png, which gives H1 an image at
        ' PkgImage\H1.png.
        WriteData(File12, Replace(Bag, ",袋,,,,", ",袋,1,1,.png,"), Box)
        Dim image = Module1.Dir & "\PkgImage\H1.png"
        IO.File.Copy(IO.Path.Combine(RepoDir(), "src", "Resources", "blank.png"), image)
        OpenMain()
        SelectItem("H1,パン袋" & HouAddWord)
        Menu("包材等の修正削除SToolStripMenuItem")
        ' Button2 deletes the item open in Form27 after the user answers Yes.
        Post(Sub() App.Form27.Button2.PerformClick())
        Assert.Contains("「パン袋」を削除", Answer(DialogResult.Yes))
        Assert.Equal("削除しました。", Answer())
        Assert.Equal({Box}, ReadData(File12))
        Assert.False(IO.File.Exists(image))
        Assert.Equal({"H2,ケーキ箱" & HouAddWord}, Items())
        ' Form27 closes after the deletion.
        Assert.False(Run(Function() Application.OpenForms.OfType(Of Form27).Any()))
        SelectItem("H2,ケーキ箱" & HouAddWord)
        ' The click is posted without waiting, because the menu asks Yes/No before deleting.
        Menu("包材等の削除DToolStripMenuItem", False)
        Answer(DialogResult.Yes)
        Assert.Equal("削除しました。", Answer())
        Assert.Empty(ReadData(File12))
        Assert.Empty(Items())
    End Sub

    <Fact>
    Public Sub AnItemsPageAndThePackagingListAreWritten()
        WriteData(File12, Box, Bag)
        OpenMain()
        SelectItem("H1,パン袋" & HouAddWord)
        ' Selecting an item writes its page to File3.
        Dim page = String.Join("", ReadData(File3))
        Assert.Contains("<font size=+3>パン袋" & HouAddWord & "</font>", page)
        Assert.Contains("<B>分類：</B>袋</TD><TD align=right><B>ID：</B>H1／<B>税率：</B>10%", page)
        ' Bag's stored prices are shown per 100 pieces, with and without tax.
        Assert.Contains("500円<small>(税抜き)</small>/100個<br>550円<small>(税込み)</small>/100個", page)
        Menu("包材等一覧PToolStripMenuItem")
        Dim list = String.Join("", ReadData(File5))
        Assert.Contains("<TD>1</TD><TD>H1</TD><TD>パン袋</TD><TD>パンブクロ</TD><TD>10%</TD><TD>500/100=2<small> (税抜き)</small><br>550/100=2<small> (税込み)</small></TD>", list)
        Assert.Contains("<TD>2</TD><TD>H2</TD><TD>ケーキ箱</TD>", list)
    End Sub

    <Fact>
    Public Sub TheShowAndHideTogglesAddAndDropTheirSectionsOfTheProductPage()
        WriteData(Module1.File, "1,強力粉,250,1000,3370,1000,キョウリキコ,,,,,15,1000,27,1000,0,1000,粉類,118,1000,718,1000,,,,,,,100,270,0.08,250,270,,,,,削除厳禁")
        WriteData(File6, "J1,カスタード,カスタード,,,1#強力粉#100######,,,,,250,1000,g,その他,,3370,1000,15,1000,27,1000,0,1000,118,1000,718,1000,,1000,,1000,,1000,100,270,,,,,,,,,削除厳禁",
                         "J2,クリーム,クリーム,,,J1#カスタード#100######,,,,,250,1000,g,その他,,3370,1000,15,1000,27,1000,0,1000,118,1000,718,1000,,1000,,1000,,1000,100,270,,,,,,,,,削除厳禁")
        WriteData(File2, "1,あんパン,アンパン,,,1#強力粉#100######<>J2#クリーム#50######,60,,,,,100,%,パン,,,100,108,0.08,<><><><><><><>,H1#パン袋#1######,,,,,,,削除厳禁")
        WriteData(File12, Bag)
        WriteData(File11, "税抜き", "パン工房<>東京都<>03-0000-0000<>")
        OpenMain()
        Run(Sub() App.Form1.ListBox1.SelectedItem = "1,あんパン")
        Dim page = Function(item As String)
                       ' Each toggle is a menu click that rewrites the product page, which is then
                       ' read back from File4.
                       Menu(item)
                       Return String.Join("", ReadData(File4))
                   End Function
        ' As the pairs of assertions show, the items ending in 2 toggle nested home-made
        ' ingredients, the ones with no suffix toggle the product cost, and the ones ending in 1
        ' toggle the dough energy.
        Assert.Contains("自家製原材料の配合に含まれる自家製原材料", page("表示ToolStripMenuItem2"))
        Assert.DoesNotContain("自家製原材料の配合に含まれる自家製原材料", page("非表示ToolStripMenuItem2"))
        Assert.DoesNotContain("<TD>製品原価</TD>", page("非表示ToolStripMenuItem"))
        Assert.Contains("<TD>製品原価</TD>", page("表示ToolStripMenuItem"))
        Assert.DoesNotContain("<TD>生地熱量</TD>", page("非表示ToolStripMenuItem1"))
        Assert.Contains("<TD>生地熱量</TD>", page("表示ToolStripMenuItem1"))
    End Sub

    <Fact>
    Public Sub SearchMatchesKanaAndWidthAlikeAndPicksTheItem()
        WriteData(File12, Bag, Box)
        OpenMain()
        Menu("包材等の検索ToolStripMenuItem")
        Dim f = Run(Function() App.Form29)
        Dim search = Function(word As String) Run(Function()
                                                       f.TextBox1.Text = word
                                                       f.Button1.PerformClick()
                                                       Return f.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()
                                                   End Function)
        ' Hiragana けーき matches katakana ケーキ, and half-width ﾊﾟﾝ matches full-width パン.
        Assert.Equal({"H2,ケーキ箱" & HouAddWord}, search("けーき"))
        Assert.Equal({"H1,パン袋" & HouAddWord}, search("ﾊﾟﾝ"))
        ' A search with no match shows a single node carrying the message.
        Assert.Equal({"該当するデータがありません。"}, search("容器"))
        search("ﾊﾟﾝ")
        ' Selecting a result node selects the same item in ListBox15.
        Run(Sub() f.TreeView1.SelectedNode = f.TreeView1.Nodes(0))
        Assert.Equal("H1,パン袋" & HouAddWord, Selected())
    End Sub

    <Fact>
    Public Sub BrowsingByCategoryShowsEachItemUnderItsCategory()
        WriteData(File12, Bag, Box)
        OpenMain()
        Menu("包材等の分野ToolStripMenuItem")
        Dim tree = Run(Function() App.Form28.TreeView1)
        Dim shown = Run(Function() tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text & ":" & String.Join("|", n.Nodes.Cast(Of TreeNode).Select(Function(c) c.Text))).ToArray())
        ' All five categories are listed in a fixed order, empty ones included, and each item
        ' appears under its record's category.
        Assert.Equal({"袋:H1,パン袋" & HouAddWord, "箱:H2,ケーキ箱" & HouAddWord, "容器:", "シール・ラベル:", "その他:"}, shown)
        Run(Sub()
                Dim node = tree.Nodes(1).Nodes(0)
                tree.SelectedNode = node
                ' OnNodeMouseDoubleClick is protected, so reflection raises a double-click on
                ' ケーキ箱's node, which selects that item in the main list.
                GetType(TreeView).GetMethod("OnNodeMouseDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tree, {New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0)})
            End Sub)
        Assert.Equal("H2,ケーキ箱" & HouAddWord, Selected())
    End Sub

End Class
