''' <summary>Raw materials: register (Form2), correct and delete (Form5), search (Form8), browse by category (Form11).</summary>
<Collection("UI")>
Public Class RawMaterialTests
    Implements IDisposable

    ''' <summary>
    ''' Field 10 holds "パン用". The tax-included price 270 in fields 29 and 32 is 250 × 1.08, matching
    ''' the 0.08 rate in field 30.
    ''' </summary>
    Private Const Kyoriki As String = "1,強力粉,250,1000,3370,1000,キョウリキコ,,,,パン用,15,1000,27,1000,0,1000,粉類,118,1000,718,1000,,,,,,,100,270,0.08,250,270,,,,,削除厳禁"
    Private Const Sato As String = "2,上白糖,200,1000,3840,1000,ジョウハクトウ,,,,,0,1000,0,1000,0,1000,糖類,0,1000,992,1000,,,,,,,100,216,0.08,200,216,,,,,削除厳禁"

    Public Sub New()
        Run(Sub() ResetData())
        OpenMain()
        ' Config1 is set after the main window opens; the pages checked below label the entered
        ' price with it.
        Config1 = "税抜き"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    ''' <summary>Clicks an item of Form1's main menu.</summary>
    Private Sub ClickMenu(ByVal name As String)
        Run(Sub()
                ' Only the items under each top-level menu of MenuStrip1 are searched, so a
                ' top-level item itself cannot be found this way.
                Dim items = CType(App.Form1.Controls.Find("MenuStrip1", True)(0), MenuStrip).Items.OfType(Of ToolStripMenuItem)
                items.SelectMany(Function(m) m.DropDownItems.OfType(Of ToolStripItem)).First(Function(m) m.Name = name).PerformClick()
            End Sub)
    End Sub

    ''' <summary>Fills the form's text boxes and combo boxes named by the pairs (name, value).</summary>
    Private Sub Fill(ByVal f As Func(Of Form), ParamArray pairs() As String)
        ' f is evaluated on the UI thread, and each control is looked up by name among the form's
        ' direct children only. A name that isn't found there, or an odd number of arguments,
        ' makes the loop throw.
        Run(Sub()
                For i = 0 To pairs.Length - 1 Step 2
                    f().Controls(pairs(i)).Text = pairs(i + 1)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub RegisteringTwoRawMaterialsAppendsTwoRecordsWithFreeIDs()
        ' A product still uses raw ID 1 (deleted since), so the first new ID is 2.
        WriteData(File2, "1,あんパン,,,,1#古い粉#100#生地#####,60,,,,,100,%,パン,,,100,108,0.08,<><><><><><><>,,,,,,,,削除厳禁")
        ClickMenu("原材料の登録ToolStripMenuItem")
        ' The comma, line break and # typed into TextBox7 are stored in field 10 as "，<br>＃1", so
        ' the record keeps its field count.
        Fill(Function() App.Form2, "TextBox1", "強力粉", "TextBox6", "キョウリキコ", "ComboBox1", "粉類", "TextBox2", "250", "TextBox3", "1000",
             "TextBox4", "3370", "TextBox5", "1000", "TextBox21", "118", "TextBox22", "1000", "TextBox29", "90", "TextBox7", "パン用," & vbCrLf & "#1")
        Post(Sub() App.Form2.Button1.PerformClick())
        Assert.Equal("登録しました。", Answer())
        ' Button5 empties the form between the two registrations, which is why the second record's
        ' unfilled fields come out empty.
        Run(Sub() App.Form2.Button5.PerformClick())
        Fill(Function() App.Form2, "TextBox1", "上白糖", "ComboBox1", "糖類", "ComboBox2", "10%", "TextBox2", "200", "TextBox3", "1000")
        Post(Sub() App.Form2.Button1.PerformClick())
        Assert.Equal("登録しました。", Answer())

        ' A yield of 90 gives an edible-part price of 250 ÷ 0.9 = 277.78, and at 8% that becomes
        ' 277.78 × 1.08 = 300. The second record's 10% gives 0.1 in field 30, and 200 × 1.1 = 220.
        Assert.Equal({"2,強力粉,250,1000,3370,1000,キョウリキコ,,,,パン用，<br>＃1,,,,,,,粉類,118,1000,,,,,,,,,90,270,0.08,277.78,300,,,,,削除厳禁",
                      "3,上白糖,200,1000,,,,,,,,,,,,,,糖類,,,,,,,,,,,,220,0.1,200,220,,,,,削除厳禁"}, ReadData(Module1.File))
        ' The last material registered ends up selected in Form1.
        Assert.Equal("3,上白糖", Run(Function() App.Form1.ListBox2.SelectedItem))
        ' File3 is the page shown for the selected material, read as Shift_JIS. Selecting 2,強力粉
        ' rewrites it with that material's details.
        Assert.Contains("<B>価格：</B><BR>200円<small>(税抜き)</small>/1000ｸﾞﾗﾑ<br>220円<small>(税込み)</small>", IO.File.ReadAllText(File3, Sjis))
        Run(Sub() App.Form1.ListBox2.SelectedItem = "2,強力粉")
        Dim page = IO.File.ReadAllText(File3, Sjis)
        Assert.Contains("<B>分類：</B>粉類</TD><TD align=right><B>ID：</B>2／<B>税率：</B>8%／<B>歩留まり：</B>90%", page)
        Assert.Contains("<B>可食部価格：</B><BR>277.78円<small>(税抜き)</small>/1000ｸﾞﾗﾑ<br>300円<small>(税込み)</small>", page)
        Assert.Contains("<B>たんぱく質：</B><BR>118ｸﾞﾗﾑ/1000ｸﾞﾗﾑ", page)
    End Sub

    <Fact>
    Public Sub RegistrationRefusesAnEmptyNameAndAPriceWithoutItsWeight()
        Run(Sub() App.Form2.Show())
        Fill(Function() App.Form2, "ComboBox1", "粉類", "TextBox2", "250")
        Post(Sub() App.Form2.Button1.PerformClick())
        ' With no name, the name check answers first, before the price and weight pair is checked.
        Assert.Equal("原材料名は必ず入力してください。", Answer())
        Fill(Function() App.Form2, "TextBox1", "強力粉")
        Post(Sub() App.Form2.Button1.PerformClick())
        ' A price in TextBox2 without its weight in TextBox3 is refused, and no raw material file
        ' is written.
        Assert.Contains("ペアで入力してください", Answer())
        Assert.False(IO.File.Exists(Module1.File))
    End Sub

    ''' <summary>Opens Form5 on a raw material as the menu handler in Form1.RawMaterialEdit.vb fills it.</summary>
    Private Sub OpenForm5(ByVal line As String)
        Run(Sub()
                ' Selects "ID,name" in ListBox2, then closes Form5 so a new instance is shown with
                ' its category list filled from GenBunrui.
                App.Form1.ListBox2.SelectedItem = Split(line, ",")(0) & "," & Split(line, ",")(1)
                App.Form5.Close()
                For Each b In GenBunrui
                    App.Form5.ComboBox1.Items.Add(b)
                Next
                App.Form5.Show()
                Dim a = Split(line, ",")
                ' TextBox(i+1) gets field map(i), and -1 leaves TextBox8 to TextBox11 untouched.
                ' For example, TextBox20 gets field 0, the ID, and TextBox30 to TextBox32 get
                ' fields 7 to 9.
                Dim map = {1, 2, 3, 4, 5, 6, 10, -1, -1, -1, -1, 11, 12, 13, 14, 15, 16, 20, 21, 0, 18, 19, 26, 27, 24, 25, 22, 23, 28, 7, 8, 9}
                For i = 0 To map.Length - 1
                    If map(i) >= 0 Then App.Form5.Controls("TextBox" & (i + 1)).Text = a(map(i))
                Next
                App.Form5.ComboBox1.Text = a(17)
                ' Only a rate field of exactly "0.1" shows 10%; any other value shows 8%.
                App.Form5.ComboBox2.Text = If(a(30) = "0.1", "10%", "8%")
                App.Form5.Label50.Text = "(" & Config1 & ")"
            End Sub)
    End Sub

    <Fact>
    Public Sub CorrectingPriceAndNameRewritesTheRecordAndTheRecipesUsingIt()
        WriteData(Module1.File, Kyoriki, Sato)
        ' The recipe uses raw ID 1 and raw ID 11, both named 強力粉, so the test can check that the
        ' rename follows the ID rather than the name.
        WriteData(File2, "1,あんパン,,,,1#強力粉#100#生地#####<>11#強力粉#5#生地#####,60,,,,,100,%,パン,,,100,108,0.08,<><><><><><><>,,,,,,,,削除厳禁")
        Run(Sub() Genzairyo_Load())
        OpenForm5(Kyoriki)
        Fill(Function() App.Form5, "TextBox1", "準強力粉", "TextBox2", "300")
        Post(Sub() App.Form5.Button1.PerformClick())
        ' The first box reports that recipes using the material were rewritten; the second reports
        ' that the record was corrected.
        Assert.Contains("書きかえました", Answer())
        Assert.Equal("修正しました。", Answer())

        ' The new price 300 gives 300 × 1.08 = 324 in fields 29 and 32, while 上白糖's line stays as
        ' it was.
        Assert.Equal({"1,準強力粉,300,1000,3370,1000,キョウリキコ,,,,パン用,15,1000,27,1000,0,1000,粉類,118,1000,718,1000,,,,,,,100,324,0.08,300,324,,,,,削除厳禁", Sato},
                     ReadData(Module1.File))
        ' Only the entry with ID 1 takes the new name; the entry with ID 11 keeps 強力粉.
        Assert.Contains(",1#準強力粉#100#生地#####<>11#強力粉#5#", ReadData(File2)(0))
        Assert.Equal("1,準強力粉", Run(Function() App.Form1.ListBox2.SelectedItem))
    End Sub

    <Fact>
    Public Sub DeletingInForm5RemovesTheRecordAndItsImageAfterAYes()
        ' The replacement puts ".png" in field 9 of 上白糖, and an empty IngImage/2.png is written to
        ' go with it.
        WriteData(Module1.File, Kyoriki, Sato.Replace("ジョウハクトウ,,,", "ジョウハクトウ,10,10,.png"))
        IO.File.WriteAllText(IO.Path.Combine(Module1.Dir, "IngImage", "2.png"), "")
        Run(Sub() Genzairyo_Load())
        OpenForm5(Sato)
        ' The Form5 instance is kept so its disposal can be checked after the delete.
        Dim form5 = Run(Function() App.Form5)
        Post(Sub() App.Form5.Button2.PerformClick())
        Assert.Contains("上白糖", Answer(DialogResult.No))
        ' After No, both records remain.
        Assert.Equal(2, ReadData(Module1.File).Length)
        Post(Sub() App.Form5.Button2.PerformClick())
        Answer(DialogResult.Yes)
        Assert.Equal("削除しました。", Answer())

        Assert.Equal({Kyoriki}, ReadData(Module1.File))
        Assert.False(IO.File.Exists(IO.Path.Combine(Module1.Dir, "IngImage", "2.png")))
        Assert.Equal({"1,強力粉"}, Run(Function() App.Form1.ListBox2.Items.Cast(Of String).ToArray()))
        ' Deleting closes Form5, and the instance that was shown is disposed.
        Assert.True(Run(Function() form5.IsDisposed))
    End Sub

    <Fact>
    Public Sub SearchFindsKatakanaByHiraganaAndPickingSelectsInForm1()
        ' The renamed material keeps キョウリキコ as its reading, so the hit on ぐらにゅー cannot come from
        ' the reading field.
        WriteData(Module1.File, Kyoriki.Replace("強力粉", "グラニュー糖"), Sato)
        ' J1's name is in half-width katakana. The hiragana search still finds it, and the node
        ' text keeps the half-width name.
        WriteData(File6, "J1,ｶｽﾀｰﾄﾞ,カスタード,,,1#強力粉#100######,,,,,250,1000,g,その他,,3370,1000,15,1000,27,1000,0,1000,118,1000,718,1000,,1000,,1000,,1000,100,270,,,,,,,,,削除厳禁")
        Run(Sub() Genzairyo_Load())
        Run(Sub() App.Form8.Show())
        Fill(Function() App.Form8, "TextBox1", "ぐらにゅー")
        Run(Sub() App.Form8.Button1.PerformClick())
        Assert.Equal({"1,グラニュー糖"}, Run(Function() App.Form8.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()))
        Run(Sub() App.Form8.TreeView1.SelectedNode = App.Form8.TreeView1.Nodes(0))
        Assert.Equal("1,グラニュー糖", Run(Function() App.Form1.ListBox2.SelectedItem))

        Fill(Function() App.Form8, "TextBox1", "かすたーど")
        Run(Sub() App.Form8.Button1.PerformClick())
        Assert.Equal("J1,ｶｽﾀｰﾄﾞ" & JikaAddWord, Run(Function() App.Form8.TreeView1.Nodes(0).Text))
        Fill(Function() App.Form8, "TextBox1", "ココア")
        Run(Sub() App.Form8.Button1.PerformClick())
        ' When nothing matches, the tree holds one node carrying the message.
        Assert.Equal("該当するデータがありません。", Run(Function() App.Form8.TreeView1.Nodes(0).Text))
    End Sub

    <Fact>
    Public Sub BrowsingByCategoryListsEachItemUnderItsCategoryAndADoubleClickSelectsIt()
        WriteData(Module1.File, Kyoriki, Sato)
        Run(Sub() Genzairyo_Load())
        Run(Sub() App.Form11.Show())
        Dim tree = Run(Function() App.Form11.TreeView1)
        ' Form11 lists categories as root nodes with their materials beneath them; 上白糖 sits under
        ' 糖類.
        Dim node = Run(Function() tree.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "糖類").Nodes(0))
        Assert.Equal("2,上白糖", Run(Function() node.Text))
        Run(Sub()
                tree.SelectedNode = node
                ' The protected OnNodeMouseDoubleClick is invoked by reflection so the tree's
                ' double-click handler runs, which selects the material in Form1.
                GetType(TreeView).GetMethod("OnNodeMouseDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                    Invoke(tree, {New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0)})
            End Sub)
        Assert.Equal("2,上白糖", Run(Function() App.Form1.ListBox2.SelectedItem))
    End Sub

End Class
