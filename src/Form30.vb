Imports System.Net
Imports System.Text
Imports System.Threading
Imports System.IO
Imports System.IO.Compression
Imports System.Xml

Partial Public Class Form30

    Private Sub Form30_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim xmlCode As String = ""
        ' The XML is fetched with HtId/HtPass as server credentials, and Encoding.Default turns
        ' the bytes into text using the system's default code page before LoadXml parses it.
        Dim wc As WebClient = New WebClient()
        wc.Credentials = New System.Net.NetworkCredential(HtId, HtPass)
        wc.Encoding = Encoding.Default
        xmlCode = wc.DownloadString(Update_Xml_Url)
        wc.Dispose()


        Dim version_Online As String = ""
        Dim forcedUpdate As String = ""
        Dim xml As New XmlDocument()
        xml.LoadXml(xmlCode)
        Dim rootElement As XmlElement = xml.DocumentElement
        ' GetElementsByTagName searches all descendants of the root. Only the first match of each
        ' tag is read, and a missing tag leaves its value as an empty string.
        Dim update_version_Nodes As XmlNodeList = rootElement.GetElementsByTagName("update_version")
        Dim update_edition_Nodes As XmlNodeList = rootElement.GetElementsByTagName("update_edition")

        If update_version_Nodes.Count > 0 Then
            version_Online = update_version_Nodes.Item(0).InnerText 'Xmlのバージョンを版する
        End If
        If update_edition_Nodes.Count > 0 Then
            forcedUpdate = update_edition_Nodes.Item(0).InnerText
        End If

        PictureBox1.Image = SystemIcons.Information.ToBitmap()
        Button1.Text = "はい(&Y)"
        Button2.Text = "いいえ(&N)"

        ' For example, version_Online "2.1" shows ProName followed directly by "2.1" in the
        ' prompt. An absent update_version leaves just ProName.
        Label1.Text = ProName & "の新しいバージョン(" & ProName & version_Online & ")がリリースされました。ダウンロードしますか？" & vbCrLf & vbCrLf _
            & "ダウンロードすることによる追加料金はいっさいありません。新しいバージョンには、様々な便利な機能が追加されています。"

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ProgressBar1.Visible = True
        ' The bar runs from 1 to 10 and is set directly at fixed checkpoints 2, 4, 6, 8 and 10
        ' rather than advanced with PerformStep.
        ProgressBar1.Minimum = 1
        ProgressBar1.Maximum = 10
        ProgressBar1.Value = 1
        ProgressBar1.Step = 1


        Dim xmlCode As String = ""
        Dim wcXml As WebClient = New WebClient()
        wcXml.Credentials = New System.Net.NetworkCredential(HtId, HtPass)
        wcXml.Encoding = Encoding.Default
        ' The XML is downloaded again rather than reusing what Load read, so the version used
        ' below is whatever the server lists at click time.
        xmlCode = wcXml.DownloadString(Update_Xml_Url)
        wcXml.Dispose()

        Dim version_Online As String = ""
        Dim edition As String = ""
        Dim xml As New XmlDocument()
        xml.LoadXml(xmlCode)
        Dim rootElement As XmlElement = xml.DocumentElement
        Dim update_version_Nodes As XmlNodeList = rootElement.GetElementsByTagName("update_version")
        Dim update_edition_Nodes As XmlNodeList = rootElement.GetElementsByTagName("update_edition")

        If update_version_Nodes.Count > 0 Then
            version_Online = update_version_Nodes.Item(0).InnerText 'Xmlのバージョンを版する
        End If
        ProgressBar1.Value = 2
        If update_edition_Nodes.Count > 0 Then
            edition = update_edition_Nodes.Item(0).InnerText
            '※editionはべつにアップグレード手順には関係ない。アップグレードする前にユーザーにどういう違いがあるか
            'アナウンスするためのもの
        End If

        ProgressBar1.Value = 4
        ' With version_Online "2.1", the zip name is ProName & "2.1.zip". It is saved under
        ' DownLoadDir, expected to unpack into a folder ProName & "2.1", and the installer is
        ' JououInst2.1.exe inside it.
        Dim ufile1 As String = "https://www." & Domain & "/apps/gkj/renew/" & ProName & version_Online & ".zip"
        Dim dlfile As String = DownLoadDir & "\" & ProName & version_Online & ".zip"
        Dim pofile As String = DownLoadDir & "\" & ProName & version_Online
        Dim InstallExecFile As String = DownLoadDir & "\" & ProName & version_Online & "\JououInst" & version_Online & ".exe"

        Try
            ' GetResponse throws on a connection failure or an error status. A missing zip is
            ' therefore reported and the form closes before anything on disk changes.
            Dim httpReq As HttpWebRequest = CType(WebRequest.Create(ufile1), HttpWebRequest)
            ' Webサーバーからの応答を受信するためのHttpWebResponseを取得.
            Dim httpRes As HttpWebResponse = CType(httpReq.GetResponse(), HttpWebResponse)
            httpRes.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
            Me.Close()
            Exit Sub
        End Try

        ' An earlier copy of the same zip goes to the Recycle Bin before DownloadFile writes the
        ' new one. OnlyErrorDialogs means the user is prompted only if deletion fails.
        If My.Computer.FileSystem.FileExists(dlfile) Then
            My.Computer.FileSystem.DeleteFile(dlfile,
                                              Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs,
                                              Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin,
                                              Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
        End If


        Dim wc As System.Net.WebClient = New System.Net.WebClient()
        wc.Credentials = New System.Net.NetworkCredential(HtId, HtPass)
        wc.DownloadFile(ufile1, dlfile)
        wc.Dispose()

        ProgressBar1.Value = 6

        ' ExtractToDirectory throws if a file it would create already exists, so any earlier
        ' extraction folder for this version is removed first.
        If My.Computer.FileSystem.DirectoryExists(pofile) Then
            My.Computer.FileSystem.DeleteDirectory(pofile,
                                                   Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs,
                                                   Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin,
                                                   Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
        End If


        ' Shift_JIS is used to decode entry names in the archive, so Japanese file names extract
        ' correctly.
        ZipFile.ExtractToDirectory(dlfile, DownLoadDir, System.Text.Encoding.GetEncoding("shift_jis"))
        ProgressBar1.Value = 8
        Thread.Sleep(1000)
        ProgressBar1.Value = 10

        MsgBox("ダウンロードが完了しました。" & vbCrLf & vbCrLf & vbCrLf &
               "最新バージョンの" & ProName & version_Online & "の圧縮ファイル(" & ProName & version_Online & ".zip)をダウンロードし、" _
            & "ダウンロードフォルダに解凍しました。" _
            & "ダウンロードフォルダに解凍された" & ProName & version_Online & "のフォルダの中にあるJououInst" & version_Online & ".exeがインストール実行ファイルになります。" _
            & vbCrLf & vbCrLf & "「OK」をクリックすると、今開いているバージョンを閉じて新バージョンのプログラムのインストールを開始します。")

        '新しくインストールする前に古いバージョンは終了連動終了
        Dim myProcessCj As Process = Process.Start(InstallExecFile)
        ' WaitForInputIdle blocks until the installer's window is ready for input. Only then are
        ' Form1 and this dialog closed.
        myProcessCj.WaitForInputIdle()

        Form1.Close()
        Me.Close()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Declining closes the dialog without contacting any server.
        Me.Close()

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click


        Dim ty As String = ""

        If System.IO.File.Exists(licenceFile) Then
            FileOpen(1, licenceFile, OpenMode.Input)
            ' Each LineInput overwrites ty, so only the last line of the licence file is kept.
            Do Until EOF(1)
                ty = LineInput(1)
            Loop
            FileClose(1)
        Else
            ' Eight commas split into nine empty fields. When no licence file exists, xl(0) and
            ' therefore the licence_key sent are empty.
            ty = ",,,,,,,,"
        End If

        Dim xl() As String
        xl = Split(ty, ",")

        Dim currentEncode As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")

        ' The first comma-separated field of the licence line is posted as licence_key together
        ' with a fixed mode value.
        Dim sendData As String = "mode=do_not_update_write_from_user" & "&" & "licence_key=" & xl(0)
        Dim wbc As New WebClient
        wbc.Encoding = currentEncode
        wbc.Headers.Add("Content-Type",
                 "application/x-www-form-urlencoded")
        wbc.Credentials = New System.Net.NetworkCredential(HtId, HtPass)
        ' UploadString POSTs the form body to RemoteDatabase with the same credentials and blocks
        ' until the reply arrives. Its text lands in xs before the form closes.
        Dim xs As String = wbc.UploadString(RemoteDatabase, sendData)
        wbc.Dispose()

        Me.Close()

    End Sub

End Class
