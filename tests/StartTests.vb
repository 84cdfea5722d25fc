''' <summary>The program's start: its lists, the settings file, the tax basis and the terms of use.</summary>
<Collection("UI")>
Public Class StartTests
    Implements IDisposable

    Public Sub New()
        Run(Sub() ResetData())
        ' Deleting the agreement marker makes each test start as if the terms had never been
        ' accepted. Only the tests that need the main window open it.
        If IO.File.Exists(KyodakuDoneFile) Then IO.File.Delete(KyodakuDoneFile)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub StartFillsTheThreeListsInReadingOrder()
        ' The products are written out of order: 2, 1, 3.
        WriteData(File2, "2,メロンパン,メロンパン,,,1#強力粉#100#生地#####,60,,,,,100,%,パン,,,100,108,0.08,<><><><><><><>,,,,,,,,削除厳禁",
                         "1,あんパン,アンパン,,,1#強力粉#100#生地#####,60,,,,,100,%,パン,,,100,108,0.08,<><><><><><><>,,,,,,,,削除厳禁",
                         "3,食パン,,,,1#強力粉#100#生地#####,60,,,,,100,%,パン,,,100,108,0.08,<><><><><><><>,,,,,,,,削除厳禁")
        ' This raw record lacks the final 削除厳禁 field and is still listed.
        WriteData(Module1.File, "1,強力粉,250,1000,3370,1000,キョウリキコ,,,,,15,1000,27,1000,0,1000,粉類,118,1000,718,1000,,,,,,,100,270,0.08,250,270,,,,,")
        WriteData(File6, "J1,カスタード,カスタード,,,1#強力粉#100######,,,,,250,1000,g,その他,,3370,1000,15,1000,27,1000,0,1000,118,1000,718,1000,,1000,,1000,,1000,100,270,,,,,,,,,削除厳禁")
        WriteData(File12, "H1,パン袋,パンブクロ,500,100,2,,袋,,,,550,0.1,,,,,,,,削除厳禁")
        StartMain()
        ' The lists are read while the licence prompt is still open, so they were filled before it
        ' appeared.
        Dim lists = Run(Function() App.Form1.ListBox1.Items.Cast(Of String).Concat({"|"}).Concat(App.Form1.ListBox2.Items.Cast(Of String)).Concat({"|"}).Concat(App.Form1.ListBox15.Items.Cast(Of String)).ToArray())
        Assert.Contains("ライセンスキーを登録", Answer(DialogResult.No))
        ' ListBox1 comes out sorted by ID. ListBox2 shows the J1 item with JikaAddWord before the
        ' raw material, and ListBox15 shows the packaging item with HouAddWord.
        Assert.Equal({"1,あんパン", "2,メロンパン", "3,食パン", "|", "J1,カスタード" & JikaAddWord, "1,強力粉", "|", "H1,パン袋" & HouAddWord}, lists)
    End Sub

    <Fact>
    Public Sub NoSettingsFileLeavesTheSettingsEmpty()
        Config1 = "税込み"
        ' With no settings file, ConfigData_Read overwrites Config1 with an empty string and sets
        ' Config4 to "<><><>".
        Run(Sub() ConfigData_Read())
        Assert.Equal("", Config1)
        Assert.Equal("<><><>", Config4)
    End Sub

    <Fact>
    Public Sub TaxBasisChosenInForm18IsReadBackAfterARestart()
        Run(Sub()
                App.Form18.Show()
                App.Form18.RadioButton2.Checked = True
                App.Form18.Button1.PerformClick()
            End Sub)
        ' Config1 is cleared before reading, so 税込み can only come from what Form18 saved.
        Config1 = ""
        Run(Sub() ConfigData_Read())
        Assert.Equal("税込み", Config1)
    End Sub

    <Fact>
    Public Sub AgreeingToTheTermsWritesTheMarkerAndAsksForTheTaxBasis()
        OpenMain()
        Config1 = ""
        Run(Sub() App.SplashScreen1.Show())
        ' Button1 opens Form18 and waits on it, so the click is posted and the test waits for
        ' Form18 to appear.
        Post(Sub() App.SplashScreen1.Button1.PerformClick())
        Dim taxForm = CType(WaitForm(Function(x) TypeOf x Is Form18), Form18)
        ' Confirming without changing the choice gives 税抜き, and the agreement marker file is
        ' written.
        Run(Sub() taxForm.Button1.PerformClick())
        Assert.True(IO.File.Exists(KyodakuDoneFile))
        Assert.Equal("税抜き", Config1)
        Assert.False(Run(Function() App.Form1.IsDisposed))
    End Sub

    <Fact>
    Public Sub DecliningTheTermsClosesTheMainWindow()
        OpenMain()
        Dim main = Run(Function() App.Form1)
        Run(Sub()
                App.SplashScreen1.Show()
                ' Button2 declines the terms: the main window is disposed and no marker is
                ' written.
                App.SplashScreen1.Button2.PerformClick()
            End Sub)
        Assert.True(Run(Function() main.IsDisposed))
        Assert.False(IO.File.Exists(KyodakuDoneFile))
    End Sub

End Class
