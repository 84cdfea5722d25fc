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

    Private Function Selected() As String
        Return Run(Function() CStr(App.Form1.ListBox15.SelectedItem))
    End Function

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
