Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Net

Public Class LicenceSend

    ''' <summary>
    ''' Registers the key typed in TextBox1 by combining the last line of the local licence file
    ''' with the server's XML record for the key, then posting a new expiry back and rewriting the
    ''' file. There are three paths: no local file yet; a local file holding this same key; or a
    ''' local file holding a different key, whose remaining period is added to the new key's period.
    ''' Every early Exit Sub happens before any upload or file write, so both the server and the
    ''' file stay as they were.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' An exception from a download, upload, XML parse or date conversion ends in the Catch at
        ' the bottom and is only shown as a message box.
        Try

        ' An empty key stops here, before any directory, file or network work.
        If TextBox1.Text = "" Then

            MsgBox("ライセンスキーを入力してください。", , "お知らせ")
            Exit Sub
        End If

        ' The directory is created up front so that the later FileOpen in Output mode can create
        ' the licence file inside it.
        If My.Computer.FileSystem.DirectoryExists(AppDataDir) = False Then
            My.Computer.FileSystem.CreateDirectory(AppDataDir)
        End If

        ' Once a licence file exists, keys that start with digits followed by "m-" or "y-" are
        ' refused. This check runs case-sensitively on the typed text, while the period parsing
        ' further down ignores case and reads the server's copy of the key.
        If IO.File.Exists(licenceFile) = True _
            AndAlso (Regex.IsMatch(TextBox1.Text, "^(\d+)m-") = True _
            Or Regex.IsMatch(TextBox1.Text, "^(\d+)y-") = True) Then
                MsgBox("無料体験ライセンスは、初めてのライセンス認証にしか使えません。", , "お知らせ")
                Exit Sub
        End If

        Dim ricence_line As String = ""

        ' Only the last line of the file is kept, because the loop overwrites ricence_line on each
        ' pass. A file this code wrote holds a single line anyway.
        If IO.File.Exists(licenceFile) = True Then

            FileOpen(1, licenceFile, OpenMode.Input)

            Do Until EOF(1)
                ricence_line = LineInput(1)
            Loop


            FileClose(1)

        Else

            ' With no file, eight commas split into nine empty fields, the same count a written
            ' line has. This lets cutline(0) to cutline(8) be indexed on every path without a
            ' bounds error.
            ricence_line = ",,,,,,,,"
        End If

        ' Field layout, as written further down: 0 is the key, 1 is the random licence number last
        ' sent, 2 is the expiry, 3 and 4 are the version, and 5 to 8 are empty.
        Dim cutline As String() = Split(ricence_line, ",")

        ' The typed key is percent-escaped so that characters such as "&" or spaces cannot break
        ' the query string of the XML lookup.
        Dim remote_targetUrl As String = RemoteDatabase & "?mode=xml&licence_key=" & Uri.EscapeDataString(TextBox1.Text)

        Dim remote_licence_key As String = ""
        Dim remote_pc_code As String = ""
        Dim remote_kigen As String = ""
        Dim remote_finished As String = ""
        Dim remote_status As String = ""
        ' The lookup authenticates with HtId and HtPass. The response text is decoded with the
        ' system's default ANSI encoding.
        Dim clientX As New System.Net.WebClient()
        clientX.Credentials = New System.Net.NetworkCredential(HtId, HtPass)

        clientX.Encoding = System.Text.Encoding.Default

        Dim dataText As String = clientX.DownloadString(remote_targetUrl)
        clientX.Dispose()

        Dim xmlTableData As New System.Xml.XmlDocument
        ' Clearing the resolver stops LoadXml from fetching external DTDs or entities that the
        ' response might reference.
        xmlTableData.XmlResolver = Nothing
        xmlTableData.LoadXml(dataText)

        Dim rootNode As System.Xml.XmlElement = xmlTableData.DocumentElement

        ' Only the first element with each tag name is read. A missing element leaves its variable
        ' as "", and the code below treats "" as "not set".
        Dim tableNodeLicence_key As System.Xml.XmlNodeList = rootNode.GetElementsByTagName("licence_key")
            If tableNodeLicence_key.Count > 0 Then
                remote_licence_key = tableNodeLicence_key.Item(0).InnerText
            End If

            Dim tableNodePc_code As System.Xml.XmlNodeList = rootNode.GetElementsByTagName("pc_code")
            If tableNodePc_code.Count > 0 Then
                remote_pc_code = tableNodePc_code.Item(0).InnerText
            End If

            Dim tableNodeKigen As System.Xml.XmlNodeList = rootNode.GetElementsByTagName("kigen")
            If tableNodeKigen.Count > 0 Then
                remote_kigen = tableNodeKigen.Item(0).InnerText

            ' An expiry that is present but not parseable as a date stops registration. The "(1)"
            ' in the message tells this check apart from the one for the old key later on.
            If remote_kigen <> "" And DateTime.TryParse(remote_kigen, Nothing) = False Then
                MsgBox("期限の情報が日付データに変換できません。(1)")
                Exit Sub

            End If

        End If

        Dim tableNodeFinished As System.Xml.XmlNodeList = rootNode.GetElementsByTagName("finished")
            If tableNodeFinished.Count > 0 Then
                remote_finished = tableNodeFinished.Item(0).InnerText
            End If

            Dim tableNodeStatus As System.Xml.XmlNodeList = rootNode.GetElementsByTagName("status")
            If tableNodeStatus.Count > 0 Then
                remote_status = tableNodeStatus.Item(0).InnerText
            End If

            ' An empty licence_key element is taken to mean that the server found no record for
            ' the typed key.
            If remote_licence_key = "" Then

                MsgBox("一致するライセンスキーがありません。無効なライセンスキーです。", , "お知らせ")
                Exit Sub
            End If


            ' A server record flagged "finished" is treated as revoked and cannot be registered on
            ' any path.
            If remote_finished = "finished" Then

                MsgBox("このライセンスキーはすでに失効しています。", , "お知らせ")
                Exit Sub
            End If


            Dim rn As Random = New Random()

            ' Random.Next has an exclusive upper bound, so the number lies between 100000000 and
            ' 999999998 and always has nine digits. A fresh number is drawn on every registration
            ' and is both uploaded and stored as field 1.
            Dim licencecode As Integer = rn.Next(100000000, 999999999)

            ' Today is turned into a string and parsed back, giving today's date with a midnight
            ' time. The default expiry is one year from that date.
            Dim TheDayToday As Date = Date.Parse(Today)
            Dim TheNextYearDay As Date = TheDayToday.AddYears(1)

            Dim regex_month As New System.Text.RegularExpressions.Regex(
                "^(\d+)m-",
                 System.Text.RegularExpressions.RegexOptions.IgnoreCase)

            Dim regexmatch_month As System.Text.RegularExpressions.Match = regex_month.Match(remote_licence_key)

            ' Groups(1) is "" when the pattern does not match. For a key such as "3m-…" it is "3",
            ' and for "2y-…" it is "2".
            Dim liecencekigen_month As String = regexmatch_month.Groups(1).Value


            Dim regex_year As New System.Text.RegularExpressions.Regex(
                "^(\d+)y-",
                 System.Text.RegularExpressions.RegexOptions.IgnoreCase)

            Dim regexmatch_year As System.Text.RegularExpressions.Match = regex_year.Match(remote_licence_key)

            Dim liecencekigen_year As String = regexmatch_year.Groups(1).Value

            ' The month and year prefixes cannot both match, because the character after the
            ' digits differs. A "3m-" key therefore gives today plus three months, a "2y-" key
            ' gives today plus two years, and any other key keeps today plus one year. The string
            ' is converted to Integer implicitly.
            If liecencekigen_month <> "" Then
                TheNextYearDay = TheDayToday.AddMonths(liecencekigen_month)

            End If

            If liecencekigen_year <> "" Then
                TheNextYearDay = TheDayToday.AddYears(liecencekigen_year)

            End If

            ' Each date is assigned a formatted string, which VB converts back into a Date. Both
            ' dates end up as midnight of their day.
            TheDayToday = TheDayToday.ToString("yyyy/MM/dd")
            TheNextYearDay = TheNextYearDay.ToString("yyyy/MM/dd")

            ' A server expiry earlier than today ends registration on every path. As a result, the
            ' later checks only ever see expiries of today or later.
            If remote_kigen <> "" Then
                If CDate(remote_kigen) < TheDayToday Then
                    MsgBox("入力したライセンスキーはすでに期限が切れていて、期限は、" & remote_kigen & "です。", , "お知らせ")
                    Exit Sub
                End If
            End If


            ' First registration on this machine. If the server already holds an expiry, the key
            ' was registered before, so the user is asked to confirm and that server expiry
            ' replaces the computed one.
            If IO.File.Exists(licenceFile) = False Then

                If remote_kigen <> "" Then
                    If CDate(remote_kigen) >= TheDayToday Then
                        If MsgBox("入力したライセンスキーはすでに別のパソコンに登録されていて、期限は、" & remote_kigen & "です。この期限が適応されます。別のパソコンからライセンスを移動した場合は、別のパソコンでは使用できなくなります。" & vbCrLf & vbCrLf & "このライセンスキーを登録しますか？" _
                                   , MsgBoxStyle.YesNo, "お知らせ") _
                                   = MsgBoxResult.No Then

                            ' Answering No jumps to the end of the Try without uploading or
                            ' writing anything.
                            GoTo over
                        End If

                        TheNextYearDay = remote_kigen
                    End If

                End If


                Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")


                ' The post carries the typed key, the new random number, the expiry and
                ' NewProVersion. edition_num is sent empty, and the form body is encoded as
                ' Shift_JIS.
                Dim targetUrl As String = "mode=licence_write_from_user&licence_key=" & Uri.EscapeDataString(TextBox1.Text) & "&licence_num=" & licencecode & "&kigen=" & TheNextYearDay & "&edition_num=" & "&version_num=" & NewProVersion

                Dim clientX2 As New System.Net.WebClient
                clientX2.Encoding = enc
                clientX2.Headers.Add(
                "Content-Type", "application/x-www-form-urlencoded")
                clientX2.Credentials = New System.Net.NetworkCredential(HtId, HtPass)

                clientX2.UploadString(RemoteDatabase, targetUrl)

                clientX2.Dispose()

                ' The stored version is kept only if it is higher than NewProVersion. An empty or
                ' lower stored value is replaced by NewProVersion. On this path cutline holds only
                ' empty fields, so the result is always NewProVersion.
                Dim Last_tougou_version As String = cutline(3)
                If cutline(3) <> "" Then


                    If cutline(3) < NewProVersion Then
                        Last_tougou_version = NewProVersion

                    ElseIf cutline(3) = NewProVersion Then
                        Last_tougou_version = cutline(3)

                    End If
                Else
                    Last_tougou_version = NewProVersion

                End If

                ' The line rebuilds the nine-field layout that the reader at the top splits. The
                ' version is written to both field 3 and field 4.
                Dim licencefile_line As String = TextBox1.Text & "," & licencecode & "," & TheNextYearDay & "," & Last_tougou_version & "," & Last_tougou_version & ",,,,"

                ' Output mode truncates the file, so the previous line is replaced and the file
                ' holds only this licence.
                FileOpen(2, licenceFile, OpenMode.Output)
                Print(2, licencefile_line)
                FileClose(2)


                ' TextBox2 set to "done" is the flag the Closed handler checks; without it,
                ' closing this form also closes Form1.
                If MessageBox.Show("ライセンスキーを登録しました。", "お知らせ",
                                   MessageBoxButtons.OK, MessageBoxIcon.Information) = _
DialogResult.OK Then
                    Form1.Enabled = True
                    TextBox2.Text = "done"

                    ' When KyodakuDoneFile is missing, SplashScreen1 is shown. Otherwise, if
                    ' Config1 holds neither of its two accepted values,
                    ' Zei_Settei_And_Olddata_In_Or_Not runs. Fooddb_Download and Close follow in
                    ' either case.
                    If My.Computer.FileSystem.FileExists(KyodakuDoneFile) = False Then
                        SplashScreen1.Show()
                        SplashScreen1.Activate()
                    ElseIf (Config1 <> "税抜き" And Config1 <> "税込み") Then
                        Zei_Settei_And_Olddata_In_Or_Not()
                    End If

                    Fooddb_Download()

                    Close()
                End If

            ElseIf cutline(0) = TextBox1.Text Then

                ' The file already holds the typed key. The server's pc_code is compared with
                ' field 1, the random number this machine stored when it last uploaded. A
                ' different value means the record was last written by another machine, and the
                ' user confirms taking it over with the server's expiry.
                If remote_kigen <> "" Then
                    If CDate(remote_kigen) >= TheDayToday And cutline(1) <> remote_pc_code Then
                        If MsgBox("入力したライセンスキーはすでに別のパソコンに登録されていて、期限は、" & remote_kigen & "です。この期限が適応されます。別のパソコンからライセンスを移動した場合は、別のパソコンでは使用できなくなります。" & vbCrLf & vbCrLf & "このライセンスキーを登録しますか？" _
                       , MsgBoxStyle.YesNo, "お知らせ") _
                       = MsgBoxResult.No Then

                            Exit Sub
                        End If

                        GoTo over2

                    ElseIf CDate(remote_kigen) >= TheDayToday And cutline(1) = remote_pc_code Then

                        ' The key is still valid and the server's record matches this machine. The
                        ' form is marked done without uploading, so Form1 stays open when this
                        ' form closes.
                        MsgBox("入力したライセンスキーはすでにこのパソコンに登録されています。", , "お知らせ")

                        TextBox2.Text = "done"
                        Exit Sub

                    End If
                    GoTo over2
                End If
                ' This line is reached only when the server has no expiry for the key. The
                ' computed date from the key prefix is then used as a string for the upload and
                ' the file.
                remote_kigen = TheNextYearDay

over2:

                Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")


                ' Unlike the first-registration post, the expiry here is percent-escaped. A new
                ' random number is sent, so the server's pc_code and the local field 1 stay
                ' matched for the next comparison.
                Dim targetUrl As String = "mode=licence_write_from_user&licence_key=" & Uri.EscapeDataString(TextBox1.Text) & "&licence_num=" & licencecode & "&kigen=" & Uri.EscapeDataString(remote_kigen) & "&edition_num=" & "&version_num=" & NewProVersion


                Dim clientX2 As New System.Net.WebClient
                clientX2.Encoding = enc
                clientX2.Headers.Add(
                "Content-Type", "application/x-www-form-urlencoded")
                clientX2.Credentials = New System.Net.NetworkCredential(HtId, HtPass)


                clientX2.UploadString(RemoteDatabase, targetUrl)

                clientX2.Dispose()


                ' Here cutline(3) comes from the existing file, so a version higher than
                ' NewProVersion that was stored earlier is preserved.
                Dim Last_tougou_version As String = cutline(3)
                If cutline(3) <> "" Then

                    If cutline(3) < NewProVersion Then
                        Last_tougou_version = NewProVersion

                    ElseIf cutline(3) = NewProVersion Then
                        Last_tougou_version = cutline(3)

                    End If


                Else
                    Last_tougou_version = NewProVersion

                End If


                Dim licencefile_line As String = TextBox1.Text & "," & licencecode & "," & remote_kigen & "," & Last_tougou_version & "," & Last_tougou_version & ",,,,"

                FileOpen(2, licenceFile, OpenMode.Output)
                Print(2, licencefile_line)
                FileClose(2)


                If MessageBox.Show("ライセンスキーを登録しました。", "お知らせ",
                                   MessageBoxButtons.OK, MessageBoxIcon.Information) =
DialogResult.OK Then
                    Form1.Enabled = True
                    TextBox2.Text = "done"

                    If My.Computer.FileSystem.FileExists(KyodakuDoneFile) = False Then
                        SplashScreen1.Show()
                        SplashScreen1.Activate()
                    ElseIf (Config1 <> "税抜き" And Config1 <> "税込み") Then
                        Zei_Settei_And_Olddata_In_Or_Not()
                    End If
                    Fooddb_Download()

                    Close()
                End If


            ElseIf cutline(0) <> TextBox1.Text Then

                ' The file holds a different key, so the new key is an addition to it. The stored
                ' key is looked up on the server the same way, and its fields get the suffix 2.
                Dim remote_targetUrl2 As String = RemoteDatabase & "?mode=xml&licence_key=" & Uri.EscapeDataString(cutline(0))

                Dim remote_licence_key2 As String = ""
                Dim remote_pc_code2 As String = ""
                Dim remote_kigen2 As String = ""
                Dim remote_finished2 As String = ""
                Dim remote_status2 As String = ""

                Dim clientX3 As New System.Net.WebClient()
                clientX3.Credentials = New System.Net.NetworkCredential(HtId, HtPass)

                clientX3.Encoding = System.Text.Encoding.Default

                Dim dataText2 As String = clientX3.DownloadString(remote_targetUrl2)
                clientX3.Dispose()

                Dim xmlTableData2 As New System.Xml.XmlDocument
                xmlTableData2.XmlResolver = Nothing
                xmlTableData2.LoadXml(dataText2)

                Dim rootNode2 As System.Xml.XmlElement = xmlTableData2.DocumentElement

                Dim tableNodeLicence_key2 As System.Xml.XmlNodeList = rootNode2.GetElementsByTagName("licence_key")
                If tableNodeLicence_key2.Count > 0 Then
                    remote_licence_key2 = tableNodeLicence_key2.Item(0).InnerText
                End If

                Dim tableNodePc_code2 As System.Xml.XmlNodeList = rootNode2.GetElementsByTagName("pc_code")
                If tableNodePc_code2.Count > 0 Then
                    remote_pc_code2 = tableNodePc_code2.Item(0).InnerText
                End If

                Dim tableNodeKigen2 As System.Xml.XmlNodeList = rootNode2.GetElementsByTagName("kigen")
                If tableNodeKigen2.Count > 0 Then
                    remote_kigen2 = tableNodeKigen2.Item(0).InnerText

                    ' The marker "(2)" tells an unparseable expiry on the stored key apart from
                    ' one on the typed key.
                    If remote_kigen2 <> "" And DateTime.TryParse(remote_kigen2, Nothing) = False Then
                        MsgBox("期限の情報が日付データに変換できません。(2)")
                        Exit Sub

                    End If

                End If

                Dim tableNodeFinished2 As System.Xml.XmlNodeList = rootNode2.GetElementsByTagName("finished")
                If tableNodeFinished2.Count > 0 Then
                    remote_finished2 = tableNodeFinished2.Item(0).InnerText
                End If

                Dim tableNodeStatus2 As System.Xml.XmlNodeList = rootNode2.GetElementsByTagName("status")
                If tableNodeStatus2.Count > 0 Then
                    remote_status2 = tableNodeStatus2.Item(0).InnerText
                End If
                ' These regexes read the old key's own period prefix. It is needed whenever the
                ' old key has no server expiry, so that its end date has to be projected from
                ' today.
                Dim regex_month2 As New System.Text.RegularExpressions.Regex(
                "^(\d+)m-",
                 System.Text.RegularExpressions.RegexOptions.IgnoreCase)

                Dim regexmatch_month2 As System.Text.RegularExpressions.Match = regex_month2.Match(remote_licence_key2)

                Dim liecencekigen_month2 As String = regexmatch_month2.Groups(1).Value


                Dim regex_year2 As New System.Text.RegularExpressions.Regex(
                    "^(\d+)y-",
                     System.Text.RegularExpressions.RegexOptions.IgnoreCase)

                Dim regexmatch_year2 As System.Text.RegularExpressions.Match = regex_year2.Match(remote_licence_key2)

                Dim liecencekigen_year2 As String = regexmatch_year2.Groups(1).Value

                ' tentative_kigen becomes the new key's end date shown in the confirmation
                ' message. tentative_status becomes the old key's end date, or a marker text when
                ' that date is revoked, unparseable or past.
                Dim tentative_kigen As String = ""
                Dim tentative_status As String = ""


                ' The new key already has a server expiry, so its remaining days (openum) are
                ' carried over instead of its full period. An expiry equal to today gives no days
                ' and is refused below.
                If remote_kigen <> "" Then

                    tentative_kigen = remote_kigen

                    If CDate(remote_kigen) > TheDayToday Then
                        Dim toki As Date = CDate(remote_kigen)
                        Dim openum As Long = DateDiff(DateInterval.Day, TheDayToday, toki) '有効期限までの期間を日数に変換

                        ' When the old key is revoked, nothing is added and the new key keeps its
                        ' own server expiry.
                        If remote_finished2 = "finished" Then
                            tentative_status = "失効"

                            TheNextYearDay = CDate(remote_kigen)

                            TheNextYearDay = CDate(TheNextYearDay.ToString("yyyy/MM/dd"))

                            GoTo over3
                        ElseIf remote_kigen2 <> "" Then
                            Dim kigen_remote_licence_key2 As Date

                            If DateTime.TryParse(remote_kigen2, kigen_remote_licence_key2) = False Then
                                tentative_status = "日付変換不可"
                                TheNextYearDay = CDate(remote_kigen)
                                GoTo over3
                            End If

                            ' For example, if the new key has 30 days left and the old key ends
                            ' 100 days from today, the result is 130 days from today.
                            If CDate(remote_kigen2) > TheDayToday Then

                                Dim kigen_time As Date = CDate(remote_kigen2)
                                tentative_status = remote_kigen2

                                TheNextYearDay = kigen_time.AddDays(openum)
                                TheNextYearDay = CDate(TheNextYearDay.ToString("yyyy/MM/dd"))

                                GoTo over3

                            Else
                                ' An old key that has already expired adds nothing; the new key's
                                ' server expiry stands.
                                tentative_status = "期限切れ"

                                TheNextYearDay = CDate(remote_kigen)

                                GoTo over3

                            End If

                        ElseIf remote_kigen2 = "" Then

                            ' The old key was never registered on the server, so its end is
                            ' projected as today plus its prefix period, and the new key's
                            ' remaining days are added to that. A "6m-" old key with 30 days left
                            ' on the new key gives six months and 30 days from today.
                            Dim teisuu_to_tasuki As Date

                            teisuu_to_tasuki = TheDayToday.AddYears(1)

                            If liecencekigen_month2 <> "" Then
                                teisuu_to_tasuki = TheDayToday.AddMonths(liecencekigen_month2)

                            End If

                            If liecencekigen_year2 <> "" Then
                                teisuu_to_tasuki = TheDayToday.AddYears(liecencekigen_year2)

                            End If


                            tentative_status = CStr(TheDayToday.AddYears(1))

                            If liecencekigen_month2 <> "" Then
                                tentative_status = CStr(TheDayToday.AddMonths(liecencekigen_month2))

                            End If

                            If liecencekigen_year2 <> "" Then
                                tentative_status = CStr(TheDayToday.AddYears(liecencekigen_year2))

                            End If

                            TheNextYearDay = teisuu_to_tasuki.AddDays(openum)
                            TheNextYearDay = CDate(TheNextYearDay.ToString("yyyy/MM/dd"))

                            GoTo over3

                        Else
                            MsgBox("例外が発生しました。")
                            Exit Sub
                        End If

                    Else
                        ' This covers an expiry of exactly today. Later expiries were handled
                        ' above, and earlier ones were rejected before this branch.
                        MsgBox("入力したライセンスキーは、すでに期限が切れているか、本日が期限です。期限が切れているライセンス、または本日が期限のライセンスを加算登録することはできません。", , "お知らせ")
                        Exit Sub
                    End If

                End If

                ' From here on the new key has no server expiry. kigen_jikoukeisan is the old
                ' key's end: its server expiry, or today plus its prefix period.
                Dim kigen_jikoukeisan As Date

                If remote_kigen2 <> "" Then
                    kigen_jikoukeisan = remote_kigen2
                Else
                    kigen_jikoukeisan = TheDayToday.AddYears(1)
                    If liecencekigen_month2 <> "" Then
                        kigen_jikoukeisan = TheDayToday.AddMonths(liecencekigen_month2)
                    End If

                    If liecencekigen_year2 <> "" Then
                        kigen_jikoukeisan = TheDayToday.AddYears(liecencekigen_year2)
                    End If
                End If

                ' This is the new key's own span from today, shown to the user as the amount being
                ' added.
                tentative_kigen = TheDayToday.AddYears(1)
                If liecencekigen_month <> "" Then
                    tentative_kigen = TheDayToday.AddMonths(liecencekigen_month)
                End If

                If liecencekigen_year <> "" Then
                    tentative_kigen = TheDayToday.AddYears(liecencekigen_year)
                End If

                ' When the old key is revoked, the new key starts from today and nothing is added.
                If remote_finished2 = "finished" Then
                    tentative_status = "失効"
                    TheNextYearDay = TheDayToday.AddYears(1)
                    If liecencekigen_month <> "" Then
                        TheNextYearDay = TheDayToday.AddMonths(liecencekigen_month)
                    End If

                    If liecencekigen_year <> "" Then
                        TheNextYearDay = TheDayToday.AddYears(liecencekigen_year)
                    End If

                    TheNextYearDay = CDate(TheNextYearDay.ToString("yyyy/MM/dd"))

                ElseIf remote_kigen2 <> "" Then
                    Dim kigen_remote_licence_key2 As Date

                    If DateTime.TryParse(remote_kigen2, kigen_remote_licence_key2) = False Then
                        tentative_status = "日付変換不可"
                        TheNextYearDay = CDate(remote_kigen)

                    ElseIf CDate(remote_kigen2) >= TheDayToday Then
                        ' When the old key is still valid, the new key's period is added to the
                        ' old key's end date. For an old key ending 40 days from now and a "3m-"
                        ' new key, the result is that end date plus three months.
                        tentative_status = remote_kigen2

                        TheNextYearDay = kigen_jikoukeisan.AddYears(1)

                        If liecencekigen_month <> "" Then
                            TheNextYearDay = kigen_jikoukeisan.AddMonths(liecencekigen_month)
                        End If

                        If liecencekigen_year <> "" Then
                            TheNextYearDay = kigen_jikoukeisan.AddYears(liecencekigen_year)
                        End If

                        TheNextYearDay = CDate(TheNextYearDay.ToString("yyyy/MM/dd"))

                    Else
                        ' When the old key has expired, the new key's period counts from today
                        ' instead.
                        tentative_status = "期限切れ"

                        TheNextYearDay = TheDayToday.AddYears(1)

                        If liecencekigen_month <> "" Then
                            TheNextYearDay = TheDayToday.AddMonths(liecencekigen_month)
                        End If

                        If liecencekigen_year <> "" Then
                            TheNextYearDay = TheDayToday.AddYears(liecencekigen_year)
                        End If

                        TheNextYearDay = CDate(TheNextYearDay.ToString("yyyy/MM/dd"))

                    End If

                ElseIf remote_kigen2 = "" Then
                    ' When neither key has a server expiry, the old key's projected end is
                    ' computed again here as kigen_asura, and the new key's period is added on
                    ' top. An unprefixed pair gives today plus two years.
                    tentative_status = CStr(TheDayToday.AddYears(1))
                    If liecencekigen_month2 <> "" Then
                        tentative_status = CStr(TheDayToday.AddMonths(liecencekigen_month2))

                    End If

                    If liecencekigen_year2 <> "" Then
                        tentative_status = CStr(TheDayToday.AddYears(liecencekigen_year2))
                    End If

                    Dim kigen_asura As Date = TheDayToday.AddYears(1)

                    If liecencekigen_month2 <> "" Then
                        kigen_asura = TheDayToday.AddMonths(liecencekigen_month2)
                    End If

                    If liecencekigen_year2 <> "" Then
                        kigen_asura = TheDayToday.AddYears(liecencekigen_year2)
                    End If

                    TheNextYearDay = kigen_asura.AddYears(1)

                    If liecencekigen_month <> "" Then
                        TheNextYearDay = kigen_asura.AddMonths(liecencekigen_month)
                    End If

                    If liecencekigen_year <> "" Then
                        TheNextYearDay = kigen_asura.AddYears(liecencekigen_year)
                    End If

                    TheNextYearDay = CDate(TheNextYearDay.ToString("yyyy/MM/dd"))

                Else
                    MsgBox("例外が発生しました。")
                    Exit Sub
                End If

over3:

                ' The old key's end is recomputed so that the message can tell the user whether
                ' the period is added to a current licence or replaces an expired one.
                ' TheNextYearDay is already fixed and is not changed by this choice.
                Dim kigen_jikoukeisan2 As Date
                If remote_kigen2 <> "" Then
                    kigen_jikoukeisan2 = remote_kigen2
                Else
                    kigen_jikoukeisan2 = TheDayToday.AddYears(1)
                    If liecencekigen_month2 <> "" Then
                        kigen_jikoukeisan2 = TheDayToday.AddMonths(liecencekigen_month2)
                    End If

                    If liecencekigen_year2 <> "" Then
                        kigen_jikoukeisan2 = TheDayToday.AddYears(liecencekigen_year2)
                    End If
                End If


                If kigen_jikoukeisan2 >= TheDayToday Then
                    If MsgBox("このパソコンにはすでに別のライセンスが登録されていて、その期限は" & tentative_status _
                                       & "です。その期限に、今登録しようとしている新しいライセンスの期限の" & tentative_kigen _
                                       & "を加算した" & TheNextYearDay _
                                       & "を新たな期限として登録します。" & vbCrLf & vbCrLf & "このライセンスキーを登録しますか？", MsgBoxStyle.YesNo, "お知らせ") = _
MsgBoxResult.No Then

                        Exit Sub
                    End If
                Else
                    If MsgBox("このパソコンには期限切れのライセンスが登録されていますので、今登録しようとしている新しいライセンスの期限の" & tentative_kigen & "で再登録します。" & vbCrLf & vbCrLf & "このライセンスキーを登録しますか？", MsgBoxStyle.YesNo, "お知らせ") = _
MsgBoxResult.No Then

                        Exit Sub
                    End If

                End If

                '加算登録を実行する

                Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")


                Dim targetUrl As String = ""
                ' licence_key2 names the old key being merged. Declining either confirmation above
                ' returns before this post is sent.
                targetUrl = "mode=licence_write_from_user&licence_key=" & Uri.EscapeDataString(TextBox1.Text) & "&licence_num=" & licencecode & "&kigen=" & TheNextYearDay & "&licence_key2=" & Uri.EscapeDataString(cutline(0)) & "&edition_num=" & "&version_num=" & NewProVersion


                Dim clientX4 As New System.Net.WebClient
                clientX4.Encoding = enc
                clientX4.Headers.Add(
                "Content-Type", "application/x-www-form-urlencoded")
                clientX4.Credentials = New System.Net.NetworkCredential(HtId, HtPass)


                clientX4.UploadString(RemoteDatabase, targetUrl)

                clientX4.Dispose()
                ' The version is carried over from the existing file as on the previous path. The
                ' new key then replaces the old one as field 0 in the rewritten file.
                Dim Last_tougou_version As String = cutline(3)
                If cutline(3) <> "" Then


                    If cutline(3) < NewProVersion Then
                        Last_tougou_version = NewProVersion

                    ElseIf cutline(3) = NewProVersion Then
                        Last_tougou_version = cutline(3)

                    End If


                Else
                    Last_tougou_version = NewProVersion

                End If

                Dim licencefile_line As String = TextBox1.Text & "," & licencecode & "," & TheNextYearDay & "," & Last_tougou_version & "," & Last_tougou_version & ",,,,"

                FileOpen(2, licenceFile, OpenMode.Output)
                Print(2, licencefile_line)
                FileClose(2)


                If MessageBox.Show("ライセンスキーを登録しました。", "お知らせ",
                                   MessageBoxButtons.OK, MessageBoxIcon.Information) =
DialogResult.OK Then
                    Form1.Enabled = True
                    TextBox2.Text = "done"

                    If My.Computer.FileSystem.FileExists(KyodakuDoneFile) = False Then
                        SplashScreen1.Show()
                        SplashScreen1.Activate()
                    ElseIf (Config1 <> "税抜き" And Config1 <> "税込み") Then
                        Zei_Settei_And_Olddata_In_Or_Not()
                    Else
                        ' On this path Form1 is enabled once more in the final case; it was
                        ' already enabled just above.
                        Form1.Enabled = True

                    End If

                    Fooddb_Download()

                    Close()
                End If

        End If

over:

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Closing always re-enables Form1. Unless a registration set TextBox2 to "done", Form1 is
    ''' closed too, so the main form cannot stay open without a registered licence.
    ''' </summary>
    Private Sub LicenceSend_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        Form1.Enabled = True

        If TextBox2.Text <> "done" Then
            Form1.Close()
        End If


    End Sub

    ''' <summary>
    ''' Form1 stays disabled while this form is shown. Every exit path re-enables it through the
    ''' Closed handler.
    ''' </summary>
    Private Sub LicenceSend_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Form1.Enabled = False
    End Sub

    Private Sub LicenceSend_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
