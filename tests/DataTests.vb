Imports System.IO
Imports System.Reflection

''' <summary>The data and settings menus: manufacturer, version, products and home-made ingredients using deleted ones.</summary>
<Collection("UI")>
Public Class DataTests
    Implements IDisposable

    Public Sub New()
        Run(Sub() ResetData())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        Run(Sub()
                ResetData()
                ConfigData_Read()
            End Sub)
    End Sub

    ''' <summary>A product record of 28 fields with its reading, dough recipe and filling recipe.</summary>
    Private Shared Function Product(ByVal id As String, ByVal name As String, ByVal reading As String, ByVal dough As String, ByVal filling As String) As String
        Return id & "," & name & "," & reading & ",,," & dough & ",60,,,," & filling & ",100,%,パン,,,100,108,0.08,<><><><><><><>,,,,,,,,削除厳禁"
    End Function

    Private Shared Function HomeMade(ByVal id As String, ByVal name As String, ByVal recipe As String) As String
        Return id & "," & name & "," & name & ",,," & recipe & ",,,,,250,1000,g,その他,,3370,1000,15,1000,27,1000,0,1000,118,1000,718,1000,,1000,,1000,,1000,100,270,,,,,,,,,削除厳禁"
    End Function

    Private Const Flour As String = "1,強力粉,250,1000,3370,1000,キョウリキコ,,,,,15,1000,27,1000,0,1000,粉類,118,1000,718,1000,,,,,,,100,270,0.08,250,270,,,,,"

    <Fact>
    Public Sub ManufacturerIsSavedToTheSettingsFileBesideTheTaxBasis()
        Config1 = "税込み"
        Run(Sub()
                App.Form22.Show()
                App.Form22.TextBox1.Text = "山田ベーカリー,本店"
                App.Form22.TextBox2.Text = "東京都<>千代田区"
                App.Form22.TextBox3.Text = "03-0000-0000"
                App.Form22.Button1.PerformClick()
            End Sub)
        Assert.Equal({"税込み", "山田ベーカリー，本店<>東京都＜＞千代田区<>03-0000-0000<>"}, ReadData(File11))
    End Sub

    <Fact>
    Public Sub VersionWindowOffersTheUpdateOnlyWhenTheServerHoldsANewerOne()
        Dim window = Run(Function()
                             App.Form23.Show()
                             Return App.Form23
                         End Function)
        Assert.Equal("最新のバージョン：" & ProName & NewProVersion, Run(Function() window.Label2.Text))
        Assert.False(Run(Function() window.Button1.Enabled))
        Run(Sub() window.Close())

        Dim release = Path.Combine(Path.GetTempPath(), "genka-release-data")
        Directory.CreateDirectory(release)
        IO.File.WriteAllText(Path.Combine(release, "release.txt"), "update_version=9.9" & vbLf & "update_edition=Pro" & vbLf)
        Dim server = StartServer(8933, release)
        Dim before = Update_Xml_Url
        Try
            Update_Xml_Url = "http://127.0.0.1:8933/gkj/update.xml"
            window = Run(Function()
                             App.Form23.Show()
                             Return App.Form23
                         End Function)
            Assert.Equal("最新のバージョン：" & ProName & "9.9（Pro）", Run(Function() window.Label2.Text))
            Post(Sub() window.Button1.PerformClick())
            Dim note = CType(WaitForm(Function(x) TypeOf x Is Form30), Form30)
            Assert.Contains(ProName & "9.9", Run(Function() note.Label1.Text))
            Run(Sub() note.Button2.PerformClick())
            Assert.True(Eventually(Function() window.IsDisposed))
        Finally
            Update_Xml_Url = before
            server.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub ProductsAndHomeMadeIngredientsNamingADeletedOneAreListedAndPicked()
        WriteData(Module1.File, Flour)
        WriteData(File6, HomeMade("J1", "カスタード", "2#バター#100######"),
                         HomeMade("J3", "練り生地", "1#強力粉#100######"))
        WriteData(File2, Product("1", "食パン", "ショクパン", "1#強力粉#100#生地#####", ""),
                         Product("2", "バターロール", "バターロール", "1#強力粉#100#生地#####<>2#バター#10######", ""),
                         Product("3", "クリームパン", "", "1#強力粉#100#生地#####", "J2#ホイップ#30#60#####"),
                         Product("4", "あんパン", "アンパン", "1#薄力粉#100#生地#####", ""),
                         Product("5", "カスタードパン", "カスタードパン", "1#強力粉#100#生地#####", "J1#カスタード#30#60#####"))
        OpenMain()
        Run(Sub() CheckDeleted("Item_Load_Include_Deled_Check"))
        Assert.Equal({"4,あんパン▼", "2,バターロール▼", "3,クリームパン▼"}, Run(Function() App.Form16.ListBox1.Items.Cast(Of String).ToArray()))
        Run(Sub() App.Form16.ListBox1.SelectedIndex = 1)
        Assert.Equal("2,バターロール", Run(Function() App.Form1.ListBox1.SelectedItem))

        Run(Sub() CheckDeleted("Genzairyo_Load_Include_Deled_Check"))
        Assert.Equal({"J1,カスタード" & JikaAddWord & "▼"}, Run(Function() App.Form17.ListBox1.Items.Cast(Of String).ToArray()))
        Run(Sub() App.Form17.ListBox1.SelectedIndex = 0)
        Assert.Equal("J1,カスタード" & JikaAddWord, Run(Function() App.Form1.ListBox2.SelectedItem))
    End Sub

    ''' <summary>Waits up to ten seconds for a condition on the UI thread.</summary>
    Private Shared Function Eventually(ByVal cond As Func(Of Boolean)) As Boolean
        For i = 1 To 100
            If Run(cond) Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    Private Shared Sub CheckDeleted(ByVal name As String)
        App.Form1.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(App.Form1, Nothing)
    End Sub

End Class
