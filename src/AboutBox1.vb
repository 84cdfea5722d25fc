' When the dialog loads, it reads a licence key from a local licence file and asks a remote
' server, with network credentials, for that key's licence record as XML. It then fills the
' description box with the returned key, the expiry and the licence terms, and sets the product
' name and version labels. All of this runs in one Try block, so the first failing step (missing
' network, bad XML, file error) ends the work and its message is shown in a message box. The OK
' button only closes the dialog.
Imports System.IO
Imports System.Xml

Public NotInheritable Class AboutBox1

    Private Sub AboutBox1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ApplicationTitle As String
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        Try
            Dim licence_key As String = ""
            ' Each line overwrites licence_key, so the first comma field of the last line wins.
            ' For example, lines "AAA,1" then "BBB,2" give "BBB". An empty or absent file leaves
            ' the key empty, and the request is still sent.
            If My.Computer.FileSystem.FileExists(licenceFile) Then
                FileOpen(1, licenceFile, OpenMode.Input)
                While Not EOF(1)
                    Dim line As String = LineInput(1)
                    Dim result() As String = Split(line, ",")
                    licence_key = result(0)
                End While
            Else
                licence_key = ""
            End If

            Dim RemoteDataFullPath As String
            ' The key is appended as-is to the query string, giving
            ' RemoteDatabase?mode=xml&licence_key=BBB for the example above.
            RemoteDataFullPath = RemoteDatabase + "?mode=xml" & "&licence_key=" + licence_key

            Dim licence_key_s As String = ""
            Dim pc_code_s As String = ""
            Dim kigen_s As String = ""
            Dim edition_s As String = ""
            Dim moneyforwardver_s As String = ""

            'ダウンロードする
            Dim myWebClient As New System.Net.WebClient
            'ユーザー名とパスワードを指定
            myWebClient.Credentials = New System.Net.NetworkCredential(HtId, HtPass)
            ' The response text is decoded with the system's default ANSI code page, not with any
            ' encoding declared by the server.
            myWebClient.Encoding = System.Text.Encoding.Default
            Dim file As String = myWebClient.DownloadString(RemoteDataFullPath)

            myWebClient.Dispose()

            ' LoadXml throws on a malformed or empty response. Control then jumps to the Catch
            ' block, leaving the labels and description unchanged.
            Dim xml As New XmlDocument()
            xml.LoadXml(file)
            Dim root As XmlElement = xml.DocumentElement

            ' GetElementsByTagName searches every descendant of the root, and only the first
            ' match's text is kept. A missing tag leaves the matching variable as an empty string.
            Dim ary_licence As XmlNodeList = root.GetElementsByTagName("licence_key")
            If ary_licence.Count > 0 Then
                licence_key_s = ary_licence.Item(0).InnerText
            End If
            Dim ary_pc_code As XmlNodeList = root.GetElementsByTagName("pc_code")
            If ary_pc_code.Count > 0 Then
                pc_code_s = ary_pc_code.Item(0).InnerText
            End If
            Dim ary_kigen As XmlNodeList = root.GetElementsByTagName("kigen")
            If ary_kigen.Count > 0 Then
                kigen_s = ary_kigen.Item(0).InnerText
            End If
            Dim ary_edition As XmlNodeList = root.GetElementsByTagName("edition")
            If ary_edition.Count > 0 Then
                edition_s = ary_edition.Item(0).InnerText
            End If

            Dim MoneyForward_ As String
            Dim key_ As String
            Dim kigen_ As String
            Dim editioon As String

            Dim ary_moneyforwardver As XmlNodeList = root.GetElementsByTagName("version")
            If ary_moneyforwardver.Count > 0 Then
                moneyforwardver_s = ary_moneyforwardver.Item(0).InnerText
                MoneyForward_ = moneyforwardver_s
            Else
                ' A response without a version element falls back to "-" rather than an empty
                ' string.
                moneyforwardver_s = "-"
                MoneyForward_ = moneyforwardver_s
            End If
            key_ = licence_key_s
            kigen_ = kigen_s
            editioon = edition_s

            Dim licence_ As String = "ライセンスキー：" + key_
            Dim kigen__ As String = "ライセンス期限：" + kigen_
            Dim this_is As String = "この製品は、以下の使用許諾条件の範囲内でこのパソコンにライセンスされています。"
            ' The description is built in order: licence key, expiry, a licensing sentence and
            ' then the full terms. Blank lines separate each part.
            Me.TextBoxDescription.Text = licence_ + vbCrLf + vbCrLf
            Me.TextBoxDescription.Text += kigen__ + vbCrLf + vbCrLf
            Me.TextBoxDescription.Text += this_is + vbCrLf + vbCrLf
            Me.TextBoxDescription.Text += "「本ソフトウェア」を使用する前に、以下の使用許諾条件を必ずお読みください。" + vbCrLf + vbCrLf + vbCrLf + "株式会社brimevel(以下、当社といいます。)は、お客様が、当社、または当社と契約した販売者が表示する対価を当社、または当該販売者に支払い、かつ以下の使用許諾条件をよく読み、同意した場合にのみ、お客様が、「本ソフトウェア」を、以下の使用許諾条件の範囲内で、使用することを許諾します。" + vbCrLf + "お客様が「本ソフトウェア」を使用した場合は、以下の使用許諾条件に同意したとみなします。" + vbCrLf + vbCrLf + vbCrLf + "使用許諾条件" + vbCrLf + vbCrLf + vbCrLf + "１）定義" + vbCrLf + "「本ソフトウェア」とは、当社が開発した「原価計算女王」を商品名とする、パソコン上で動くソフトウェアをいいます。" + vbCrLf + vbCrLf + vbCrLf + "２）使用許諾範囲" + vbCrLf + "１.お客様は、「本ソフトウェア」のコピーをコンピュータにインストールし、年間ライセンスを購入することで、「本ソフトウェア」を使用することができます。" + vbCrLf + vbCrLf + "２.「本ソフトウェア」のコピーは、原価計算女王の公式サイトからダウンロードするか、「本ソフトウェア」のコピーが焼きこまれたＣＤからコピーするかして、入手することができます。" + vbCrLf + vbCrLf + "３.年間ライセンスは、当社、または当社と契約した販売者に購入の意思を示し、その対価を当社、または当社と契約した販売者に支払うことにより入手することができます。" + vbCrLf + vbCrLf + vbCrLf + "３）禁止事項" + vbCrLf + "お客様は、２）の使用許諾範囲を超えて、「本ソフトウェア」の使用、複製、配布、賃貸、貸与等をすることは、一切できません。お客様が、２）の使用許諾範囲を超えて、「本ソフトウェア」の使用、複製、配布、賃貸、貸与等をすることは、明白で重大な違法行為となりますので、くれぐれもご注意ください。" + vbCrLf + vbCrLf + vbCrLf + "４）著作権" + vbCrLf + "「本ソフトウェア」、およびそのすべての複製物は、その著作権を、当社が有しています。" + vbCrLf + vbCrLf + vbCrLf + "５）責任の範囲" + vbCrLf + "１.「本ソフトウェア」に万が一、重大な不具合が発見された場合は、当社は、速やかにその修正版を作成し、インターネットを通して、お客様が当該修正版を入手できる環境を実現することで、その保証責任を果たしたものとします。ただし、「本ソフトウェア」のバージョンアップが行われたときは、修正版の作成は、新バージョンに対して行われるものとし、「本ソフトウェア」のバージョンアップが行われたあともなお旧バージョンを使用しているお客様に対しては行われないものとします。インターネットへの接続環境の実現は、お客様の費用と責任において行うものとします。" + vbCrLf + vbCrLf + "２.「本ソフトウェア」の使用により、万が一お客様に何らかの損害が発生したとしても、当社と当社と契約した販売者は、その責任を負わないものとします。" + vbCrLf + vbCrLf + "５）準拠法" + vbCrLf + "本使用許諾契約は、日本国の法律に準拠するものとし、本使用許諾契約から生じるまたは本使用許諾契約に関連する訴訟、訴訟手続きについては、東京地方裁判所を第１審の専属的合意管轄裁判所とします。"
            ' These labels are set last inside the Try, so any earlier failure leaves them with
            ' their designer values.
            Me.LabelProductName.Text = ProName
            Me.LabelVersion.Text = "バージョン" + NewProVersion
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs on success and on failure, so file number 1 opened for the licence file is
            ' released even when the download or parsing throws.
            FileClose(1)
            FileClose(2)
        End Try
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
