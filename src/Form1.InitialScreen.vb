Partial Public Class Form1

    ''' <summary>初期画面: brings the main window back to its start state for the current data and its settings.</summary>
    Private Sub ShikiGamen()
        ConfigData_Read()
        Item_Load()
        Genzairyo_Load()
        Houzaitou_Load()
        WebBrowser1.Navigate("about:blank")
        ToolStripStatusLabel1.Text = ""
        ToolStripProgressBar1.Visible = False
    End Sub

End Class
