Imports System.IO
Imports System.IO.Compression

''' <summary>The data and settings menus: export and import, manufacturer, version, products and home-made ingredients using deleted ones.</summary>
<Collection("UI")>
Public Class DataTests
    Implements IDisposable

    ''' <summary>
    ''' Each test starts from reset data, because xUnit builds a new instance of the class for every
    ''' Fact. The UI collection keeps these tests from running in parallel with the others that
    ''' drive the same forms.
    ''' </summary>
    Public Sub New()
        Run(Sub() ResetData())
    End Sub

    ''' <summary>
    ''' The forms are closed first, then the data is reset. ConfigData_Read runs last because
    ''' several tests assign Config1 directly. Reading File11 again puts the module's Config1 and
    ''' Config4 back to what the file holds, or to "" and "&lt;&gt;&lt;&gt;&lt;&gt;" when the file
    ''' is gone.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        Run(Sub()
                ResetData()
                ConfigData_Read()
            End Sub)
    End Sub

    ''' <summary>A product record of 28 fields with its reading, dough recipe and filling recipe.</summary>
    Private Shared Function Product(ByVal id As String, ByVal name As String, ByVal reading As String, ByVal dough As String, ByVal filling As String) As String
        ' This is 28 comma-separated fields: ID, name, reading, two empty fields, dough recipe,
        ' 60, three empty fields, filling recipe, then fixed values ending in 削除厳禁. Item_Load
        ' sorts by the reading at index 2, so an empty reading puts the product after all products
        ' that have one.
        Return id & "," & name & "," & reading & ",,," & dough & ",60,,,," & filling & ",100,%,パン,,,100,108,0.08,<><><><><><><>,,,,,,,,削除厳禁"
    End Function

    Private Shared Function HomeMade(ByVal id As String, ByVal name As String, ByVal recipe As String) As String
        ' The reading field repeats the name, so ReadListTexts(File6, 2, ...) always files a
        ' home-made ingredient among the keyed texts. Recipe entries are joined by "<>", and their
        ' fields are separated by "#".
        Return id & "," & name & "," & name & ",,," & recipe & ",,,,,250,1000,g,その他,,3370,1000,15,1000,27,1000,0,1000,118,1000,718,1000,,1000,,1000,,1000,100,270,,,,,,,,,削除厳禁"
    End Function

    ''' <summary>
    ''' Index 6 holds the reading キョウリキコ, which Genzairyo_Load sorts by. Recipes refer to this
    ''' ingredient as "1#強力粉".
    ''' </summary>
    Private Const Flour As String = "1,強力粉,250,1000,3370,1000,キョウリキコ,,,,,15,1000,27,1000,0,1000,粉類,118,1000,718,1000,,,,,,,100,270,0.08,250,270,,,,,"
    Private Shared ReadOnly Bread As String = Product("1", "食パン", "ショクパン", "1#強力粉#100#生地#####", "")

    <Fact>
    Public Sub ExportedDataComesBackByImportOverChangedData()
        ' Export writes IngData.csv and ItemsData.csv into the zip. Deleting any old zip first
        ' means an archive left over from an earlier run cannot satisfy the checks.
        WriteData(Module1.File, Flour)
        WriteData(File2, Bread)
        Dim zip = Path.Combine(MyDocumentDir, "export.zip")
        If IO.File.Exists(zip) Then IO.File.Delete(zip)
        OpenMain()
        ClickMenu("登録データのエクスポートToolStripMenuItem")
        ChooseFile(zip)
        Answer(DialogResult.Yes)
        Assert.Contains("エクスポートしました", Answer())

        ' The product file is changed after the export so that the import has something to
        ' overwrite. Afterwards, ListBox1 must show the reloaded "ID,name" text, with no suffix
        ' for products.
        WriteData(File2, Product("2", "あんパン", "アンパン", "1#強力粉#100#生地#####", ""))
        ClickMenu("登録データインポートToolStripMenuItem")
        ChooseFile(zip)
        Answer(DialogResult.Yes)
        Assert.Contains("インポートしました", Answer())
        Assert.Equal({Bread}, ReadData(File2))
        Assert.Equal({Flour}, ReadData(Module1.File))
        Assert.Equal({"1,食パン"}, Run(Function() App.Form1.ListBox1.Items.Cast(Of String).ToArray()))
    End Sub

    <Fact>
    Public Sub ImportRefusesAProductLineOfTheWrongFieldCountAndKeepsTheData()
        WriteData(File2, Bread)
        Dim zip = Path.Combine(MyDocumentDir, "bad.zip")
        If IO.File.Exists(zip) Then IO.File.Delete(zip)
        ' The archive's ingredient entry is valid. The product line has 4 fields where 28 are
        ' expected.
        Using archive = ZipFile.Open(zip, ZipArchiveMode.Create)
            For Each entry In {"IngData.csv", "ItemsData.csv"}
                ' The program reads data files in the system encoding, which is Shift_JIS under
                ' ja_JP.SJIS, so the entries are written the same way.
                Using w As New StreamWriter(archive.CreateEntry(entry).Open(), Sjis)
                    w.Write(If(entry = "IngData.csv", Flour, "2,あんパン,アンパン,削除厳禁") & vbCrLf)
                End Using
            Next
        End Using
        OpenMain()
        ClickMenu("登録データインポートToolStripMenuItem")
        ChooseFile(zip)
        Answer(DialogResult.Yes)
        Assert.Contains("インポートできない形式", Answer())
        Assert.Equal({Bread}, ReadData(File2))
        ' IngData.csv must not appear even though its own entry was valid. The import has to check
        ' every entry before it writes any of them.
        Assert.False(IO.File.Exists(Module1.File))
    End Sub

    <Fact>
    Public Sub RestoreBringsBackTheDataAsBackedUp()
        WriteData(File2, Bread)
        Config1 = "税込み"
        ConfigData_Write()
        If Directory.Exists(BackUpDir) Then Directory.Delete(BackUpDir, True)
        OpenMain()
        ClickMenu("登録データをバックアップToolStripMenuItem")
        Answer(DialogResult.Yes)
        Assert.Contains("作成しました", Answer())

        ' Both the product file and the tax basis change after the backup. After the restore,
        ' Config1 must read 税込み again, so Config.dat is part of the backup and the restore reloads
        ' the settings into the module field.
        WriteData(File2, Product("2", "あんパン", "アンパン", "1#強力粉#100#生地#####", ""))
        Config1 = "税抜き"
        ConfigData_Write()
        ClickMenu("バックアップデータに復元ToolStripMenuItem")
        Answer(DialogResult.Yes)
        Answer(DialogResult.Yes)
        Assert.Contains("復元を完了しました", Answer())
        Assert.Equal({Bread}, ReadData(File2))
        Assert.Equal({"1,食パン"}, Run(Function() App.Form1.ListBox1.Items.Cast(Of String).ToArray()))
        Assert.Equal("税込み", Config1)
    End Sub

    <Fact>
    Public Sub DeleteAllRemovesTheRegisteredDataAndKeepsTheSettings()
        WriteData(Module1.File, Flour)
        WriteData(File2, Bread)
        WriteData(File6, HomeMade("J1", "練り生地", "1#強力粉#100######"))
        WriteData(File12, "H1,パン袋,パンブクロ,500,100,2,,袋,,,,550,0.1,,,,,,,,削除厳禁")
        WriteData(Path.Combine(Module1.Dir, "IngImage", "1.jpg"), "x")
        Config1 = "税込み"
        ConfigData_Write()
        OpenMain()
        ClickMenu("すべての登録データを削除ToolStripMenuItem")
        Answer(DialogResult.Yes)
        Answer(DialogResult.Yes)
        Assert.Contains("削除しました", Answer())
        ' GetFileSystemEntries also lists folders, so this check shows that the IngImage folder
        ' was removed too. Only Config.dat, the settings file, is left.
        Assert.Equal({"Config.dat"}, Directory.GetFileSystemEntries(Module1.Dir).Select(Function(x) Path.GetFileName(x)).ToArray())
        Assert.Equal(0, Run(Function() App.Form1.ListBox1.Items.Count + App.Form1.ListBox2.Items.Count + App.Form1.ListBox15.Items.Count))
    End Sub

    <Fact>
    Public Sub ManufacturerIsSavedBesideTheTaxBasisAndShownOnTheLabelPage()
        WriteData(Module1.File, Flour)
        WriteData(File2, Bread)
        WriteData(File11, "税込み", "山田ベーカリー<>")
        OpenMain()
        ClickMenu("製造者情報ToolStripMenuItem")
        Dim form = CType(WaitForm(Function(x) TypeOf x Is Form22), Form22)
        Assert.Equal({"山田ベーカリー", "", ""}, Run(Function() {form.TextBox1.Text, form.TextBox2.Text, form.TextBox3.Text}))
        Run(Sub()
                form.TextBox2.Text = "東京都<>千代田区"
                form.TextBox3.Text = "電話03-0000-0000,FAX"
                form.Button1.PerformClick()
            End Sub)
        ' "<>" typed in a box is saved as full-width "＜＞", and "," as full-width "，". This keeps
        ' the typed text from breaking Config4's "<>" parts or a comma-separated record. Each of
        ' the three parts is followed by "<>", as in the default "<><><>".
        Assert.Equal({"税込み", "山田ベーカリー<>東京都＜＞千代田区<>電話03-0000-0000，FAX<>"}, ReadData(File11))

        ClickMenu("食品表示ラベルToolStripMenuItem")
        Run(Sub() App.Form1.ListBox1.SelectedIndex = 0)
        ' The label page joins the three parts with <br>.
        Assert.Contains("製造者：</td><td>山田ベーカリー<br>東京都＜＞千代田区<br>電話03-0000-0000，FAX</td>", String.Join("", ReadData(File4)))
    End Sub

    <Fact>
    Public Sub VersionWindowOffersTheUpdateOnlyWhenTheServerHoldsANewerOne()
        OpenMain()
        ClickMenu("バージョン更新ToolStripMenuItem")
        Dim window = CType(WaitForm(Function(x) TypeOf x Is Form23), Form23)
        ' With the address from the settings, the window shows the running version, and the update
        ' button stays disabled.
        Assert.Equal("最新のバージョン：" & ProName & NewProVersion, Run(Function() window.Label2.Text))
        Assert.False(Run(Function() window.Button1.Enabled))
        Run(Sub() window.Close())

        Dim release = Path.Combine(Path.GetTempPath(), "genka-release-data")
        Directory.CreateDirectory(release)
        IO.File.WriteAllText(Path.Combine(release, "release.txt"), "update_version=9.9" & vbLf & "update_edition=Pro" & vbLf)
        Dim server = StartServer(8933, release)
        Dim before = Update_Xml_Url
        Try
            ' Update_Xml_Url is a plain module field, so it can point at the local server. The
            ' server builds update.xml from release.txt, which makes 9.9 with edition Pro appear
            ' as "9.9（Pro）".
            Update_Xml_Url = "http://127.0.0.1:8933/gkj/update.xml"
            ClickMenu("バージョン更新ToolStripMenuItem")
            window = CType(WaitForm(Function(x) TypeOf x Is Form23 AndAlso Not x Is window), Form23)
            Assert.Equal("最新のバージョン：" & ProName & "9.9（Pro）", Run(Function() window.Label2.Text))
            Post(Sub() window.Button1.PerformClick())
            Dim note = CType(WaitForm(Function(x) TypeOf x Is Form30), Form30)
            Assert.Contains(ProName & "9.9", Run(Function() note.Label1.Text))
            Run(Sub() note.Button2.PerformClick())
            Assert.True(Eventually(Function() window.IsDisposed))

            ' Nothing listens on port 8934. The failure must show the could-not-check message and
            ' leave the button disabled.
            Update_Xml_Url = "http://127.0.0.1:8934/gkj/update.xml"
            ClickMenu("バージョン更新ToolStripMenuItem")
            window = CType(WaitForm(Function(x) TypeOf x Is Form23 AndAlso Not x Is window), Form23)
            Assert.StartsWith("最新のバージョンを確認できませんでした。", Run(Function() window.Label3.Text))
            Assert.False(Run(Function() window.Button1.Enabled))
        Finally
            ' The address is put back and the server killed even when an assertion fails, so later
            ' tests do not use the local server.
            Update_Xml_Url = before
            server.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub ProductsAndHomeMadeIngredientsNamingADeletedOneAreListedAndPicked()
        WriteData(Module1.File, Flour)
        WriteData(File6, HomeMade("J1", "カスタード", "2#バター#100######"),
                         HomeMade("J3", "練り生地", "1#強力粉#100######"))
        WriteData(File2, Bread,
                         Product("2", "バターロール", "バターロール", "1#強力粉#100#生地#####<>2#バター#10######", ""),
                         Product("3", "クリームパン", "", "1#強力粉#100#生地#####", "J2#ホイップ#30#60#####"),
                         Product("4", "あんパン", "アンパン", "1#薄力粉#100#生地#####", ""),
                         Product("5", "カスタードパン", "カスタードパン", "1#強力粉#100#生地#####", "J1#カスタード#30#60#####"))
        ' The pick renders a product page, whose label part needs three manufacturer parts in Config4.
        WriteData(File11, "税抜き", "<><><>")
        OpenMain()
        ClickMenu("削除原材料使用製品ToolStripMenuItem")
        WaitForm(Function(x) TypeOf x Is Form16)
        ' Product 4 names ID 1 as 薄力粉 while the file's ID 1 is 強力粉, and it is still listed, so a
        ' matching ID alone is not enough. Product 5 uses J1, whose own recipe names the missing
        ' バター, yet product 5 is not listed. アンパン sorts before バターロール, and product 3, which has no
        ' reading, comes last.
        Assert.Equal({"4,あんパン▼", "2,バターロール▼", "3,クリームパン▼"}, Run(Function() App.Form16.ListBox1.Items.Cast(Of String).ToArray()))
        Run(Sub() App.Form16.ListBox1.SelectedIndex = 1)
        Assert.Equal("2,バターロール", Run(Function() App.Form1.ListBox1.SelectedItem))

        ClickMenu("削除原材料使用自家原ToolStripMenuItem")
        WaitForm(Function(x) TypeOf x Is Form17)
        Assert.Equal({"J1,カスタード" & JikaAddWord & "▼"}, Run(Function() App.Form17.ListBox1.Items.Cast(Of String).ToArray()))
        Run(Sub() App.Form17.ListBox1.SelectedIndex = 0)
        Assert.Equal("J1,カスタード" & JikaAddWord, Run(Function() App.Form1.ListBox2.SelectedItem))
    End Sub

    <Fact>
    Public Sub ChecksForDeletedIngredientsSkipEmptyRecipeEntriesAndSaySoUntilOneIsDeleted()
        ' A recipe whose first row was left empty begins with an empty entry.
        WriteData(Module1.File, Flour)
        ' The leading "<>" gives an empty first recipe entry. Neither check may count it as a
        ' deleted ingredient.
        WriteData(File6, HomeMade("J1", "練り生地", "<>1#強力粉#100######"))
        WriteData(File2, Product("1", "食パン", "ショクパン", "<>1#強力粉#100#生地#####", ""))
        OpenMain()
        ClickMenu("削除原材料使用製品ToolStripMenuItem")
        Assert.Equal("削除された原材料・自家製原材料を使用している製品はありません。", Answer())
        ClickMenu("削除原材料使用自家原ToolStripMenuItem")
        Assert.Equal("削除された原材料・自家製原材料を使用している自家製原材料はありません。", Answer())

        ' Raw materials appear in ListBox2 as plain "ID,name", because their ID contains no "J".
        Run(Sub() App.Form1.ListBox2.SelectedItem = "1,強力粉")
        ClickMenu("削除ToolStripMenuItem1")
        Answer(DialogResult.Yes)
        Assert.Equal("削除しました。", Answer())
        ClickMenu("削除原材料使用製品ToolStripMenuItem")
        WaitForm(Function(x) TypeOf x Is Form16)
        Assert.Equal({"1,食パン▼"}, Run(Function() App.Form16.ListBox1.Items.Cast(Of String).ToArray()))
        ClickMenu("削除原材料使用自家原ToolStripMenuItem")
        WaitForm(Function(x) TypeOf x Is Form17)
        Assert.Equal({"J1,練り生地" & JikaAddWord & "▼"}, Run(Function() App.Form17.ListBox1.Items.Cast(Of String).ToArray()))
    End Sub

    ''' <summary>Clicks one of Form1's menu items (they are Private), of the menu bar or a list's menu, as a user would.</summary>
    Private Shared Sub ClickMenu(ByVal name As String)
        Post(Sub() Form1Menu(name).PerformClick())
    End Sub

    ''' <summary>Types a path into the open file dialog's file-name box and presses Save or Open.</summary>
    Private Shared Sub ChooseFile(ByVal path As String)
        ' The file dialog is found as a form whose type is named DialogForm. The file-name box is
        ' a ComboBox of exactly that type with the DropDown style. Matching "Save" or "Open" lets
        ' one helper serve both export and import.
        Dim dialog = WaitForm(Function(x) x.GetType().Name = "DialogForm")
        Run(Sub()
                dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
            End Sub)
    End Sub

    ''' <summary>Waits up to ten seconds for a condition on the UI thread.</summary>
    Private Shared Function Eventually(ByVal cond As Func(Of Boolean)) As Boolean
        ' 100 tries about 100 ms apart make roughly ten seconds, plus the time each check takes.
        For i = 1 To 100
            If Run(cond) Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

End Class
