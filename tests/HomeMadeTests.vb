Imports System.Reflection

''' <summary>Home-made ingredients: registering (Form12), correcting and deleting (Form13), the row pickers (Form15, Form14).</summary>
<Collection("UI")>
Public Class HomeMadeTests
    Implements IDisposable

    ''' <summary>
    ''' Every test starts from reset data plus the same two raw materials, so the expected costs
    ''' below can be worked out from these records alone.
    ''' </summary>
    Public Sub New()
        Run(Sub() ResetData())
        ' 強力粉 costs 250 yen (270 with tax) and gives 3370 kcal per 1000 g. 砂糖 costs 200 yen (216
        ' with tax) and gives 3840 kcal per 1000 g. The worked numbers in the tests start from
        ' these fields.
        WriteData(Module1.File, "1,強力粉,250,1000,3370,1000,キョウリキコ,,,,,15,1000,27,1000,0,1000,粉類,118,1000,718,1000,,,,,,,100,270,0.08,250,270,,,,,",
                                "2,砂糖,200,1000,3840,1000,サトウ,,,,,0,1000,0,1000,0,1000,糖類,0,1000,992,1000,,,,,,,100,216,0.08,200,216,,,,,")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes the windows a test opened, so the next test's OpenMain starts from new windows.
        CloseAll()
    End Sub

    ''' <summary>A home-made record as the program writes it (44 fields), stored at 250 yen and 3370 kcal per 1000 g.</summary>
    Private Shared Function Jika(ByVal id As String, ByVal name As String, ByVal recipe As String, Optional ByVal image As String = "") As String
        ' The recipe is field 5 and the image extension field 9. Cost is 250 per 1000 in fields 10
        ' and 11, kcal is 3370 per 1000 in fields 15 and 16, yield is 100 in field 33 and 削除厳禁 is
        ' field 43, which makes the 44 fields the registration test expects.
        Return id & "," & name & ",,,," & recipe & ",,,," & image & ",250,1000,g,その他,,3370,1000,,1000,,1000,,1000,,1000,,1000,,1000,,1000,,1000,100,,,,,,,,,,削除厳禁"
    End Function

    ''' <summary>A recipe entry "ID#name#amount#kind#####".</summary>
    Private Shared Function Part(ByVal id As String, ByVal name As String, ByVal amount As String) As String
        ' The amount is the third of nine #-separated fields. Several Part strings joined with
        ' "<>" make a recipe with more than one row.
        Return id & "#" & name & "#" & amount & "######"
    End Function

    ''' <summary>J1 (raw materials only), used by J2, J2 by J3 ... up to Jlast.</summary>
    Private Shared Function Chain(ByVal last As Integer) As List(Of String)
        ' The list holds last records. Each Jn is named 生地n and uses 100 g of the one before it,
        ' so Chain(1) gives only J1.
        Dim lines As New List(Of String) From {Jika("J1", "生地1", Part("1", "強力粉", "100"))}
        For n = 2 To last
            lines.Add(Jika("J" & n, "生地" & n, Part("J" & (n - 1), "生地" & (n - 1), "100")))
        Next
        Return lines
    End Function

    ''' <summary>Clicks one of Form1's menu items (they are Private) as a user would.</summary>
    Private Shared Sub Menu(ByVal name As String)
        ' Form1Menu finds the item by name, and PerformClick runs its handler as a user's click
        ' would. Callers choose whether to wrap it in Run or Post.
        Form1Menu(name).PerformClick()
    End Sub

    ''' <summary>File6's records, read on the program's thread once the click that wrote them has ended.</summary>
    Private Shared Function Records() As String()
        ' Reading through Run keeps file access on the program's thread, after the pending click
        ' has ended, so the read sees what the click wrote.
        Return Run(Function() ReadData(File6))
    End Function

    Private Shared Function Record(ByVal id As String) As String()
        ' First throws when no record has the id, so a missing record fails the test at this call.
        Return Records().Select(Function(l) Split(l, ",")).First(Function(f) f(0) = id)
    End Function

    ''' <summary>Opens Form13 for a home-made ingredient through the main window's list menu.</summary>
    Private Shared Sub OpenForm13(ByVal item As String)
        OpenMain()
        Run(Sub()
                ' The menu item acts on ListBox2's selection, so the item is selected first,
                ' inside the same Run.
                App.Form1.ListBox2.SelectedItem = item
                Menu("自家製原材料の修正削除ToolStripMenuItem1")
            End Sub)
    End Sub

    ''' <summary>Fills Form12's name, category and first two rows (item, amount, item, amount), registers, and answers.</summary>
    Private Shared Function Register(ByVal name As String, ByVal ParamArray rows() As String) As String
        Run(Sub()
                App.Form12.TextBox1.Text = name
                App.Form12.ComboBox29.SelectedItem = "その他"
                ' rows holds four strings: the first item, its amount, the second item and its
                ' amount. Fewer than four throws.
                App.Form12.ComboBox1.SelectedItem = rows(0)
                App.Form12.TextBox5.Text = rows(1)
                App.Form12.ComboBox2.SelectedItem = rows(2)
                App.Form12.TextBox6.Text = rows(3)
            End Sub)
        ' The click ends in a message box, so it is posted rather than run. Answer then reads and
        ' closes the box and returns its text.
        Post(Sub() App.Form12.Button1.PerformClick())
        Return Answer()
    End Function

    <Fact>
    Public Sub RegisteringFromTwoRawMaterialsStoresItsCostAndNutritionPer1000g()
        OpenMain()
        Run(Sub()
                Menu("自家製原材料の登録ToolStripMenuItem")
                ' TextBox20 holds the yield. 80 is stored in field 33 and divides every per-1000 g
                ' value by 0.8.
                App.Form12.TextBox20.Text = "80"
            End Sub)
        Assert.Equal("登録しました。", Register("カスタード", "1,強力粉", "600", "2,砂糖", "400"))
        ' Per 1000 g at 80 %: (250/1000 × 600 + 200/1000 × 400) / 0.8 yen; (3.37 × 600 + 3.84 × 400) / 0.8 kcal;
        ' 0.015 × 600 / 0.8 g fat; (0.27 × 600 + 0.216 × 400) / 0.8 yen in the other tax basis.
        Dim f = Record("J1")
        ' Worked: 150 + 80 = 230 yen, / 0.8 = 287.5. 2022 + 1536 = 3558 kcal, / 0.8 = 4447.5. 9 /
        ' 0.8 = 11.25 g. 162 + 86.4 = 248.4, / 0.8 = 310.5. The two rows are joined with "<>".
        Assert.Equal({"1#強力粉#600######<>2#砂糖#400######", "287.5", "4447.5", "11.25", "80", "310.5", "削除厳禁"}, {f(5), f(10), f(15), f(17), f(33), f(34), f(43)})
        Assert.Equal(44, f.Length)
        ' The new record takes the ID J1, and the main list selects it with JikaAddWord appended.
        Assert.Equal("J1,カスタード" & JikaAddWord, Run(Function() App.Form1.ListBox2.SelectedItem))
    End Sub

    <Fact>
    Public Sub RegisteringOneThatUsesAnotherIsAllowedToFiveLevelsAndRefusedBeyond()
        ' J5 holds home-made ingredients on 4 levels of its recipe, J6 on 5.
        WriteData(File6, Chain(6).ToArray())
        OpenMain()
        Run(Sub() Menu("自家製原材料の登録ToolStripMenuItem"))

        ' Picking J5 puts タルト five levels deep, which is the limit. It is stored as J7 because J1
        ' to J6 already exist.
        Assert.Equal("登録しました。", Register("タルト", "J5,生地5" & JikaAddWord, "500", "2,砂糖", "500"))
        ' With TextBox20 left untouched there is no yield division: 500 g of J5 at 250/1000 plus
        ' 500 g of 砂糖 at 200/1000 gives 125 + 100 = 225 yen per 1000 g.
        Assert.Equal("225", Record("J7")(10))

        ' J6 would put パイ six levels deep, so the registration is refused.
        Assert.Contains("5階層までです", Register("パイ", "J6,生地6" & JikaAddWord, "500", "2,砂糖", "500"))
        ' The file still holds J1 to J7, because the refused registration wrote nothing.
        Assert.Equal(7, Records().Length)
    End Sub

    <Fact>
    Public Sub CorrectingAnAmountRecalculatesItAndTheOnesThatUseIt()
        ' J3 (before J2 in the file) uses J2, which uses J1.
        WriteData(File6, Jika("J1", "カスタード", Part("1", "強力粉", "200") & "<>" & Part("2", "砂糖", "400")),
                         Jika("J3", "パイ", Part("J2", "クリーム", "500") & "<>" & Part("1", "強力粉", "500")),
                         Jika("J2", "クリーム", Part("J1", "カスタード", "1000")))
        ' Row 1 of J1 is 強力粉, and TextBox5 is its amount.
        OpenForm13("J1,カスタード" & JikaAddWord)
        Run(Sub() App.Form13.TextBox5.Text = "600")
        Post(Sub() App.Form13.Button1.PerformClick())
        Assert.Equal("修正しました。", Answer())
        ' J1: 0.25 × 600 + 0.2 × 400; J2: all J1; J3: 0.23 × 500 + 0.25 × 500 yen, 3.558 × 500 + 3.37 × 500 kcal.
        Assert.Equal({"230", "230", "240", "3464"}, {Record("J1")(10), Record("J2")(10), Record("J3")(10), Record("J3")(15)})
    End Sub

    <Fact>
    Public Sub CorrectingARecipeThatWouldContainItselfOrMakeItsUsersTooDeepIsRefused()
        ' J1 is used at level 5 of J6's recipe; J7 holds raw materials only.
        Dim lines = Chain(6)
        lines.Add(Jika("J7", "シロップ", Part("2", "砂糖", "100")))
        WriteData(File6, lines.ToArray())
        OpenForm13("J1,生地1" & JikaAddWord)

        Run(Sub()
                ' Row 2 of J1 is set to J3, which contains J1 through J2, so J1 would contain
                ' itself.
                App.Form13.ComboBox2.SelectedItem = "J3,生地3" & JikaAddWord
                App.Form13.TextBox6.Text = "50"
            End Sub)
        Post(Sub() App.Form13.Button1.PerformClick())
        Assert.Contains("修正を加えようとしている自家製原材料自身(生地1)が含まれています", Answer())

        ' J7 holds only raw materials, yet adding it gives J1 one home-made level. That pushes J6,
        ' which sits five levels above J1, past the limit.
        Run(Sub() App.Form13.ComboBox2.SelectedItem = "J7,シロップ" & JikaAddWord)
        Post(Sub() App.Form13.Button1.PerformClick())
        Assert.Contains("他の登録済の自家製原材料の一つ以上について", Answer())
        ' Both refusals leave File6 exactly as it was written.
        Assert.Equal(lines, Records())
    End Sub

    <Fact>
    Public Sub DeletingAsksFirstThenRemovesTheRecordAndItsImage()
        ' J2's record has ".png" in field 9, so its image is expected at IngImage\J2.png.
        WriteData(File6, Jika("J1", "カスタード", Part("1", "強力粉", "100")), Jika("J2", "クリーム", Part("J1", "カスタード", "100"), ".png"))
        Dim image = IO.Path.Combine(Module1.Dir, "IngImage", "J2.png")
        ' A real PNG is copied in, so there is an image file for the deletion to remove.
        IO.File.Copy(IO.Path.Combine(RepoDir(), "src", "Resources", "blank.png"), image)
        OpenForm13("J2,クリーム" & JikaAddWord)

        ' The click is posted because the delete menu item asks with a message box before acting.
        Post(Sub()
                 App.Form1.ListBox2.SelectedItem = "J1,カスタード" & JikaAddWord
                 Menu("自家製原材料の削除ToolStripMenuItem")
             End Sub)
        ' J1 is the item selected in the list, so the question names カスタード. Answering No leaves
        ' both records in place.
        Assert.Contains("「カスタード」を削除して", Answer(DialogResult.No))
        Assert.Equal(2, Records().Length)

        ' Button2 deletes the ingredient open in Form13, which is J2, even though the list still
        ' has J1 selected.
        Post(Sub() App.Form13.Button2.PerformClick())
        Assert.Contains("「クリーム」を削除して", Answer(DialogResult.Yes))
        Assert.Equal("削除しました。", Answer())
        ' Only J1 remains. Below, the image is gone, the list is rebuilt without J2 and Form13 has
        ' closed.
        Assert.Equal({"J1"}, Records().Select(Function(l) Split(l, ",")(0)))
        Assert.False(IO.File.Exists(image))
        ' ListBox2 lists the raw materials first, then the home-made ones with JikaAddWord
        ' appended.
        Assert.Equal({"1,強力粉", "2,砂糖", "J1,カスタード" & JikaAddWord}, Run(Function() App.Form1.ListBox2.Items.Cast(Of String).ToArray()))
        Assert.False(Run(Function() Application.OpenForms.OfType(Of Form13).Any()))
    End Sub

    <Fact>
    Public Sub PickersPutTheIngredientIntoTheRowTheyWereOpenedFor()
        WriteData(File6, Jika("J1", "カスタード", Part("1", "強力粉", "100")))
        OpenMain()
        Run(Sub()
                Menu("自家製原材料の登録ToolStripMenuItem")
                ' Button40 opens the picker Form15 for the third row, and TextBox1 is its search
                ' word.
                App.Form12.Button40.PerformClick()
                App.Form15.TextBox1.Text = "砂"
            End Sub)
        Post(Sub() App.Form15.Button1.PerformClick())
        ' The search asks whether to take the item it found. Yes puts that item into Form12's
        ' ComboBox3.
        Assert.Contains("[2,砂糖]が見つかりました", Answer(DialogResult.Yes))
        Assert.Equal("2,砂糖", Run(Function() App.Form12.ComboBox3.Text))

        Run(Sub()
                App.Form1.ListBox2.SelectedItem = "J1,カスタード" & JikaAddWord
                Menu("自家製原材料の修正削除ToolStripMenuItem1")
            End Sub)
        Dim tree = Run(Function()
                           ' Button45 opens Form14 from Form13. Its Button2 searches for 強力 and
                           ' fills TreeView1.
                           App.Form13.Button45.PerformClick()
                           App.Form14.TextBox3.Text = "強力"
                           App.Form14.Button2.PerformClick()
                           Return App.Form14.TreeView1
                       End Function)
        ' OnNodeMouseDoubleClick is protected in TreeView, so reflection calls it with a two-click
        ' left-button event on the first node, as a user's double-click would.
        Run(Sub() GetType(TreeView).GetMethod("OnNodeMouseDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                Invoke(tree, {New TreeNodeMouseClickEventArgs(tree.Nodes(0), MouseButtons.Left, 2, 0, 0)}))
        Assert.Equal("1,強力粉", Run(Function() App.Form13.ComboBox7.Text))
        ' Only ComboBox7, the row the picker was opened for, changes. The rows on either side of
        ' it stay empty.
        Assert.Equal("", Run(Function() App.Form13.ComboBox6.Text & App.Form13.ComboBox8.Text))
    End Sub

    <Fact>
    Public Sub OpenFormsOfferARawMaterialOnceRegisteredAndNoLongerOnceDeleted()
        WriteData(File6, Jika("J1", "カスタード", Part("1", "強力粉", "100")))
        OpenForm13("J1,カスタード" & JikaAddWord)
        Run(Sub()
                ' Form12 and Form13 are both open before the raw material is registered through
                ' Form2, so the test can check that already open forms refresh their lists.
                Menu("自家製原材料の登録ToolStripMenuItem")
                Menu("原材料の登録ToolStripMenuItem")
                App.Form2.TextBox1.Text = "米粉"
                App.Form2.ComboBox1.Text = "粉類"
                App.Form2.TextBox2.Text = "300"
                App.Form2.TextBox3.Text = "1000"
            End Sub)
        Post(Sub() App.Form2.Button1.PerformClick())
        Assert.Equal("登録しました。", Answer())
        ' Registering selects the new raw material in ListBox2, and its text is reused for both
        ' checks.
        Dim item = Run(Function() CStr(App.Form1.ListBox2.SelectedItem))
        Assert.Equal({True, True, True, True}, Offered(item))

        ' 削除ToolStripMenuItem1 deletes the selected raw material after the user answers Yes.
        Post(Sub() Menu("削除ToolStripMenuItem1"))
        Answer(DialogResult.Yes)
        Assert.Equal("削除しました。", Answer())
        Assert.Equal({False, False, False, False}, Offered(item))
    End Sub

    ''' <summary>Whether Form12's and Form13's first drop-down and first category tree each hold the item.</summary>
    Private Shared Function Offered(ByVal item As String) As Boolean()
        ' Controls.Find with True also searches nested containers, and index 0 throws if a form
        ' has no such control. In the tree only second-level nodes are compared, so the item must
        ' sit under a category node.
        Return Run(Function() {CType(App.Form12, Form), App.Form13}.SelectMany(
            Function(f) {CType(f.Controls.Find("ComboBox1", True)(0), ComboBox).Items.Contains(item),
                         CType(f.Controls.Find("TreeView1", True)(0), TreeView).Nodes.Cast(Of TreeNode).Any(
                             Function(n) n.Nodes.Cast(Of TreeNode).Any(Function(c) c.Text = item))}).ToArray())
    End Function

End Class
