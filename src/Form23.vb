Imports System.Net
Imports System.Text
Imports System.Xml

''' <summary>
''' バージョンとエディションの確認: the running version (NewProVersion) beside the latest release that
''' Update_Xml_Url describes; when the release is newer, Button1 opens Form30, which downloads and
''' starts its installer.
''' </summary>
Public Class Form23

    ''' <summary>
    ''' Load first shows a neutral state and disables Button1, so if the download or the parsing
    ''' throws, the catch only fills Label3 and no update can be started from this window.
    ''' </summary>
    Private Sub Form23_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = "お使いのバージョン：" & ProName & NewProVersion
        Label2.Text = "最新のバージョン："
        Label3.Text = ""
        Button1.Enabled = False
        Try
            Dim xmlCode As String = ""
            Dim wc As WebClient = New WebClient()
            wc.Credentials = New System.Net.NetworkCredential(HtId, HtPass)
            wc.Encoding = Encoding.Default
            ' Any network, credential or address failure here jumps to the catch at the end, which
            ' leaves Label2 showing only its prefix.
            xmlCode = wc.DownloadString(Update_Xml_Url)
            wc.Dispose()

            Dim version_Online As String = ""
            Dim edition_Online As String = ""
            Dim xml As New XmlDocument()
            xml.LoadXml(xmlCode)
            ' Only the first update_version and the first update_edition element anywhere under
            ' the root are read; if either is absent, its string stays empty.
            Dim update_version_Nodes As XmlNodeList = xml.DocumentElement.GetElementsByTagName("update_version")
            Dim update_edition_Nodes As XmlNodeList = xml.DocumentElement.GetElementsByTagName("update_edition")
            If update_version_Nodes.Count > 0 Then
                version_Online = update_version_Nodes.Item(0).InnerText
            End If
            If update_edition_Nodes.Count > 0 Then
                edition_Online = update_edition_Nodes.Item(0).InnerText
            End If

            Label2.Text = "最新のバージョン：" & ProName & version_Online
            ' The edition is added in full-width parentheses only when the XML supplies one.
            If edition_Online <> "" Then
                Label2.Text = Label2.Text & "（" & edition_Online & "）"
            End If

            ' The same text comparison as the start's release-note check (Form1_Shown).
            If version_Online <> "" And NewProVersion < version_Online Then
                Label3.Text = "新しいバージョンがリリースされています。「更新する」をクリックすると、新しいバージョンをダウンロードしてインストールします。"
                Button1.Enabled = True
            Else
                ' This branch is also reached when the XML had no update_version, so a missing
                ' version reads as up to date.
                Label3.Text = "お使いのバージョンは最新です。"
            End If
        Catch ex As Exception
            Label3.Text = "最新のバージョンを確認できませんでした。" & vbCrLf & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Form30 is modal, so this window closes only after it returns, or after its exception has
    ''' been shown.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim ReleaseNote As New Form30
            ReleaseNote.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
