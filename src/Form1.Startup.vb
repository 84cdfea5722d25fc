' Runs the main form's startup in two stages: Load restores saved menu selections and fixed layout
' defaults, and Shown gates the session behind a series of checks. Shown first makes sure the data
' directory and its image subfolders exist, then checks the PC date against a date from the remote
' server, and loads the item, raw-material and packaging data. It then checks the local license
' file against the remote license database and may post an updated version number back to the
' server. Last come the splash, tax-setting, release-note, food-database and window-size steps. A
' failed check either closes the form or hands control to the license registration form, and Exit
' Sub skips every step after it.
Imports Microsoft.VisualBasic.FileIO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies saved UI state before the form is shown. Any exception here is only reported, so the
    ''' form still opens and Shown still runs.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try


            ' Form1_Shown calls this again if it copies the data directory, because at this point
            ' that directory may not exist yet.
            ConfigData_Read()

            ' Only the last line of the page file is kept, because the loop overwrites this value
            ' on every line it reads.
            Dim WhichPageCode = ""
            '表示ページのインデックスを読み込む ここから
            If System.IO.File.Exists(WhichItemPageFile) Then
                ' Uses the legacy VB file-number API with handle 1, which is free again after
                ' FileClose. For example, a final line of "page2,page3" checks the second main
                ' view item and the third master-data item.
                FileOpen(1, WhichItemPageFile, OpenMode.Input)
                Do Until EOF(1)
                    WhichPageCode = LineInput(1)
                Loop
                FileClose(1)
                ' Field 0 picks the main view menu and field 1 picks the master-data menu. A line
                ' without a comma makes the index-1 lookup throw, and the outer Catch then skips
                ' the combo-box and splitter defaults below.
                Dim ArrayPageCode As String() = Split(WhichPageCode, ",")
                ' Each branch checks exactly one of the five view items and unchecks the rest. A
                ' value outside page1 to page5 leaves the designer's check states as they are.
                If ArrayPageCode(0) = "page1" Then
                    レシピ原価栄養ToolStripMenuItem.Checked = True
                    レシピ原価内訳栄養ToolStripMenuItem.Checked = False
                    食品表示ラベルToolStripMenuItem.Checked = False
                    レシピ栄養内訳ToolStripMenuItem.Checked = False
                    製品データ旧ToolStripMenuItem.Checked = False
                ElseIf ArrayPageCode(0) = "page2" Then
                    レシピ原価栄養ToolStripMenuItem.Checked = False
                    レシピ原価内訳栄養ToolStripMenuItem.Checked = True
                    食品表示ラベルToolStripMenuItem.Checked = False
                    レシピ栄養内訳ToolStripMenuItem.Checked = False
                    製品データ旧ToolStripMenuItem.Checked = False
                ElseIf ArrayPageCode(0) = "page3" Then
                    レシピ原価栄養ToolStripMenuItem.Checked = False
                    レシピ原価内訳栄養ToolStripMenuItem.Checked = False
                    食品表示ラベルToolStripMenuItem.Checked = True
                    レシピ栄養内訳ToolStripMenuItem.Checked = False
                    製品データ旧ToolStripMenuItem.Checked = False
                ElseIf ArrayPageCode(0) = "page4" Then
                    レシピ原価栄養ToolStripMenuItem.Checked = False
                    レシピ原価内訳栄養ToolStripMenuItem.Checked = False
                    食品表示ラベルToolStripMenuItem.Checked = False
                    レシピ栄養内訳ToolStripMenuItem.Checked = True
                    製品データ旧ToolStripMenuItem.Checked = False
                ElseIf ArrayPageCode(0) = "page5" Then
                    レシピ原価栄養ToolStripMenuItem.Checked = False
                    レシピ原価内訳栄養ToolStripMenuItem.Checked = False
                    食品表示ラベルToolStripMenuItem.Checked = False
                    レシピ栄養内訳ToolStripMenuItem.Checked = False
                    製品データ旧ToolStripMenuItem.Checked = True
                End If

                'マスタデータ表示メニュー
                If ArrayPageCode(1) = "page1" Then
                    自家製原材料データToolStripMenuItem.Checked = True
                    原価の内訳ToolStripMenuItem.Checked = False
                    栄養の内訳ToolStripMenuItem.Checked = False
                ElseIf ArrayPageCode(1) = "page2" Then
                    自家製原材料データToolStripMenuItem.Checked = False
                    原価の内訳ToolStripMenuItem.Checked = True
                    栄養の内訳ToolStripMenuItem.Checked = False
                ElseIf ArrayPageCode(1) = "page3" Then
                    自家製原材料データToolStripMenuItem.Checked = False
                    原価の内訳ToolStripMenuItem.Checked = False
                    栄養の内訳ToolStripMenuItem.Checked = True
                End If
            End If
            '表示ページのインデックスを読み込む ここまで

            'コンボボックスのデフォルト
            ComboBox2.Text = "原価等表示"

            ' These texts are the initial labels of the combo boxes. ComboBox4 starts on the range
            ' "1-100".
            ComboBox3.Text = "熱量等表示"

            ComboBox4.Text = "1-100"

            ToolStripStatusLabel1.Text = ""

            ' Sets fixed starting widths for the panes. FixedPanel.Panel1 keeps the first pane at
            ' its width when the window is resized, so only the second pane grows or shrinks.
            SplitContainer1.SplitterDistance = 105
            SplitContainer2.SplitterDistance = 290
            SplitContainer3.SplitterDistance = 290
            SplitContainer4.SplitterDistance = 290
            SplitContainer1.FixedPanel = FixedPanel.Panel1

            ShikiGamen() '端数処理一覧を読み込む


        Catch ex As Exception
            ' Reports the error and nothing more, so a broken page file never stops startup.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Each guarded stage below closes the form or returns early on failure. Later steps, such as
    ''' the release notes and the food database download, only run once every earlier check has
    ''' passed.
    ''' </summary>
    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' If Dir is missing but PreDir2 exists, the whole of PreDir2 is copied into Dir,
        ' overwriting files. Configuration is then read again, since Form1_Load read it before the
        ' copy.
        If My.Computer.FileSystem.DirectoryExists(Dir) = True Then
            '（正常処理）
        ElseIf My.Computer.FileSystem.DirectoryExists(PreDir2) = True And My.Computer.FileSystem.DirectoryExists(Dir) = False Then
            FileIO.FileSystem.CopyDirectory(PreDir2, Dir, True)
            ConfigData_Read()
        End If

        Try
            ' Creates Dir and its three image subfolders if they are missing, so later code can
            ' write images without checking first.
            If My.Computer.FileSystem.DirectoryExists(Dir) = False Then
                My.Computer.FileSystem.CreateDirectory(Dir)
            End If

            If My.Computer.FileSystem.DirectoryExists(Dir & "\IngImage") = False Then
                My.Computer.FileSystem.CreateDirectory(Dir & "\IngImage")
            End If

            If My.Computer.FileSystem.DirectoryExists(Dir & "\ItemsImage") = False Then
                My.Computer.FileSystem.CreateDirectory(Dir & "\ItemsImage")
            End If

            If My.Computer.FileSystem.DirectoryExists(Dir & "\PkgImage") = False Then
                My.Computer.FileSystem.CreateDirectory(Dir & "\PkgImage")
            End If

            '時刻の確認 ここから
            Dim time_result = ""
            ' Asks the remote database for XML, sending the credentials as network credentials.
            ' The reply must contain a "today" element for the date check.
            Dim time_url As String = RemoteDatabase & "?mode=xml"
            Dim time_client As New System.Net.WebClient()
            time_client.Credentials = New NetworkCredential(HtId, HtPass)
            ' Encoding.Default is the system ANSI code page on .NET Framework, so the reply is
            ' decoded with the machine's local encoding.
            time_client.Encoding = System.Text.Encoding.Default
            time_result = time_client.DownloadString(time_url)
            time_client.Dispose()

            Dim time_result_today As String = ""
            Dim time_xmlDoc As New System.Xml.XmlDocument
            time_xmlDoc.LoadXml(time_result)

            Dim time_nodeListTime As System.Xml.XmlNodeList
            time_nodeListTime = time_xmlDoc.DocumentElement.GetElementsByTagName("today")
            If time_nodeListTime.Count > 0 Then
                time_result_today = time_nodeListTime.Item(0).InnerText
            End If

            ' A missing or empty "today" element counts as a failed connection and ends the
            ' session.
            If time_result_today = "" Then
                MsgBox("リモートサーバとの接続がうまくいきませんでした。", MsgBoxStyle.Critical, "お知らせ")
                Me.Close()
                Exit Sub
            End If

            ' Allows one day either way. If the server reports day D, local dates from D-1 through
            ' D+1 pass, while D+2 or D-2 closes the form.
            Dim today_w As DateTime = DateTime.Parse(Today)
            Dim start_day As Date = CDate(time_result_today)
            Dim limit_day1 As Date = start_day.AddDays(+1)
            Dim limit_day2 As Date = start_day.AddDays(-1)

            If today_w > limit_day1 Or today_w < limit_day2 Then
                MsgBox("パソコンの日付設定が正確ではありません。" & ProName & "は、日付設定が不正確なパソコンでは使用できません。", MsgBoxStyle.Critical, "警告")
                Me.Close()
                Exit Sub
            End If
            '時刻の確認 ここまで
        Catch ex As Exception
            ' Any network, XML or date-parse failure in this block closes the form.
            MsgBox(ex.Message)
            Me.Close()
            Exit Sub
        End Try

        Try
            ' Loads the main data sets in this order. A failure is reported but does not stop the
            ' license check.
            Item_Load()
            Genzairyo_Load()
            Houzaitou_Load()
            Me.Activate()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            'ライセンス関連 ここから
            If My.Computer.FileSystem.FileExists(licenceFile) = False Then
                'ライセンスファイルが存在しない場合
                Dim alertResult As DialogResult =
                    MessageBox.Show("使用する前にライセンスキーを登録する必要があります。ライセンスキーを登録しますか？",
                                    "ライセンスキーの登録",
                                    MessageBoxButtons.YesNo,
                                    MessageBoxIcon.Exclamation,
                                    MessageBoxDefaultButton.Button2)

                ' Yes opens the registration form and leaves this form open without its later
                ' steps. No, which is the default button, closes the program.
                If alertResult = DialogResult.Yes Then
                    LicenceSend.Show()
                    LicenceSend.Activate()
                    Exit Sub
                Else
                    Me.Close()
                    Exit Sub
                End If
            End If

            'ライセンスファイルが存在する場合
            Try
                ' Probes whether the license file can be opened, using handle 100. If it can't,
                ' End stops the whole process at once. Finally releases the handle either way.
                FileOpen(100, licenceFile, OpenMode.Input)
            Catch ex As Exception
                MsgBox(ex.Message)
                End
            Finally
                FileClose(100)
            End Try

            ' Keeps the last line of the license file in the shared StrBuff. The fields are used
            ' by index: 0 is the key, 1 is the PC code and 3 is the recorded version.
            FileOpen(1, licenceFile, OpenMode.Input)
            Do Until EOF(1)
                StrBuff = LineInput(1)
            Loop
            FileClose(1)
            Dim ArraycsvData1 As String() = Split(StrBuff, ",")

            'リモートサーバのライセンスデータベースからライセンス情報を取得する。ここから
            Dim csvData2 = ""
            ' Looks up the license by appending the local key to the query string.
            Dim url As String = RemoteDatabase & "?mode=xml" & "&licence_key=" & ArraycsvData1(0)
            Dim client As New System.Net.WebClient()
            client.Credentials = New NetworkCredential(HtId, HtPass)
            client.Encoding = System.Text.Encoding.Default
            csvData2 = client.DownloadString(url)
            client.Dispose()

            ' An empty reply means the server could not be reached, so the program closes.
            If csvData2 = "" Then
                MsgBox("リモートサーバに接続できませんでした。プログラムを終了します。", MsgBoxStyle.OkOnly, "お知らせ")
                Me.Close()
                Exit Sub
            End If

            ' Working copies of the server's license fields. Each tag that is absent stays an
            ' empty string, and the checks below treat those as missing.
            Dim licence_key_w As String = ""
            Dim pc_code_w As String = ""
            Dim kigen_w As String = ""
            Dim edition_w As String = ""
            Dim current_edition_w As String = ""
            Dim version_w As String = ""
            Dim current_version_w As String = ""
            Dim finished_w As String = ""
            Dim donot_update_w As String = ""

            ' Reads the first matching element for each tag name, searching the whole tree under
            ' the document element.
            Dim xmlDoc2 As New System.Xml.XmlDocument
            xmlDoc2.LoadXml(csvData2)
            With xmlDoc2.DocumentElement


                Dim nodeListLicence_key As System.Xml.XmlNodeList
                nodeListLicence_key = .GetElementsByTagName("licence_key")
                If nodeListLicence_key.Count > 0 Then
                    licence_key_w = nodeListLicence_key.Item(0).InnerText
                End If

                Dim nodeListPc_code As System.Xml.XmlNodeList
                nodeListPc_code = .GetElementsByTagName("pc_code")
                If nodeListPc_code.Count > 0 Then
                    pc_code_w = nodeListPc_code.Item(0).InnerText
                End If

                Dim nodeListKigen As System.Xml.XmlNodeList
                nodeListKigen = .GetElementsByTagName("kigen")
                Dim kigen_check As Date
                If nodeListKigen.Count > 0 Then
                    kigen_w = nodeListKigen.Item(0).InnerText
                    '日付に変換できなかったときはエラーとして処理を行う。
                    If kigen_w <> "" And Not DateTime.TryParse(kigen_w, kigen_check) Then
                        ' A non-empty expiry that is not a valid date is reported here and the
                        ' form is asked to close. An empty expiry is handled by the validity check
                        ' further down.
                        MsgBox("期限の情報が日付データに変換できません。")
                        Me.Close()
                    End If
                End If

                Dim nodeListEdition As System.Xml.XmlNodeList
                nodeListEdition = .GetElementsByTagName("edition")
                If nodeListEdition.Count > 0 Then
                    edition_w = nodeListEdition.Item(0).InnerText
                End If

                Dim nodeListCurrent_edition As System.Xml.XmlNodeList
                nodeListCurrent_edition = .GetElementsByTagName("current_edition")
                If nodeListCurrent_edition.Count > 0 Then
                    current_edition_w = nodeListCurrent_edition.Item(0).InnerText
                End If

                Dim nodeListVersion As System.Xml.XmlNodeList
                nodeListVersion = .GetElementsByTagName("version")
                If nodeListVersion.Count > 0 Then
                    version_w = nodeListVersion.Item(0).InnerText
                End If

                Dim nodeListCurrent_version As System.Xml.XmlNodeList
                nodeListCurrent_version = .GetElementsByTagName("current_version")
                If nodeListCurrent_version.Count > 0 Then
                    current_version_w = nodeListCurrent_version.Item(0).InnerText
                End If

                Dim nodeListFinished As System.Xml.XmlNodeList
                nodeListFinished = .GetElementsByTagName("finished")
                If nodeListFinished.Count > 0 Then
                    finished_w = nodeListFinished.Item(0).InnerText
                End If

                Dim nodeListDo_not_update As System.Xml.XmlNodeList
                nodeListDo_not_update = .GetElementsByTagName("do_not_update")
                If nodeListDo_not_update.Count > 0 Then
                    donot_update_w = nodeListDo_not_update.Item(0).InnerText
                End If

            End With
            'リモートサーバのライセンスデータベースからライセンス情報を取得する。ここまで

            'リモートサーバのソフトステータスデータベースからバージョン情報を取得する。ここから
            Dim csvData3 = ""
            ' Fetches the latest released version and edition from a separate status URL. The
            ' release-note step compares these with the local version.
            Dim client2 As New System.Net.WebClient()
            client2.Credentials = New NetworkCredential(HtId, HtPass)
            client2.Encoding = System.Text.Encoding.Default
            csvData3 = client2.DownloadString(Update_Xml_Url)
            client2.Dispose()

            ' Stay empty when the status XML lacks update_version or update_edition. The
            ' release-note condition requires a non-empty update_version.
            Dim uversion_wハ = ""
            Dim uedition_wハ = ""

            Dim xmlDoc3 As New System.Xml.XmlDocument
            xmlDoc3.LoadXml(csvData3)
            With xmlDoc3.DocumentElement

                Dim nodeListUVersuon As System.Xml.XmlNodeList
                nodeListUVersuon = .GetElementsByTagName("update_version")
                If nodeListUVersuon.Count > 0 Then
                    uversion_wハ = nodeListUVersuon.Item(0).InnerText
                End If

                Dim nodeListUEditon As System.Xml.XmlNodeList
                nodeListUEditon = .GetElementsByTagName("update_edition")
                If nodeListUEditon.Count > 0 Then
                    uedition_wハ = nodeListUEditon.Item(0).InnerText
                End If
            End With
            'リモートサーバのソフトステータスデータベースからバージョン情報を取得する。ここまで

            If ArraycsvData1(0) <> licence_key_w Or ArraycsvData1(1) <> pc_code_w Or kigen_w = "" Or finished_w = "finished" Then
                ' The license is rejected when the local key or PC code differs from the server's
                ' record, the expiry is empty, or the server marks it "finished". Yes opens
                ' registration and No closes the program.
                Dim alertResult As DialogResult =
                MessageBox.Show("ライセンスが確認できません。ライセンスキーを登録しますか？",
                                "ライセンスキーの確認",
                                MessageBoxButtons.YesNo,
                                MessageBoxIcon.Exclamation,
                                MessageBoxDefaultButton.Button1)

                If alertResult = DialogResult.Yes Then
                    LicenceSend.Show()
                    LicenceSend.Activate()
                    Exit Sub
                Else
                    '終了
                    Me.Close()
                    Exit Sub
                End If
            Else
                ' DateDiff counts the calendar days from today to the expiry date, so an expiry of
                ' tomorrow gives 1 and an expiry of today gives 0.
                Dim today_w As DateTime = DateTime.Parse(Today)
                Dim kigen_date As Date = CDate(kigen_w)
                Dim time_gap As Long = DateDiff(DateInterval.Day, today_w, kigen_date)

                ' And binds tighter than Or, so there are three reminder windows: 29 to 30 days
                ' and 12 to 14 days for keys not matching digits followed by "m-", and 0 to 7 days
                ' for every key. For example, a gap of 13 reminds for key "A-1" but not for
                ' "3m-1", while a gap of 5 reminds for both.
                If time_gap <= 30 And time_gap >= 29 And Regex.IsMatch(licence_key_w, "^(\d+)m-") = False Or time_gap <= 14 And time_gap >= 12 And Regex.IsMatch(licence_key_w, "^(\d+)m-") = False Or time_gap <= 7 And time_gap >= 0 Then
                    Dim alertResult As DialogResult =
                    MessageBox.Show("ライセンスの期限が近づいています(ライセンス期限：" & kigen_w & ")。" & vbCrLf & "ライセンスキーを新たに購入しますか？" & vbCrLf & vbCrLf & vbCrLf & "今のライセンスの期限が切れる前に、新しいライセンスキーを登録しても、今のライセンスの残りの期間はきちんと加算されますので、ご安心ください。",
                                    "ライセンス期限の確認",
                                    MessageBoxButtons.YesNo,
                                    MessageBoxIcon.Exclamation,
                                    MessageBoxDefaultButton.Button1)

                    If alertResult = DialogResult.Yes Then
                        ' Opens Bl_Url with the shell's default handler, usually the browser.
                        ' Startup then continues normally.
                        Process.Start(Bl_Url)
                    End If

                End If

                ' Removes the time of day so that only dates are compared. kigen_w is converted to
                ' a Date implicitly for the comparison, so the expiry day itself still counts as
                ' valid.
                today_w = CDate(today_w.ToString("yyyy/MM/dd"))
                ' Reports an expired license, with Yes leading to registration and No leading to
                ' the purchase site.
                If today_w > kigen_w Then
                    Dim alertResult As DialogResult =
                    MessageBox.Show("ライセンスの期限が切れています(ライセンス期限：" & kigen_w & ")。" & vbCrLf & vbCrLf & "引き続きこのソフトを使用する場合は、新たにライセンスキーを購入して、新しいライセンスキーを改めて登録してください。" & vbCrLf & vbCrLf & "新しいライセンスキーを購入済の場合は、[はい]を押してライセンス登録フォームを表示させ、新しいライセンスキーを登録してください。" & vbCrLf & vbCrLf & "新しいライセンスキーが未購入の場合は、[いいえ]を押すと、ライセンスを購入するサイトへジャンプします。",
                                    "ライセンスキーの確認",
                                    MessageBoxButtons.YesNo,
                                    MessageBoxIcon.Exclamation,
                                    MessageBoxDefaultButton.Button1)

                    ' With a YesNo box only Yes or No can come back. Yes shows registration and
                    ' leaves this form open, while No opens the purchase site and closes.
                    If alertResult = DialogResult.Yes Then
                        LicenceSend.Show()
                        LicenceSend.Activate()
                        Exit Sub
                    ElseIf alertResult = DialogResult.No Then
                        Process.Start(Bl_Url)
                        Me.Close()
                        Exit Sub
                    End If
                End If

            End If

            'バージョンアップに伴うライセンスファイルの書き換え ここから
            '（このデータベースで取得したバージョンが、csvのバージョンより新しい場合に、csvのバージョンも書き換える。）
            Try
                ' Runs when the server confirms the key and PC code and the local version field is
                ' empty or below NewProVersion. It first posts the new version to the server as a
                ' form-encoded Shift_JIS body, then rewrites the local file.
                If licence_key_w = ArraycsvData1(0) And pc_code_w = ArraycsvData1(1) And (ArraycsvData1(3) < NewProVersion Or ArraycsvData1(3) = "") Then
                    Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")

                    Dim data = "mode=version_edition_write_from_user" & "&licence_key=" & ArraycsvData1(0) & "&version_num=" & NewProVersion & "&edition_num="
                    Dim pzclient As New System.Net.WebClient()
                    pzclient.Encoding = enc
                    pzclient.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
                    pzclient.Credentials = New NetworkCredential(HtId, HtPass)
                    Dim returnValue As String = pzclient.UploadString(RemoteDatabase, data)
                    pzclient.Dispose()

                    ' Rebuilds the license line with the first three fields unchanged, the new
                    ' version at index 3, and five empty trailing fields. Print adds no line
                    ' terminator, but LineInput still reads the single line back.
                    Dim content As String = ArraycsvData1(0) & "," & ArraycsvData1(1) & "," & ArraycsvData1(2) & "," & NewProVersion & ",,,,,"
                    FileOpen(33, licenceFile, OpenMode.Output)
                    Print(33, content)
                    FileClose(33)

                    ' Reads the file again and copies its version into ArraycsvData1(3), so the
                    ' release-note check below sees the updated value.
                    FileOpen(11, licenceFile, OpenMode.Input)
                    Do Until EOF(11)
                        StrBuff = LineInput(11)
                    Loop
                    FileClose(11)
                    Dim ArraycsvData2 As String() = Split(StrBuff, ",")
                    ArraycsvData1(3) = ArraycsvData2(3)
                End If
            Catch ex As Exception
                ' A failed post or file write closes the program rather than running with a
                ' half-updated license file.
                MsgBox(ex.Message)
                Me.Close()
                Exit Sub
            End Try
            'バージョンアップに伴うライセンスファイルの書き換え ここまで

            'ライセンス関連 ここまで

            'スプラッシュ画面の表示 ここから
            If My.Computer.FileSystem.FileExists(KyodakuDoneFile) = False Then
                ' Shows the splash when KyodakuDoneFile is missing. Exit Sub then skips the tax,
                ' release-note, food-database and window-size steps for this session.
                Try
                    SplashScreen1.Show()
                    SplashScreen1.Activate()
                    Exit Sub
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
            'スプラッシュ画面の表示 ここまで

            '税区分設定ファイルの存在の確認と、旧タイプのファイルのデータの移行 ここから
            If Config1 <> "税抜き" And Config1 <> "税込み" Then
                ' Runs the tax setting and old-data migration when Config1 is neither of the two
                ' recognized tax values.
                Zei_Settei_And_Olddata_In_Or_Not()
            End If
            '税区分設定ファイルの存在の確認と、旧タイプのファイルのデータの移行 ここまで

            'リリースノート画面を表示する。ここから
            If ArraycsvData1(3) < uversion_wハ And donot_update_w <> "yes" And ArraycsvData1(3) <> "" And uversion_wハ <> "" Then
                ' Shows the release notes modally when the local version is below the published
                ' update version, both are non-empty, and the server's do_not_update flag is not
                ' "yes". ShowDialog blocks until that form is closed.
                Try
                    Dim ReleaseNote As New Form30
                    ReleaseNote.ShowDialog()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
            'リリースノート画面を表示する。ここまで

            'Fooddbのダウンロード
            Fooddb_Download()

            '画面分辨度を確認し、画面の解像度より大きい表示サイズの場合は最大化する。
            Dim DisplayWidth As Integer = SystemInformation.WorkingArea.Width
            ' WorkingArea leaves out the taskbar, so a form that doesn't fit the usable screen in
            ' either width or height is maximized.
            Dim DisplayHeight As Integer = SystemInformation.WorkingArea.Height

            Dim MyWidth As Integer = Me.Width
            Dim MyHeight As Integer = Me.Height

            If DisplayWidth < MyWidth Or DisplayHeight < MyHeight Then
                Me.WindowState = FormWindowState.Maximized
            End If

        Catch ex As Exception
            ' Any other failure in the license or later steps closes the form.
            MsgBox(ex.Message)
            Me.Close()
            Exit Sub

        End Try

    End Sub

End Class
