' Handles the main form's menu and button clicks. One handler finds the raw material selected in
' ListBox2 in the comma-separated data file and loads its record into Form5 for editing; the
' others only show and activate other forms. The edit handler reads File one line at a time with
' file number 1. It compares the first field of each line with the first comma field of the
' selection and copies the matching record's fields into Form5's controls by position. It uses the
' shared GenBunrui, File, Dir, Config1 and StrBuff.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The same handler serves both the correction/deletion item and the product registration item.
    ''' </summary>
    Private Sub 訂正削除ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 訂正削除ToolStripMenuItem1.Click, 製品の登録ToolStripMenuItem.Click
        Try
            If ListBox2.SelectedItem = "" Then
                MsgBox("原材料が選択されていません", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            Else


                ' Closing the default Form5 instance means the next access gets a fresh one, so
                ' the GenBunrui categories are not added to ComboBox1 on top of a previous load.
                Form5.Close()
                Dim str15 As String
                For Each str15 In GenBunrui
                    Form5.ComboBox1.Items.Add(str15)
                Next str15

                Dim GenRec() As String
                If My.Computer.FileSystem.FileExists(File) Then

                    Try
                        FileOpen(1, File, OpenMode.Input)
                        Do While Not EOF(1)
                            Dim SelectedParts() As String
                            StrBuff = LineInput(1)
                            GenRec = Split(StrBuff, ",")
                            SelectedParts = Split(CStr(ListBox2.SelectedItem), ",")
                            ' This check sits inside the read loop, so it runs only if the data
                            ' file has at least one line. When it does, it exits on the first line
                            ' read, before any record is matched.
                            If SelectedParts(0).Contains("J") Then
                                MsgBox("自家製原材料は「自家製原材料の修正・削除」から修正または削除してください。", MsgBoxStyle.Information, "お知らせ")
                                Exit Sub
                            End If
                            ' Each matching line refills Form5, so if an ID appears twice the last
                            ' matching line wins. A matched record with fewer than 31 fields
                            ' throws an index exception, which the Catch below reports.
                            If GenRec(0) = SelectedParts(0) Then


                                Form5.Show()
                                Form5.Activate()
                                ' Field 10 stores line breaks as "<br>", so they are turned back
                                ' into CRLF before the text reaches multi-line TextBox7.
                                GenRec(10) = Replace(GenRec(10), "<br>", vbCrLf)
                                Form5.TextBox1.Text = GenRec(1)
                                Form5.TextBox2.Text = GenRec(2)
                                Form5.TextBox3.Text = GenRec(3)
                                Form5.TextBox4.Text = GenRec(4)
                                Form5.TextBox5.Text = GenRec(5)
                                Form5.TextBox12.Text = GenRec(11)
                                Form5.TextBox13.Text = GenRec(12)
                                Form5.TextBox14.Text = GenRec(13)
                                Form5.TextBox15.Text = GenRec(14)
                                Form5.TextBox16.Text = GenRec(15)
                                Form5.TextBox17.Text = GenRec(16)
                                Form5.TextBox6.Text = GenRec(6)
                                Form5.TextBox7.Text = GenRec(10)
                                Form5.TextBox20.Text = GenRec(0)
                                Form5.ComboBox1.Text = GenRec(17)
                                Form5.TextBox21.Text = GenRec(18)
                                Form5.TextBox22.Text = GenRec(19)
                                Form5.TextBox18.Text = GenRec(20)
                                Form5.TextBox19.Text = GenRec(21)

                                Form5.TextBox27.Text = GenRec(22)
                                Form5.TextBox28.Text = GenRec(23)
                                Form5.TextBox25.Text = GenRec(24)
                                Form5.TextBox26.Text = GenRec(25)
                                Form5.TextBox23.Text = GenRec(26)
                                Form5.TextBox24.Text = GenRec(27)
                                Form5.TextBox29.Text = GenRec(28)
                                Form5.TextBox30.Text = GenRec(7)
                                Form5.TextBox31.Text = GenRec(8)
                                Form5.TextBox32.Text = GenRec(9)

                                ' Field 9 is appended straight after the ID. For example, ID
                                ' "A001" with field 9 ".jpg" gives Dir\IngImage\A001.jpg.
                                If GenRec(9) <> "" Then Form5.TextBox33.Text = Dir & "\IngImage\" & GenRec(0) & GenRec(9)

                                ' A blank field 28 is shown as 100.
                                If Form5.TextBox29.Text = "" Then Form5.TextBox29.Text = "100"

                                ' Field 30 sets the tax rate: "0.1" gives 10%, "0.08" or blank
                                ' gives 8%, and any other value leaves ComboBox2 as it was.
                                If GenRec(30) = "0.1" Then
                                    Form5.ComboBox2.Text = "10%"
                                ElseIf GenRec(30) = "0.08" Or GenRec(30) = "" Then
                                    Form5.ComboBox2.Text = "8%"
                                End If

                                Form5.Label50.Text = "(" & Config1 & ")"

                                ' The image is loaded only when field 9 is non-empty and the
                                ' composed file exists.
                                If GenRec(9) <> "" And My.Computer.FileSystem.FileExists(Dir & "\IngImage\" & GenRec(0) & GenRec(9)) Then
                                    Dim fsBmp As System.IO.FileStream = _
          New System.IO.FileStream(Dir & "\IngImage\" & GenRec(0) & GenRec(9), IO.FileMode.Open, IO.FileAccess.Read)
                                    Try
                                        Form5.PictureBox1.Image = ImageCopy(fsBmp)
                                    Finally
                                        ' The stream is closed right after ImageCopy, even if it
                                        ' throws, so the image file is not held open.
                                        fsBmp.Close()
                                    End Try

                                End If

                            End If
                        Loop

                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    Finally
                        ' This runs on every exit from the Try, including the Exit Sub calls for
                        ' the "J" check and in the Catch, so file number 1 is always released.
                        FileClose(1)
                    End Try
                Else
                    ' A missing data file means nothing has been registered yet, so the user gets
                    ' a notice instead of an error.
                    MsgBox("原材料がまだ登録されていません。(データファイルがありません)")

                End If

            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub スタート画面RToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles スタート画面RToolStripMenuItem.Click
        ShikiGamen()


    End Sub

    ''' <summary>
    ''' Show followed by Activate opens the form if needed and brings an already open window to the
    ''' front; the handlers below use the same pattern.
    ''' </summary>
    Private Sub 商品検索KToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 検索ToolStripMenuItem.Click, 商品検索KToolStripMenuItem.Click
        Form6.Show()
        Form6.Activate()

    End Sub

    Private Sub 原材料検索RToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 検索ToolStripMenuItem1.Click, 原材料検索RToolStripMenuItem.Click
        Form8.Show()
        Form8.Activate()
    End Sub

    Private Sub 原材料の分野FToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 原材料の分野FToolStripMenuItem.Click, 原材料の分野MToolStripMenuItem.Click
        Form11.Show()
        Form11.Activate()
    End Sub

    Private Sub 商品の分野BToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 商品の分野BToolStripMenuItem.Click, 商品の分野BToolStripMenuItem1.Click
        Form4.Show()
        Form4.Activate()
    End Sub

    Private Sub ライセンス登録ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ライセンス登録ToolStripMenuItem.Click
        LicenceSend.Show()
        LicenceSend.Activate()
        LicenceSend.TextBox2.Text = "done"

    End Sub

    ''' <summary>
    ''' Button3 and the menu item both open the same registration form.
    ''' </summary>
    Private Sub 自家製原材料の登録ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 自家製原材料の登録ToolStripMenuItem.Click, Button3.Click
        Form12.Show()
        Form12.Activate()
    End Sub
End Class
