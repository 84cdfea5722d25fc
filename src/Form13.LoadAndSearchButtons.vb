' Holds Form13's event handlers and the Shokika routine that fills the form's selection controls
' from two comma-separated files. Shokika reads File and File6 and sends each usable line to
' ListBox1 or ListBox2, then joins them into ListBox3. From ListBox3 it builds the same item list
' in fifteen combo boxes and the same category tree, with roots from GenBunrui, in fifteen tree
' views. Clicking the form body collapses and hides those tree views, and Buttons 39 to 53 open
' Form14 tagged with their own number. The shown handler maximizes the window when it does not fit
' the working area.
Partial Public Class Form13
    Inherits System.Windows.Forms.Form

#Region "直間賃率"

    ''' <summary>
    ''' Buttons 39 through 53 all follow the same steps: show Form14, write the button's own number
    ''' as text into Form14.TextBox2, then bring Form14 to the front. The number string is the only
    ''' thing that differs between these fifteen handlers.
    ''' </summary>
    Private Sub Button39_Click(sender As Object, e As EventArgs) Handles Button39.Click
        Form14.Show()
        ' Form14 is referred to by its name each time, so clicks on different buttons reach the
        ' same form and simply replace the value in TextBox2.
        Form14.TextBox2.Text = "39"
        Form14.Activate()
    End Sub
    Private Sub Button40_Click(sender As Object, e As EventArgs) Handles Button40.Click
        Form14.Show()
        Form14.TextBox2.Text = "40"
        Form14.Activate()
    End Sub
    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click
        Form14.Show()
        Form14.TextBox2.Text = "41"
        Form14.Activate()
    End Sub
    Private Sub Button42_Click(sender As Object, e As EventArgs) Handles Button42.Click
        Form14.Show()
        Form14.TextBox2.Text = "42"
        Form14.Activate()
    End Sub
    Private Sub Button43_Click(sender As Object, e As EventArgs) Handles Button43.Click
        Form14.Show()
        Form14.TextBox2.Text = "43"
        Form14.Activate()
    End Sub
    Private Sub Button44_Click(sender As Object, e As EventArgs) Handles Button44.Click
        Form14.Show()
        Form14.TextBox2.Text = "44"
        Form14.Activate()
    End Sub
    Private Sub Button45_Click(sender As Object, e As EventArgs) Handles Button45.Click
        Form14.Show()
        Form14.TextBox2.Text = "45"
        Form14.Activate()
    End Sub
    Private Sub Button46_Click(sender As Object, e As EventArgs) Handles Button46.Click
        Form14.Show()
        Form14.TextBox2.Text = "46"
        Form14.Activate()
    End Sub
    Private Sub Button47_Click(sender As Object, e As EventArgs) Handles Button47.Click
        Form14.Show()
        Form14.TextBox2.Text = "47"
        Form14.Activate()
    End Sub
    Private Sub Button48_Click(sender As Object, e As EventArgs) Handles Button48.Click
        Form14.Show()
        Form14.TextBox2.Text = "48"
        Form14.Activate()
    End Sub
    Private Sub Button49_Click(sender As Object, e As EventArgs) Handles Button49.Click
        Form14.Show()
        Form14.TextBox2.Text = "49"
        Form14.Activate()
    End Sub
    Private Sub Button50_Click(sender As Object, e As EventArgs) Handles Button50.Click
        Form14.Show()
        Form14.TextBox2.Text = "50"
        Form14.Activate()
    End Sub
    Private Sub Button51_Click(sender As Object, e As EventArgs) Handles Button51.Click
        Form14.Show()
        Form14.TextBox2.Text = "51"
        Form14.Activate()
    End Sub
    Private Sub Button52_Click(sender As Object, e As EventArgs) Handles Button52.Click
        Form14.Show()
        Form14.TextBox2.Text = "52"
        Form14.Activate()
    End Sub
    Private Sub Button53_Click(sender As Object, e As EventArgs) Handles Button53.Click
        Form14.Show()
        Form14.TextBox2.Text = "53"
        Form14.Activate()
    End Sub
#End Region
    ''' <summary>
    ''' A click on the form's own surface, not on a child control, collapses and hides all fifteen
    ''' tree views, which dismisses any tree left open. These are the same fifteen trees that
    ''' Shokika fills.
    ''' </summary>
    Private Sub Form13_Click(sender As Object, e As EventArgs) Handles Me.Click
        TreeView1.CollapseAll()
        TreeView1.Visible = False

        TreeView2.CollapseAll()
        TreeView2.Visible = False

        TreeView3.CollapseAll()
        TreeView3.Visible = False

        TreeView4.CollapseAll()
        TreeView4.Visible = False

        TreeView5.CollapseAll()
        TreeView5.Visible = False

        TreeView6.CollapseAll()
        TreeView6.Visible = False

        TreeView10.CollapseAll()
        TreeView10.Visible = False

        TreeView11.CollapseAll()
        TreeView11.Visible = False

        TreeView12.CollapseAll()
        TreeView12.Visible = False

        TreeView13.CollapseAll()
        TreeView13.Visible = False

        TreeView14.CollapseAll()
        TreeView14.Visible = False

        TreeView15.CollapseAll()
        TreeView15.Visible = False

        TreeView16.CollapseAll()
        TreeView16.Visible = False

        TreeView17.CollapseAll()
        TreeView17.Visible = False

        TreeView18.CollapseAll()
        TreeView18.Visible = False
    End Sub

    ''' <summary>
    ''' Taking both radio buttons out of the tab order means Tab skips them, but they can still be
    ''' chosen with the mouse.
    ''' </summary>
    Private Sub Form13_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RadioButton1.TabStop = False
        RadioButton2.TabStop = False


    End Sub

    ''' <summary>
    ''' Rebuilds every list, combo box and tree that it fills from File and File6, and keeps what
    ''' the user had typed or selected in each combo box. It can be called again at any time because
    ''' everything it fills is cleared first. On a read error it shows the message and returns
    ''' early, which leaves the controls cleared with only the blank combo item.
    ''' </summary>
    Public Sub Shokika()

        ' The fifteen current combo texts are saved before Items.Clear, because clearing the items
        ' can reset the displayed selection. They are written back after the items are added
        ' again.
        Dim Temp As String = ""
        Temp = ComboBox1.Text

        Dim Temp2 As String = ""
        Temp2 = ComboBox2.Text

        Dim Temp3 As String = ""
        Temp3 = ComboBox3.Text

        Dim Temp4 As String = ""
        Temp4 = ComboBox4.Text

        Dim Temp5 As String = ""
        Temp5 = ComboBox5.Text

        Dim Temp6 As String = ""
        Temp6 = ComboBox6.Text

        Dim Temp7 As String = ""
        Temp7 = ComboBox7.Text

        Dim Temp8 As String = ""
        Temp8 = ComboBox8.Text

        Dim Temp9 As String = ""
        Temp9 = ComboBox9.Text

        Dim Temp10 As String = ""
        Temp10 = ComboBox10.Text

        Dim Temp11 As String = ""
        Temp11 = ComboBox11.Text

        Dim Temp12 As String = ""
        Temp12 = ComboBox12.Text

        Dim Temp13 As String = ""
        Temp13 = ComboBox13.Text

        Dim Temp14 As String = ""
        Temp14 = ComboBox14.Text

        Dim Temp15 As String = ""
        Temp15 = ComboBox15.Text


        ' ListBox1 to 3 hold the intermediate entries this routine builds, so they are cleared
        ' here to stop entries from a previous call being read again.
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ListBox3.Items.Clear()
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        ComboBox4.Items.Clear()

        ComboBox5.Items.Clear()
        ComboBox6.Items.Clear()
        ComboBox7.Items.Clear()
        ComboBox8.Items.Clear()
        ComboBox9.Items.Clear()
        ComboBox10.Items.Clear()
        ComboBox11.Items.Clear()
        ComboBox12.Items.Clear()
        ComboBox13.Items.Clear()
        ComboBox14.Items.Clear()
        ComboBox15.Items.Clear()
        TreeView1.Nodes.Clear()
        TreeView2.Nodes.Clear()
        TreeView3.Nodes.Clear()
        TreeView4.Nodes.Clear()
        TreeView5.Nodes.Clear()
        TreeView6.Nodes.Clear()
        TreeView10.Nodes.Clear()
        TreeView11.Nodes.Clear()
        TreeView12.Nodes.Clear()
        TreeView13.Nodes.Clear()
        TreeView14.Nodes.Clear()
        TreeView15.Nodes.Clear()
        TreeView16.Nodes.Clear()
        TreeView17.Nodes.Clear()
        TreeView18.Nodes.Clear()


        ' An empty first item in each combo box gives a way to choose no entry.
        ComboBox1.Items.Add("")
        ComboBox2.Items.Add("")
        ComboBox3.Items.Add("")
        ComboBox4.Items.Add("")
        ComboBox5.Items.Add("")
        ComboBox6.Items.Add("")
        ComboBox7.Items.Add("")
        ComboBox8.Items.Add("")
        ComboBox9.Items.Add("")
        ComboBox10.Items.Add("")
        ComboBox11.Items.Add("")
        ComboBox12.Items.Add("")
        ComboBox13.Items.Add("")
        ComboBox14.Items.Add("")
        ComboBox15.Items.Add("")

        Dim row As String()

        Try
            ' A missing File is not an error. The block is skipped and only File6 supplies
            ' entries.
            If My.Computer.FileSystem.FileExists(File) = True Then
                FileOpen(1, File, OpenMode.Input)

                ' Each pass reads one line into StrBuff until end of file. StrBuff is shared with
                ' the File6 loop below.
                Do Until EOF(1)


                    StrBuff = LineInput(1)

                    ' Lines with fewer than 18 comma-separated fields are skipped, since row(17)
                    ' is read below.
                    row = Split(StrBuff, ",")
                    If row.Length < 18 Then Continue Do

                    ' Each entry is stored as four comma-joined fields: row(6), row(0), row(1),
                    ' row(17). Lines with a filled row(6) go to ListBox1 and the rest go to
                    ' ListBox2. For example, row(0)="J12", row(1)="Press", row(6)="" and
                    ' row(17)="A" gives ",J12,Press,A" in ListBox2.
                    If row(6) <> "" Then
                        ListBox1.Items.Add(row(6) + "," + row(0) + "," + row(1) + "," + row(17))
                    Else
                        ListBox2.Items.Add(row(6) + "," + row(0) + "," + row(1) + "," + row(17))
                    End If

                Loop
            End If




            ' File6 is read the same way on file number 12, so its entries come after File's
            ' entries in both ListBox1 and ListBox2.
            If My.Computer.FileSystem.FileExists(File6) = True Then
                FileOpen(12, File6, OpenMode.Input)

                Do Until EOF(12)


                    StrBuff = LineInput(12)

                    row = Split(StrBuff, ",")
                    If row.Length < 14 Then Continue Do

                    ' This file keeps the same four-part layout from different columns; lines
                    ' with fewer than 14 fields are skipped, since row(13) is read.
                    If row(2) <> "" Then
                        ListBox1.Items.Add(row(2) + "," + row(0) + "," + row(1) + "," + row(13))
                    Else
                        ListBox2.Items.Add(row(2) + "," + row(0) + "," + row(1) + "," + row(13))
                    End If

                Loop
            End If


            ' ListBox3 becomes all ListBox1 entries followed by all ListBox2 entries. In every
            ' combo box and tree, entries with a filled first field therefore come before the
            ' others, and within each group File's lines come before File6's.
            Dim kekka As String = ""
            For Each kekka In ListBox1.Items
                ListBox3.Items.Add(kekka)
            Next

            For Each kekka In ListBox2.Items
                ListBox3.Items.Add(kekka)
            Next


        Catch er As Exception
            ' On any exception the message is shown and the routine stops. Finally still runs, but
            ' no tree roots or combo entries beyond the blank item are added.
            MsgBox(er.Message)
            Exit Sub


        Finally
            ' Closing the files in Finally covers both the normal path and the early Exit Sub in
            ' Catch.
            FileClose(1)
            FileClose(12)
            FileClose(13)
        End Try

        Dim BunruiName As String = ""

        ' Each tree gets one root per GenBunrui name, in GenBunrui's order. The child-placement
        ' loops below depend on that order.
        For Each BunruiName In GenBunrui
            TreeView1.Nodes.Add(BunruiName)
        Next
        For Each BunruiName In GenBunrui
            TreeView2.Nodes.Add(BunruiName)
        Next
        For Each BunruiName In GenBunrui
            TreeView3.Nodes.Add(BunruiName)
        Next
        For Each BunruiName In GenBunrui
            TreeView4.Nodes.Add(BunruiName)
        Next
        For Each BunruiName In GenBunrui
            TreeView5.Nodes.Add(BunruiName)
        Next
        For Each BunruiName In GenBunrui
            TreeView6.Nodes.Add(BunruiName)
        Next
        For Each BunruiName In GenBunrui
            TreeView10.Nodes.Add(BunruiName)
        Next
        For Each BunruiName In GenBunrui
            TreeView11.Nodes.Add(BunruiName)
        Next
        For Each BunruiName In GenBunrui
            TreeView12.Nodes.Add(BunruiName)
        Next
        For Each BunruiName In GenBunrui
            TreeView13.Nodes.Add(BunruiName)
        Next
        For Each BunruiName In GenBunrui
            TreeView14.Nodes.Add(BunruiName)
        Next
        For Each BunruiName In GenBunrui
            TreeView15.Nodes.Add(BunruiName)
        Next

        For Each BunruiName In GenBunrui
            TreeView16.Nodes.Add(BunruiName)
        Next

        For Each BunruiName In GenBunrui
            TreeView17.Nodes.Add(BunruiName)
        Next

        For Each BunruiName In GenBunrui
            TreeView18.Nodes.Add(BunruiName)
        Next

        Dim Element() As String

        ' Each ListBox3 entry splits back into exactly four parts, because its pieces came from a
        ' comma split and cannot contain commas. Element(1) and Element(2) make up the displayed
        ' text, and Element(3) names the category root. Element(0) only decided the
        ' ListBox1/ListBox2 order.
        For Each kekka In ListBox3.Items
            'Splitは文字列を分割して配列をつくる関数。分割する文字を指定してある。
            Element = Split(kekka, ",")

            ' When the code in Element(1) contains an upper-case J, JikaAddWord is appended to the
            ' name. Contains is case-sensitive, so a lower-case j does not trigger it. For
            ' example, "J12" with name "Press" appears as "J12,Press" followed by JikaAddWord, in
            ' both the combo boxes and the trees.
            If Element(1).Contains("J") Then
                Element(2) += JikaAddWord

            End If

            ' Every combo box gets the identical list, after its blank first item and in ListBox3
            ' order.
            ComboBox1.Items.Add(Element(1) & "," & Element(2))
            ComboBox2.Items.Add(Element(1) & "," & Element(2))
            ComboBox3.Items.Add(Element(1) & "," & Element(2))
            ComboBox4.Items.Add(Element(1) & "," & Element(2))

            ComboBox5.Items.Add(Element(1) & "," & Element(2))
            ComboBox6.Items.Add(Element(1) & "," & Element(2))
            ComboBox7.Items.Add(Element(1) & "," & Element(2))
            ComboBox8.Items.Add(Element(1) & "," & Element(2))
            ComboBox9.Items.Add(Element(1) & "," & Element(2))
            ComboBox10.Items.Add(Element(1) & "," & Element(2))
            ComboBox11.Items.Add(Element(1) & "," & Element(2))
            ComboBox12.Items.Add(Element(1) & "," & Element(2))
            ComboBox13.Items.Add(Element(1) & "," & Element(2))
            ComboBox14.Items.Add(Element(1) & "," & Element(2))

            ComboBox15.Items.Add(Element(1) & "," & Element(2))

            ' The saved texts are written back once for each entry, so the last pass, made after
            ' all items exist, decides the result. If ListBox3 is empty, the loop never runs and
            ' the saved texts are not written back.
            ComboBox1.Text = Temp
            ComboBox2.Text = Temp2
            ComboBox3.Text = Temp3
            ComboBox4.Text = Temp4
            ComboBox5.Text = Temp5
            ComboBox6.Text = Temp6
            ComboBox7.Text = Temp7
            ComboBox8.Text = Temp8
            ComboBox9.Text = Temp9
            ComboBox10.Text = Temp10
            ComboBox11.Text = Temp11
            ComboBox12.Text = Temp12
            ComboBox13.Text = Temp13
            ComboBox14.Text = Temp14
            ComboBox15.Text = Temp15


            Dim i As Integer = 0

            ' Root index i follows the order of GenBunrui, which matches the order the roots were
            ' added above, so Nodes.Item(i) is the root whose text equals BunruiName.
            For Each BunruiName In GenBunrui
                ' An entry whose Element(3) matches no GenBunrui name gets no child in any tree,
                ' although it still appears in the combo boxes. A name listed twice in GenBunrui
                ' gets the child under each matching root.
                If Element(3) = BunruiName Then
                    TreeView1.Nodes.Item(i).Nodes.Add(Element(1) + "," + Element(2))
                End If
                i += 1
            Next


            ' The same placement is repeated for each of the other tree views, and i is reset so
            ' that it counts again from the first root.
            i = 0
            For Each BunruiName In GenBunrui
                If Element(3) = BunruiName Then
                    TreeView2.Nodes.Item(i).Nodes.Add(Element(1) + "," + Element(2))
                End If
                i += 1
            Next

            i = 0
            For Each BunruiName In GenBunrui
                If Element(3) = BunruiName Then
                    TreeView3.Nodes.Item(i).Nodes.Add(Element(1) + "," + Element(2))
                End If
                i += 1
            Next

            i = 0
            For Each BunruiName In GenBunrui
                If Element(3) = BunruiName Then
                    TreeView4.Nodes.Item(i).Nodes.Add(Element(1) + "," + Element(2))
                End If
                i += 1
            Next

            i = 0
            For Each BunruiName In GenBunrui
                If Element(3) = BunruiName Then
                    TreeView5.Nodes.Item(i).Nodes.Add(Element(1) + "," + Element(2))
                End If
                i += 1
            Next

            i = 0
            For Each BunruiName In GenBunrui
                If Element(3) = BunruiName Then
                    TreeView6.Nodes.Item(i).Nodes.Add(Element(1) + "," + Element(2))
                End If
                i += 1
            Next

            i = 0
            For Each BunruiName In GenBunrui
                If Element(3) = BunruiName Then
                    TreeView10.Nodes.Item(i).Nodes.Add(Element(1) + "," + Element(2))
                End If
                i += 1
            Next

            i = 0
            For Each BunruiName In GenBunrui
                If Element(3) = BunruiName Then
                    TreeView11.Nodes.Item(i).Nodes.Add(Element(1) + "," + Element(2))
                End If
                i += 1
            Next
            i = 0
            For Each BunruiName In GenBunrui
                If Element(3) = BunruiName Then
                    TreeView12.Nodes.Item(i).Nodes.Add(Element(1) + "," + Element(2))
                End If
                i += 1
            Next
            i = 0
            For Each BunruiName In GenBunrui
                If Element(3) = BunruiName Then
                    TreeView13.Nodes.Item(i).Nodes.Add(Element(1) + "," + Element(2))
                End If
                i += 1
            Next

            i = 0
            For Each BunruiName In GenBunrui
                If Element(3) = BunruiName Then
                    TreeView14.Nodes.Item(i).Nodes.Add(Element(1) + "," + Element(2))
                End If
                i += 1
            Next

            i = 0
            For Each BunruiName In GenBunrui
                If Element(3) = BunruiName Then
                    TreeView15.Nodes.Item(i).Nodes.Add(Element(1) + "," + Element(2))
                End If
                i += 1
            Next

            i = 0
            For Each BunruiName In GenBunrui
                If Element(3) = BunruiName Then
                    TreeView16.Nodes.Item(i).Nodes.Add(Element(1) + "," + Element(2))
                End If
                i += 1
            Next

            i = 0
            For Each BunruiName In GenBunrui
                If Element(3) = BunruiName Then
                    TreeView17.Nodes.Item(i).Nodes.Add(Element(1) + "," + Element(2))
                End If
                i += 1
            Next

            i = 0
            For Each BunruiName In GenBunrui
                If Element(3) = BunruiName Then
                    TreeView18.Nodes.Item(i).Nodes.Add(Element(1) + "," + Element(2))
                End If
                i += 1
            Next

        Next



        ' The drop-down width is sized from ComboBox1's items only, which covers all fifteen boxes
        ' because they hold the same list.
        Dim LongWidth As Integer = 0

        For Each item In ComboBox1.Items
            ' The text is measured in ComboBox1's font, so the width fits the other boxes only
            ' while they share that font.
            LongWidth = Math.Max(LongWidth, TextRenderer.MeasureText(item, ComboBox1.Font).Width)

        Next

        LongWidth += 20 'スクロールバーの幅分を追加する

        ' Widths only grow. If ComboBox1's drop-down is already at least as wide, none of the
        ' boxes change. For example, a widest item of 180 pixels gives 200: with a current width
        ' of 150 all fifteen become 200, and with 220 they stay as they are.
        If ComboBox1.DropDownWidth < LongWidth Then

            ComboBox1.DropDownWidth = LongWidth
            ComboBox2.DropDownWidth = LongWidth
            ComboBox3.DropDownWidth = LongWidth
            ComboBox4.DropDownWidth = LongWidth
            ComboBox5.DropDownWidth = LongWidth
            ComboBox6.DropDownWidth = LongWidth
            ComboBox7.DropDownWidth = LongWidth
            ComboBox8.DropDownWidth = LongWidth
            ComboBox9.DropDownWidth = LongWidth
            ComboBox10.DropDownWidth = LongWidth
            ComboBox11.DropDownWidth = LongWidth
            ComboBox12.DropDownWidth = LongWidth
            ComboBox13.DropDownWidth = LongWidth
            ComboBox14.DropDownWidth = LongWidth
            ComboBox15.DropDownWidth = LongWidth
        End If

    End Sub

    Private Sub Form13_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        '作業領域の幅を取得
        Dim screenMaxWidth As Integer = SystemInformation.WorkingArea.Width
        '作業領域の高さを取得
        Dim screenMaxHeight As Integer = SystemInformation.WorkingArea.Height
        'フォームの幅を取得
        Dim formWidth As Integer = Me.Width
        'フォームの高さを取得
        Dim formHeight As Integer = Me.Height

        ' Either dimension alone is enough to maximize. For example, a working area of 1366 by 728
        ' and a form of 1200 by 800 fails on height, so the form is maximized. Shown is raised on
        ' the form's first display, so the check runs then.
        If screenMaxWidth < formWidth Or screenMaxHeight < formHeight Then
            '画面より大きいのなら・・・
            'ウィンドウを最大化する
            Me.WindowState = FormWindowState.Maximized
        End If

    End Sub


End Class
