Imports System.Reflection
''' <summary>Products: register (Form3), edit and delete (Form7), the ingredient pickers Form9 and Form10, search (Form6), categories (Form4).</summary>
<Collection("UI")>
Public Class ProductTests
    Implements IDisposable

    ''' <summary>
    ''' Each test starts from an emptied data folder holding two raw materials, one J1 item and one
    ''' H1 packaging item. They are written before OpenMain shows Form1, so its lists are filled
    ''' from them when it opens.
    ''' </summary>
    Public Sub New()
        Run(Sub() ResetData())
        WriteData(Module1.File, "1,強力粉,250,1000,3370,1000,キョウリキコ,,,,,15,1000,27,1000,0,1000,粉類,118,1000,718,1000,,,,,,,100,270,0.08,250,270,,,,,削除厳禁",
                                "2,上白糖,200,1000,3840,1000,ジョウハクトウ,,,,,0,1000,0,1000,0,1000,糖類,0,1000,992,1000,,,,,,,100,216,0.08,200,216,,,,,削除厳禁")
        WriteData(File6, "J1,カスタード,カスタード,,,1#強力粉#100######,,,,,250,1000,g,その他,,3370,1000,15,1000,27,1000,0,1000,118,1000,718,1000,,1000,,1000,,1000,100,270,,,,,,,,,削除厳禁")
        WriteData(File12, "H1,パン袋,パンブクロ,500,100,2,,袋,,,,550,0.1,,,,,,,,削除厳禁")
        OpenMain()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposes every open window, so no window from this test is left open for the next one.
        CloseAll()
    End Sub

    ''' <summary>Double-clicks the node of that text in a tree of the program's, as a user picks a row.</summary>
    Private Shared Sub DoubleClick(ByVal tree As TreeView, ByVal text As String)
        ' Searches the root nodes and their direct children only, one level deep. First throws if
        ' no node has exactly that text, which fails the test.
        Dim node = tree.Nodes.Cast(Of TreeNode).SelectMany(Function(r) r.Nodes.Cast(Of TreeNode).Concat({r})).First(Function(n) n.Text = text)
        tree.SelectedNode = node
        ' TreeView's protected OnNodeMouseDoubleClick is called by reflection with a left-button,
        ' two-click event. The form's NodeMouseDoubleClick handler then runs for the selected
        ' node, as it would for a real double-click.
        GetType(TreeView).GetMethod("OnNodeMouseDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).
            Invoke(tree, {New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0)})
    End Sub

    ''' <summary>
    ''' Returns only the root nodes' texts; child nodes are not included.
    ''' </summary>
    Private Shared Function Texts(ByVal tree As TreeView) As String()
        Return tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()
    End Function

    ''' <summary>Writes two products, the second in category 菓子パン, and reloads Form1's product list.</summary>
    Private Sub TwoProducts()
        ' Product 2 has two dough rows joined by "<>", the J1 filling row, the H1 packaging row,
        ' and ".png" in field 9.
        WriteData(File2, "1,あんパン,アンパン,,,1#強力粉#100######,60,,,,,100,%,パン,,,100,108,0.08,<><><><><><><>,,,,,,,,削除厳禁",
                         "2,メロンパン,メロンパン,,,1#強力粉#100######<>2#上白糖#20######,60,2,2,.png,J1#カスタード#30#60#####,150,%,菓子パン,,,100,162,0.08,<><><><><><><>,H1#パン袋#1######,,,,,,,削除厳禁")
        ' Form1's product list was filled before File2 existed, so Item_Load rereads File2 into
        ' it.
        Run(Sub() Item_Load())
    End Sub

    ''' <summary>Clicks a menu item of Form1 (its fields are Private) as a user does.</summary>
    Private Shared Sub ClickMenu(ByVal name As String)
        ' Form1Menu reads the item from a non-public property of Form1, and PerformClick runs its
        ' Click handlers. Callers wrap this in Run so it happens on the UI thread.
        Form1Menu(name).PerformClick()
    End Sub

    ''' <summary>Selects product 2 in Form1 and opens it in Form7 through the menu 製品の修正・削除.</summary>
    Private Sub OpenForm7()
        TwoProducts()
        Run(Sub()
                ' List items have the form "ID,name", so selecting by that string picks product 2
                ' before the menu opens it in Form7.
                App.Form1.ListBox1.SelectedItem = "2,メロンパン"
                ClickMenu("商品の修正削除ToolStripMenuItem")
            End Sub)
    End Sub

    ''' <summary>Fills Form3 with a product of two dough rows (the second picked from its list), a filling row and a packaging item.</summary>
    Private Sub FillForm3(ByVal name As String)
        Run(Sub()
                ClickMenu("商品の登録ToolStripMenuItem1")
                Dim f = App.Form3
                f.TextBox1.Text = name
                f.TextBox2.Text = "メロンパン"
                f.ComboBox29.Text = "菓子パン"
                f.ComboBox1.SelectedItem = "1,強力粉"
                f.TextBox5.Text = "100"
                ' Button7 adds a second dough row, and the double-click on TreeView2 picks 上白糖
                ' into it. The saved record shows that row as "2#上白糖#20######" after "<>".
                f.Button7.PerformClick()
                DoubleClick(f.TreeView2, "2,上白糖")
                f.TextBox6.Text = "20"
                f.TextBox20.Text = "60"
                ' The J1 and H1 entries are listed with JikaAddWord and HouAddWord appended, so
                ' they must be selected with those suffixes.
                f.ComboBox16.SelectedItem = "J1,カスタード" & JikaAddWord
                f.TextBox26.Text = "30"
                f.TextBox27.Text = "60"
                f.ComboBox31.SelectedItem = "H1,パン袋" & HouAddWord
                f.TextBox60.Text = "1"
                f.TextBox25.Text = "150"
                f.ComboBox30.Text = "8%"
            End Sub)
    End Sub

    <Fact>
    Public Sub RegisteringAProductWritesItsRecordAndSelectsIt()
        FillForm3("メロンパン")
        ' Button1 shows a modal message box, so the click is posted rather than run. Run would
        ' wait on the UI thread until the box closed, but only Answer on this thread can close it.
        Post(Sub() App.Form3.Button1.PerformClick())
        Assert.Equal("登録しました。", Answer())
        Dim selected = Run(Function() App.Form1.ListBox1.SelectedItem)
        Dim rec = Split(ReadData(File2).Single(), ",")
        ' The record is checked only at the fields the form filled: 0 the ID, 1 the name, 5 the
        ' dough rows, 10 the filling row, 13 the category, 20 the packaging row, and 6, 11 and 27.
        Assert.Equal(28, rec.Length)
        Assert.Equal({"1", "メロンパン", "1#強力粉#100######<>2#上白糖#20######", "60", "J1#カスタード#30#60#####", "150", "菓子パン", "H1#パン袋#1######", "削除厳禁"},
                     {rec(0), rec(1), rec(5), rec(6), rec(10), rec(11), rec(13), rec(20), rec(27)})
        Assert.Equal("1,メロンパン", selected)
        ' After the product is registered, the picking tree TreeView2 is hidden.
        Assert.False(Run(Function() App.Form3.TreeView2.Visible))
    End Sub

    <Fact>
    Public Sub AProductWithoutANameIsRefused()
        FillForm3("")
        Post(Sub() App.Form3.Button1.PerformClick())
        Assert.Equal("製品の名前は必ず入力してください。", Answer())
        ' The constructor writes no File2, so its absence shows the refused product was not saved.
        Assert.False(IO.File.Exists(File2))
    End Sub

    <Fact>
    Public Sub EditingAProductInForm7RewritesItsLine()
        OpenForm7()
        Run(Sub()
                ' Field 11 changes from 150 to 180. Clearing ComboBox2 and TextBox6 drops the
                ' second dough row, which leaves only "1#強力粉#100######" in field 5.
                App.Form7.TextBox26.Text = "180"
                App.Form7.ComboBox2.SelectedItem = ""
                App.Form7.TextBox6.Text = ""
            End Sub)
        Post(Sub() App.Form7.Button1.PerformClick())
        Assert.Equal("修正しました。", Answer())
        Dim selected = Run(Function() App.Form1.ListBox1.SelectedItem)
        Dim lines = ReadData(File2)
        Dim rec = Split(lines(1), ",")
        ' Product 1 stays unchanged as the first line, while product 2 is rewritten in place on
        ' the second line with all 28 fields.
        Assert.Equal(2, lines.Length)
        Assert.StartsWith("1,あんパン,", lines(0))
        Assert.Equal(28, rec.Length)
        Assert.Equal({"2", "メロンパン", "1#強力粉#100######", "J1#カスタード#30#60#####", "180", "H1#パン袋#1######", "削除厳禁"},
                     {rec(0), rec(1), rec(5), rec(10), rec(11), rec(20), rec(27)})
        Assert.Equal("2,メロンパン", selected)
    End Sub

    <Fact>
    Public Sub DeletingAProductInForm7RemovesItsLineAndImage()
        Dim image = Module1.Dir & "/ItemsImage/2.png"
        ' A real 2×2 PNG is saved as ItemsImage/2.png for product 2, so the delete can be checked
        ' by the file's disappearance.
        Using b As New Drawing.Bitmap(2, 2), m As New IO.MemoryStream()
            b.Save(m, Drawing.Imaging.ImageFormat.Png)
            IO.File.WriteAllBytes(image, m.ToArray())
        End Using
        OpenForm7()
        Post(Sub() App.Form7.Button2.PerformClick())
        Assert.Contains("「メロンパン」を削除しますか？", Answer(DialogResult.No))
        ' Answering No leaves both lines in File2.
        Assert.Equal(2, Run(Function() ReadData(File2).Length))
        Post(Sub() App.Form7.Button2.PerformClick())
        ' Answering Yes deletes the product. A second box then reports the deletion, and Answer
        ' waits for the posted click to end before the file and list checks run.
        Assert.Contains("「メロンパン」を削除しますか？", Answer(DialogResult.Yes))
        Assert.Equal("削除しました。", Answer())
        Assert.Equal({"1,あんパン"}, Run(Function() App.Form1.ListBox1.Items.Cast(Of String).ToArray()))
        Assert.Single(ReadData(File2))
        Assert.StartsWith("1,あんパン,", ReadData(File2)(0))
        Assert.False(IO.File.Exists(image))
        Assert.False(Run(Function() App.Form7.Visible))
    End Sub

    <Fact>
    Public Sub Form10PutsTheIngredientPickedIntoTheForm7RowOfItsButton()
        OpenForm7()
        Run(Sub()
                ' Button41 opens Form10 for one row. A half-width katakana search with Button2
                ' finds J1, and double-clicking it fills ComboBox3.
                App.Form7.Button41.PerformClick()
                App.Form10.TextBox3.Text = "ｶｽﾀ"
                App.Form10.Button2.PerformClick()
                DoubleClick(App.Form10.TreeView1, "J1,カスタード" & JikaAddWord)
                ' Button60 opens Form10 for another row. This time Button1 searches by hiragana
                ' and asks whether to use the hit, so the click is posted and answered Yes.
                App.Form7.Button60.PerformClick()
                App.Form10.TextBox1.Text = "かすたーど"
            End Sub)
        Post(Sub() App.Form10.Button1.PerformClick())
        Assert.Contains("[J1,カスタード" & JikaAddWord & "]が見つかりました。", Answer(DialogResult.Yes))
        ' ComboBox3 and ComboBox17 receive the picks and ComboBox4 stays empty. ComboBox2 and
        ' ComboBox16 keep the values loaded from product 2's record.
        Assert.Equal({"2,上白糖", "J1,カスタード" & JikaAddWord, "", "J1,カスタード" & JikaAddWord, "J1,カスタード" & JikaAddWord},
                     Run(Function() {App.Form7.ComboBox2.Text, App.Form7.ComboBox3.Text, App.Form7.ComboBox4.Text, App.Form7.ComboBox16.Text, App.Form7.ComboBox17.Text}))
    End Sub

    <Fact>
    Public Sub Form9PutsTheIngredientPickedIntoTheRowOfItsButton()
        Run(Sub()
                ClickMenu("商品の登録ToolStripMenuItem1")
                ' Button40 opens Form9 for Form3's third row. The half-width "ｶｽﾀ" search finds
                ' only J1, neither raw material.
                App.Form3.Button40.PerformClick()
                App.Form9.TextBox3.Text = "ｶｽﾀ"
                App.Form9.Button2.PerformClick()
            End Sub)
        Assert.Equal({"J1,カスタード" & JikaAddWord}, Run(Function() Texts(App.Form9.TreeView1)))
        Run(Sub() DoubleClick(App.Form9.TreeView1, "J1,カスタード" & JikaAddWord))
        ' The pick goes into ComboBox3 only; ComboBox1 and ComboBox2 stay empty.
        Assert.Equal({"", "", "J1,カスタード" & JikaAddWord}, Run(Function() {App.Form3.ComboBox1.Text, App.Form3.ComboBox2.Text, App.Form3.ComboBox3.Text}))
    End Sub

    <Fact>
    Public Sub SearchingProductsFindsKatakanaByHiraganaAndSelectsTheHit()
        TwoProducts()
        Run(Sub()
                ClickMenu("商品検索KToolStripMenuItem")
                ' The hiragana "めろん" matches the katakana name メロンパン; あんパン is not matched.
                App.Form6.TextBox1.Text = "めろん"
                App.Form6.Button1.PerformClick()
            End Sub)
        Dim hits = Run(Function() Texts(App.Form6.TreeView1))
        ' The hits are read first. Selecting a hit node in Form6 then selects the same product in
        ' Form1's ListBox1.
        Run(Sub() App.Form6.TreeView1.SelectedNode = App.Form6.TreeView1.Nodes(0))
        Assert.Equal({"2,メロンパン"}, hits)
        Assert.Equal("2,メロンパン", Run(Function() App.Form1.ListBox1.SelectedItem))
        Run(Sub()
                App.Form6.TextBox1.Text = "食パン"
                App.Form6.Button1.PerformClick()
            End Sub)
        ' When nothing matches, the tree holds a single node carrying the message instead of being
        ' empty.
        Assert.Equal({"該当するデータがありません。"}, Run(Function() Texts(App.Form6.TreeView1)))
    End Sub

    <Fact>
    Public Sub Form4ListsProductsByCategoryAndSelectsThePick()
        TwoProducts()
        Run(Sub() ClickMenu("商品の分野BToolStripMenuItem"))
        ' Only category nodes that have children are kept, each as "category:child|child", so
        ' empty category nodes do not affect the comparison.
        Dim tree = Run(Function() App.Form4.TreeView1.Nodes.Cast(Of TreeNode).Where(Function(r) r.Nodes.Count > 0).Select(Function(r) r.Text & ":" & String.Join("|", r.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))).ToArray())
        Assert.Equal({"パン:1,あんパン", "菓子パン:2,メロンパン"}, tree)
        ' Double-clicking a product node selects that product in Form1.
        Run(Sub() DoubleClick(App.Form4.TreeView1, "2,メロンパン"))
        Assert.Equal("2,メロンパン", Run(Function() App.Form1.ListBox1.SelectedItem))
    End Sub

End Class
