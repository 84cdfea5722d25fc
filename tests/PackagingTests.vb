Imports System.Reflection
''' <summary>Packaging (包材等): register, correct and delete, search and browse by category.</summary>
<Collection("UI")>
Public Class PackagingTests
    Implements IDisposable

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
        Run(Sub()
                App.Form26.Show()
                App.Form26.TextBox1.Text = name
                App.Form26.TextBox4.Text = price
                App.Form26.TextBox5.Text = count
                App.Form26.ComboBox1.Text = "袋"
            End Sub)
        Post(Sub() App.Form26.Button1.PerformClick())
    End Sub

    Private Function Items() As String()
        Return Run(Function() App.Form1.ListBox15.Items.Cast(Of String).ToArray())
    End Function

    ''' <summary>Opens Form27 on H1 and fills it as Form1's 包材等の修正削除 menu does (Form1.14.vb, not yet in the build).</summary>
    Private Sub OpenForm27(ByVal image As String)
        Run(Sub()
                Dim f = App.Form27
                For Each c In PkgBunrui
                    f.ComboBox1.Items.Add(c)
                Next
                f.Show()
                f.TextBox11.Text = "H1" : f.TextBox1.Text = "パン袋" : f.TextBox2.Text = "パンブクロ" : f.TextBox3.Text = "薄い袋"
                f.TextBox4.Text = "500" : f.TextBox5.Text = "100" : f.TextBox6.Text = "2" : f.ComboBox1.Text = "袋" : f.ComboBox2.Text = "10%"
                If image <> "" Then
                    f.TextBox12.Text = "1" : f.TextBox13.Text = "1" : f.TextBox14.Text = ".png" : f.TextBox15.Text = image
                    Using fs As New IO.FileStream(image, IO.FileMode.Open)
                        f.PictureBox1.Image = Drawing.Image.FromStream(fs)
                    End Using
                End If
            End Sub)
    End Sub

    Private Function Selected() As String
        Return Run(Function() CStr(App.Form1.ListBox15.SelectedItem))
    End Function

    <Fact>
    Public Sub TwoItemsRegisteredThroughForm26AreWrittenAndListed()
        OpenMain()
        Register("パン袋", "500", "100")
        Assert.Equal("登録しました。", Answer())
        Register("紙,袋", "", "")
        Assert.Equal("登録しました。", Answer())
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
        Assert.False(IO.File.Exists(File12))
    End Sub

    <Fact>
    Public Sub CorrectingAnItemThroughForm27RewritesItsRecordAndItsNameInProducts()
        WriteData(File12, Bag, Box)
        WriteData(File2, "1,あんパン,アンパン,,,,60,,,,,100,%,パン,,,100,108,0.08,<>,H1#パン袋#1######<>H2#ケーキ箱#1######,,,,,,,削除厳禁")
        OpenMain()
        Run(Sub() App.Form3.Show())
        OpenForm27("")
        Dim f = Run(Function() App.Form27)
        Assert.Equal({"H1", "薄い袋", "袋", "10%"}, Run(Function() {f.TextBox11.Text, f.TextBox3.Text, f.ComboBox1.Text, f.ComboBox2.Text}))
        Run(Sub()
                f.TextBox1.Text = "ポリ袋"
                f.ComboBox2.Text = "8%"
            End Sub)
        Post(Sub() f.Button1.PerformClick())
        Assert.Contains("包材等名が変更されました", Answer())
        Assert.Equal("修正しました。", Answer())
        Assert.Equal({"H1,ポリ袋,パンブクロ,500,100,2,薄い袋,袋,,,,540,0.08,,,,,,,,削除厳禁", Box}, ReadData(File12))
        Assert.Contains(",H1#ポリ袋#1######<>H2#ケーキ箱#1######,", ReadData(File2)(0))
        Assert.Equal("H1,ポリ袋" & HouAddWord, Selected())
        Assert.Contains("H1,ポリ袋" & HouAddWord, Run(Function() App.Form3.ComboBox31.Items.Cast(Of String).ToArray()))
    End Sub

    <Fact>
    Public Sub DeletingThroughForm27RemovesTheRecordAndItsImage()
        WriteData(File12, Replace(Bag, ",袋,,,,", ",袋,1,1,.png,"), Box)
        Dim image = Module1.Dir & "\PkgImage\H1.png"
        IO.File.Copy(IO.Path.Combine(RepoDir(), "src", "Resources", "blank.png"), image)
        OpenMain()
        OpenForm27(image)
        Post(Sub() App.Form27.Button2.PerformClick())
        Assert.Contains("「パン袋」を削除", Answer(DialogResult.Yes))
        Assert.Equal("削除しました。", Answer())
        Assert.Equal({Box}, ReadData(File12))
        Assert.False(IO.File.Exists(image))
        Assert.Equal({"H2,ケーキ箱" & HouAddWord}, Items())
        Assert.False(Run(Function() Application.OpenForms.OfType(Of Form27).Any()))
    End Sub

    <Fact>
    Public Sub SearchMatchesKanaAndWidthAlikeAndPicksTheItem()
        WriteData(File12, Bag, Box)
        OpenMain()
        Run(Sub() App.Form29.Show())
        Dim f = Run(Function() App.Form29)
        Dim search = Function(word As String) Run(Function()
                                                       f.TextBox1.Text = word
                                                       f.Button1.PerformClick()
                                                       Return f.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()
                                                   End Function)
        Assert.Equal({"H2,ケーキ箱" & HouAddWord}, search("けーき"))
        Assert.Equal({"H1,パン袋" & HouAddWord}, search("ﾊﾟﾝ"))
        Assert.Equal({"該当するデータがありません。"}, search("容器"))
        search("ﾊﾟﾝ")
        Run(Sub() f.TreeView1.SelectedNode = f.TreeView1.Nodes(0))
        Assert.Equal("H1,パン袋" & HouAddWord, Selected())
    End Sub

    <Fact>
    Public Sub BrowsingByCategoryShowsEachItemUnderItsCategory()
        WriteData(File12, Bag, Box)
        OpenMain()
        Run(Sub() App.Form28.Show())
        Dim tree = Run(Function() App.Form28.TreeView1)
        Dim shown = Run(Function() tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text & ":" & String.Join("|", n.Nodes.Cast(Of TreeNode).Select(Function(c) c.Text))).ToArray())
        Assert.Equal({"袋:H1,パン袋" & HouAddWord, "箱:H2,ケーキ箱" & HouAddWord, "容器:", "シール・ラベル:", "その他:"}, shown)
        Run(Sub()
                Dim node = tree.Nodes(1).Nodes(0)
                tree.SelectedNode = node
                GetType(TreeView).GetMethod("OnNodeMouseDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tree, {New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0)})
            End Sub)
        Assert.Equal("H2,ケーキ箱" & HouAddWord, Selected())
    End Sub

End Class
