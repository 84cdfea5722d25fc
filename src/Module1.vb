Imports System.IO
Imports System.Net
Imports System.Text

''' <summary>
''' The program's global module: the data folder and its files, the settings read from the data
''' folder, the word constants and category lists, the server addresses, the values the cost
''' calculations hand to the pages, and the procedures that several forms call.
''' </summary>
Public Module Module1

    '--- Product name and version -------------------------------------------------------------
    Public Const ProName As String = "原価計算女王"
    Public NewProVersion As String = "5.0"

    '--- Folders ------------------------------------------------------------------------------
    Public MyDocumentDir As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
    Public DirName As String = "GenkaKeisanJouou"
    Public Dir As String = MyDocumentDir & "\" & DirName
    Public PreDir2 As String = MyDocumentDir & "\GenkaKeisanJouou3"
    Public BackUpDir As String = MyDocumentDir & "\GenkaKeisanJouou(BackUp)"
    Public AppDataDir As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\GenkaKeisanJouou"
    Public DownLoadDir As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\Downloads"

    '--- Data files (comma-separated records, one a line) and the pages written from them ------
    Public File As String = Dir & "\IngData.csv"              '原材料
    Public File2 As String = Dir & "\ItemsData.csv"           '製品
    Public File3 As String = Dir & "\IngPage.html"            '原材料・包材等のページ
    Public File4 As String = Dir & "\ItemPage.html"           '製品のページ
    Public File5 As String = Dir & "\IngList.html"            '原材料一覧・包材等一覧
    Public File6 As String = Dir & "\JikaGenData.csv"         '自家製原材料
    Public File7 As String = Dir & "\JikaGenPage.html"        '自家製原材料のページ
    Public File8 As String = Dir & "\JikaGenList.html"        '自家製原材料一覧
    Public File9 As String = Dir & "\ItemList.html"           '製品一覧
    Public File10 As String = Dir & "\ItemGenkaList.html"     '製品一覧(原価のみ)
    Public File11 As String = Dir & "\Config.dat"             '税区分と製造者情報
    Public File12 As String = Dir & "\PkgData.csv"            '包材等
    Public WhichItemPageFile As String = Dir & "\WhichItemPage.dat"
    Public licenceFile As String = AppDataDir & "\licence.dat"
    Public KyodakuDoneFile As String = AppDataDir & "\kyodaku.dat"
    Public ExpFile As String = "GKJ" & NewProVersion
    Public DataName As String = "GKJ5.0.dat"

    '--- Settings read by ConfigData_Read -----------------------------------------------------
    Public Config1 As String = ""       '税抜き or 税込み
    Public Config4 As String = "<><><>" '製造者情報, <>-separated

    '--- Words and categories -----------------------------------------------------------------
    Public GenName As String = "原材料"
    Public JikaGenName As String = "自家製原材料"
    Public HouName As String = "包材等"
    Public SeihinName As String = "製品"
    Public JikaGenNameIni As String = "J"
    Public HouNameIni As String = "H"
    Public JikaAddWord As String = "(自家製)"
    Public HouAddWord As String = "(包材等)"
    Public GenBunrui As String() = {"粉類", "糖類", "油脂類", "乳製品", "卵類", "果実類", "野菜類", "ナッツ・種実類", "調味料", "添加物", "その他"}
    Public ItemBunrui As String() = {"パン", "菓子パン", "洋菓子", "和菓子", "焼き菓子", "惣菜", "その他"}
    Public PkgBunrui As String() = {"袋", "箱", "容器", "シール・ラベル", "その他"}

    '--- Server addresses and credentials (application settings) -----------------------------
    Public RemoteDatabase As String = My.Settings.RemoteDatabase
    Public Update_Xml_Url As String = My.Settings.Update_Xml_Url
    Public Domain As String = My.Settings.Domain
    Public Bl_Url As String = My.Settings.Bl_Url
    Public Official_Url As String = My.Settings.Official_Url
    Public Manual_Url As String = My.Settings.Manual_Url
    Public Fooddb_Url As String = My.Settings.Fooddb_Url
    Public HtId As String = My.Settings.HtId
    Public HtPass As String = My.Settings.HtPass

    '--- Values the calculations hand on (display strings; 計算不可 when not computable) --------
    Public StShowGenka1 As String = "", StShowGenka2 As String = "", StShowGenka22 As String = "", StShowDai2Genka1 As String = "", StShowDai2Genka2 As String = "", StShowDai2Genka22 As String = ""
    Public StShowGenkaRitsu As String = "", StShowDai2GenkaRitsu As String = "", StShowItemJuryo As String = "", StShowPkgJ22 As String = "", StShowPkgP As String = "", StShowPkgP2 As String = ""
    Public StShowPkgKomiGenka As String = "", StShowDai2PkgKomiGenka As String = "", StShowPkgKomiGenkaRitsu As String = "", StShowPkgKomiDai2GenkaRitsu As String = "", StShowCalory1 As String = "", StShowCalory2 As String = ""
    Public StShowCalory22 As String = "", StShowFat1 As String = "", StShowFat2 As String = "", StShowFat22 As String = "", StShowSeni1 As String = "", StShowSeni2 As String = ""
    Public StShowSeni22 As String = "", StShowShio1 As String = "", StShowShio2 As String = "", StShowShio22 As String = "", StShowTanpaku1 As String = "", StShowTanpaku2 As String = ""
    Public StShowTanpaku22 As String = "", StShowTansui1 As String = "", StShowTansui2 As String = "", StShowTansui22 As String = "", StShowYobi11 As String = "", StShowYobi12 As String = ""
    Public StShowYobi122 As String = "", StShowYobi21 As String = "", StShowYobi22 As String = "", StShowYobi222 As String = "", StShowYobi31 As String = "", StShowYobi32 As String = ""
    Public StShowYobi322 As String = ""

    '--- Flags of the nesting checks of home-made ingredients ("yes" or "") --------------------
    Public JGC_atta As String = ""
    Public JGC_nomore As String = ""
    Public JGC_SelfContainCheck As String = ""

    ''' <summary>
    ''' A copy of the picture in a stream. An image decoded from a stream needs the stream open for as
    ''' long as it lives; the copy does not, so the file it was read from can be closed.
    ''' </summary>
    Public Function ImageCopy(ByVal s As Stream) As System.Drawing.Image
        Using loaded As System.Drawing.Image = System.Drawing.Image.FromStream(s)
            Return New System.Drawing.Bitmap(loaded)
        End Using
    End Function

    '--- Settings ----------------------------------------------------------------------------

    ''' <summary>Reads Config1 (line 1) and Config4 (line 2) from File11; without them, no tax basis and three empty manufacturer parts.</summary>
    Public Sub ConfigData_Read()
        Config1 = ""
        Config4 = "<><><>"
        If Not My.Computer.FileSystem.FileExists(File11) Then Exit Sub
        Dim n As Integer = FreeFile()
        Try
            FileOpen(n, File11, OpenMode.Input)
            If Not EOF(n) Then Config1 = LineInput(n)
            If Not EOF(n) Then Config4 = LineInput(n)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            FileClose(n)
        End Try
    End Sub

    ''' <summary>Writes Config1 and Config4 to File11 in the layout ConfigData_Read reads.</summary>
    Public Sub ConfigData_Write()
        If Not My.Computer.FileSystem.DirectoryExists(Dir) Then My.Computer.FileSystem.CreateDirectory(Dir)
        Dim n As Integer = FreeFile()
        FileOpen(n, File11, OpenMode.Output)
        PrintLine(n, Config1)
        PrintLine(n, Config4)
        FileClose(n)
    End Sub

    ''' <summary>税区分設定ファイルの存在の確認: with no tax basis set, Form18 asks for it and saves it.</summary>
    Public Sub Zei_Settei_And_Olddata_In_Or_Not()
        Try
            ConfigData_Read()
            If Config1 <> "税抜き" And Config1 <> "税込み" Then
                Form18.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>Fetches the food database file from the server in the settings into the data folder.</summary>
    Public Sub Fooddb_Download()
        Try
            Dim client As New WebClient()
            client.Credentials = New NetworkCredential(HtId, HtPass)
            client.DownloadFile(Fooddb_Url, Dir & "\" & Path.GetFileName(New Uri(Fooddb_Url).LocalPath))
            client.Dispose()
        Catch ex As Exception
            MsgBox("食品データベースを取得できませんでした。" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "お知らせ")
        End Try
    End Sub

    '--- Form1's lists --------------------------------------------------------------------------

    ''' <summary>
    ''' Adds the "sortkey,ID,name" texts of a data file's records to keyed (those whose field keyField,
    ''' the reading, is filled) or to rest (file order).
    ''' </summary>
    Private Sub ReadListTexts(ByVal dataFile As String, ByVal keyField As Integer, ByVal keyed As List(Of String), ByVal rest As List(Of String))
        If Not My.Computer.FileSystem.FileExists(dataFile) Then Exit Sub
        Dim n As Integer = FreeFile()
        Try
            FileOpen(n, dataFile, OpenMode.Input)
            Do Until EOF(n)
                Dim buf() As String = Split(LineInput(n), ",")
                If buf.Length <= keyField Then Continue Do
                If buf(keyField) <> "" Then
                    keyed.Add(buf(keyField) & "," & buf(0) & "," & buf(1))
                Else
                    rest.Add(buf(keyField) & "," & buf(0) & "," & buf(1))
                End If
            Loop
        Finally
            FileClose(n)
        End Try
    End Sub

    ''' <summary>Fills a list of Form1 with "ID,name" and the suffix: keyed texts in reading order, then the rest.</summary>
    Private Sub FillList(ByVal box As ListBox, ByVal keyed As List(Of String), ByVal rest As List(Of String), ByVal suffix As Func(Of String, String))
        keyed.Sort(StringComparer.CurrentCulture)
        box.Items.Clear()
        For Each t In keyed.Concat(rest)
            Dim a() As String = Split(t, ",")
            box.Items.Add(a(1) & "," & a(2) & suffix(a(1)))
        Next
    End Sub

    ''' <summary>Fills Form1's product list with "ID,name".</summary>
    Public Sub Item_Load()
        Dim keyed As New List(Of String), rest As New List(Of String)
        ReadListTexts(File2, 2, keyed, rest)
        FillList(Form1.ListBox1, keyed, rest, Function(id) "")
    End Sub

    ''' <summary>Fills Form1's ingredient list: raw materials "ID,name", home-made "ID,name" & JikaAddWord.</summary>
    Public Sub Genzairyo_Load()
        Dim keyed As New List(Of String), rest As New List(Of String)
        ReadListTexts(File, 6, keyed, rest)
        ReadListTexts(File6, 2, keyed, rest)
        FillList(Form1.ListBox2, keyed, rest, Function(id) If(id.Contains(JikaGenNameIni), JikaAddWord, ""))
    End Sub

    ''' <summary>Fills Form1's packaging list with "ID,name" & HouAddWord.</summary>
    Public Sub Houzaitou_Load()
        Dim keyed As New List(Of String), rest As New List(Of String)
        ReadListTexts(File12, 2, keyed, rest)
        FillList(Form1.ListBox15, keyed, rest, Function(id) HouAddWord)
    End Sub

End Module
