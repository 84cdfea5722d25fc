Imports System.IO
''' <summary>The licence registration, the About box and the release note, against the server's stand-in.</summary>
<Collection("UI")>
Public Class LicenceTests
    Implements IDisposable

    Public Sub New()
        ' The data is reset so that no licence file or key is left over from earlier tests.
        Run(Sub() ResetData())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub AMadeUpKeyIsRefusedAndAnEmptyKeyIsAskedFor()
        Run(Sub() App.LicenceSend.Show())
        Post(Sub() App.LicenceSend.Button1.PerformClick())
        ' With TextBox1 empty, the button asks for a key instead of checking one.
        Assert.Equal("ライセンスキーを入力してください。", Answer())
        Run(Sub() App.LicenceSend.TextBox1.Text = "12345-ABCDE-67890")
        Post(Sub() App.LicenceSend.Button1.PerformClick())
        Assert.Contains("一致するライセンスキーがありません", Answer())
        ' A refused key leaves no licence file behind.
        Assert.False(IO.File.Exists(licenceFile))
    End Sub

    <Fact>
    Public Sub AboutBoxShowsTheVersionAndNoLicence()
        Run(Sub() App.AboutBox1.Show())
        Assert.Equal("バージョン" & NewProVersion, Run(Function() App.AboutBox1.LabelVersion.Text))
        ' The label is followed directly by a line break, so no key is shown.
        Assert.Contains("ライセンスキー：" & vbCrLf, Run(Function() App.AboutBox1.TextBoxDescription.Text))
    End Sub

    <Fact>
    Public Sub ReleaseNoteShowsTheVersionTheServerHolds()
        Dim release = Path.Combine(Path.GetTempPath(), "genka-release")
        Directory.CreateDirectory(release)
        IO.File.WriteAllText(Path.Combine(release, "release.txt"), "update_version=5.1" & vbLf & "update_edition=" & vbLf)
        ' The folder holding release.txt is served over HTTP on port 8932 for the length of the
        ' test.
        Dim server = StartServer(8932, release)
        ' Update_Xml_Url is shared state. It is restored in Finally, and the server process is
        ' killed there too, even if an assertion fails.
        Dim before = Update_Xml_Url
        Try
            Update_Xml_Url = "http://127.0.0.1:8932/gkj/update.xml"
            Dim note = Run(Function()
                               Dim f As New Form30()
                               f.Show()
                               Return f.Label1.Text
                           End Function)
            ' The version shown is the update_version from the release.txt that is being served.
            Assert.Contains(ProName & "5.1", note)
        Finally
            Update_Xml_Url = before
            server.Kill()
        End Try
    End Sub

End Class
