' Builds the choice lists for fifteen parallel selectors on the form, each a ComboBox paired with
' a TreeView that groups the same entries under category nodes. On load, comma-separated rows from
' the files named by File and File6 are read into ListBox1 or ListBox2, then merged in that order
' into ListBox3. Every ListBox3 row then feeds all fifteen combos and all fifteen trees with the
' same two-part text. Tree top-level nodes come from GenBunrui, and an entry is filed under the
' node whose position matches its category. Clicking the form itself hides and collapses every
' tree.
Option Strict Off
Option Explicit On
Partial Public Class Form12
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The fifteen combos are filled identically in Form12_Load, and index 0 of each is a blank
    ''' item, so leaving a combo empty is a valid choice.
    ''' </summary>
    Friend WithEvents ComboBox15 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox14 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox13 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox12 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' ListBox2 collects rows whose key field is empty. ListBox3 holds the merged rows that every
    ''' combo and tree is built from, each in the form key,field0,field1,category.
    ''' </summary>
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Button43 As System.Windows.Forms.Button
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents Button41 As System.Windows.Forms.Button
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label

    ''' <summary>
    ''' Raw text of the line most recently read by LineInput. It is overwritten on each pass of both
    ''' read loops.
    ''' </summary>
    Dim StrBuff As String
    Dim StrBuff2 As String
    Dim ID2 As String
    Dim Haigo As String
    Dim PERORG As String

    ''' <summary>
    ''' Fires only for clicks on the form surface, not on child controls, so clicking an empty area
    ''' closes every category tree. CollapseAll runs before hiding, so a tree that is shown again
    ''' has its category nodes closed.
    ''' </summary>
    Private Sub Form12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        'セグメント指定ツリーを閉じる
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
        TreeView7.CollapseAll()
        TreeView7.Visible = False
        TreeView8.CollapseAll()
        TreeView8.Visible = False
        TreeView9.CollapseAll()
        TreeView9.Visible = False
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

    End Sub

    ''' <summary>
    ''' Order matters here. Both files must be read before ListBox3 is built, and the tree category
    ''' nodes must exist before entries are attached to them by index. Any exception outside the
    ''' file loops is reported in a message box and ends the load, leaving the controls partly
    ''' filled.
    ''' </summary>
    Private Sub Form12_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'メニューの初期化
        Dim BunruiName As String
        Dim LineFields() As String

        Try
            'コンボボックスの初期化　J
            ComboBox1.Items.Add("")
            ComboBox2.Items.Add("")
            ComboBox3.Items.Add("")
            ComboBox4.Items.Add("")
            ComboBox5.Items.Add("")
            ComboBox6.Items.Add("")
            ComboBox7.Items.Add("")
            ComboBox8.Items.Add("")
            ComboBox9.Items.Add("")
            '2022.03.21 upd start
            ComboBox10.Items.Add("")
            ComboBox11.Items.Add("")
            ComboBox12.Items.Add("")
            ComboBox13.Items.Add("")
            ComboBox14.Items.Add("")
            ComboBox15.Items.Add("")
            '2022.03.21 upd end

            For Each BunruiName In GenBunrui
                ComboBox29.Items.Add(BunruiName)
            Next

            '---メ-ニュー入力シートが存在する場合の処理
            If My.Computer.FileSystem.FileExists(File) Then
                Try

                    'ファイルのオ-プン
                    FileOpen(1, File, OpenMode.Input)


                    'ティ-タの読み込み
                    Do While Not EOF(1)

                        'ファイルの読み込み
                        StrBuff = LineInput(1)

                        ' Split is a plain comma split, so a line needs at least 18 fields for
                        ' index 17 to exist. A shorter or blank line raises here: the Catch shows
                        ' the message and Exit Sub skips the rest of the load, while Finally still
                        ' closes handle 1. A comma inside a field would shift the columns.
                        LineFields = Split(StrBuff, ",")

                        ' Field 6 decides the list. A row with field 6 = X, fields 0 and 1 = A1
                        ' and Pump, and field 17 = Tools becomes X,A1,Pump,Tools in ListBox1. With
                        ' field 6 empty, it becomes ,A1,Pump,Tools in ListBox2.
                        If LineFields(6) <> "" Then
                            ListBox1.Items.Add(LineFields(6) & "," & LineFields(0) & "," & LineFields(1) & "," & LineFields(17))
                        Else
                            ListBox2.Items.Add(LineFields(6) & "," & LineFields(0) & "," & LineFields(1) & "," & LineFields(17))
                        End If
                    Loop
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    FileClose(1)
                End Try
            End If

            '---メ-ニ任意シンジフォルダが在る場合
            If My.Computer.FileSystem.FileExists(File6) Then
                Try

                    'ファイルのオ-プン
                    FileOpen(12, File6, OpenMode.Input)


                    'ティ-タの読み込み
                    Do While Not EOF(12)

                        'ファイルの読み込み
                        StrBuff = LineInput(12)

                        ' As above, a line with fewer than 14 fields raises, shows a message and
                        ' ends the load after handle 12 is closed.
                        LineFields = Split(StrBuff, ",")

                        If LineFields(2) <> "" Then
                            ListBox1.Items.Add(LineFields(2) & "," & LineFields(0) & "," & LineFields(1) & "," & LineFields(13))
                        Else
                            ListBox2.Items.Add(LineFields(2) & "," & LineFields(0) & "," & LineFields(1) & "," & LineFields(13))
                        End If
                    Loop
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub

                Finally
                    FileClose(12)
                End Try
            End If

            'リストボ-ドにコピ
            Dim ItemStr As String
            ItemStr = ""
            ' ListBox1 rows go first, then ListBox2 rows, so entries with a non-empty key precede
            ' the others in every combo and tree. Option Strict Off lets the Object items convert
            ' to String in these loops.
            For Each ItemStr In ListBox1.Items
                ListBox3.Items.Add(ItemStr)
            Next
            For Each ItemStr In ListBox2.Items
                ListBox3.Items.Add(ItemStr)
            Next

            ' Each tree gets one top-level node per GenBunrui name, and node w corresponds to the
            ' w-th name, which the matching loops below rely on.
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
                TreeView7.Nodes.Add(BunruiName)
            Next
            For Each BunruiName In GenBunrui
                TreeView8.Nodes.Add(BunruiName)
            Next
            For Each BunruiName In GenBunrui
                TreeView9.Nodes.Add(BunruiName)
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

            'コンボボックスの初期化　S
            For Each LineStr As String In ListBox3.Items
                Dim w As Integer
                Dim MatchBunrui As String


                Dim EntryParts() As String
                EntryParts = Split(LineStr, ",")
                ' Entries whose part 1 contains the letter J get JikaAddWord appended to part 2,
                ' so J01 with Pump shows as J01,Pump followed by JikaAddWord. Contains is
                ' case-sensitive here, so a lowercase j does not qualify.
                If EntryParts(1).Contains("J") = True Then
                    EntryParts(2) += JikaAddWord
                End If

                ' Each combo item keeps only parts 1 and 2 joined by a comma, dropping the key and
                ' category. Two rows that differ only in those dropped parts therefore appear as
                ' identical items.
                ComboBox1.Items.Add(EntryParts(1) & "," & EntryParts(2))
                ComboBox2.Items.Add(EntryParts(1) & "," & EntryParts(2))
                ComboBox3.Items.Add(EntryParts(1) & "," & EntryParts(2))
                ComboBox4.Items.Add(EntryParts(1) & "," & EntryParts(2))
                ComboBox5.Items.Add(EntryParts(1) & "," & EntryParts(2))
                ComboBox6.Items.Add(EntryParts(1) & "," & EntryParts(2))
                ComboBox7.Items.Add(EntryParts(1) & "," & EntryParts(2))
                ComboBox8.Items.Add(EntryParts(1) & "," & EntryParts(2))
                ComboBox9.Items.Add(EntryParts(1) & "," & EntryParts(2))
                '2022.03.21 upd start
                ComboBox10.Items.Add(EntryParts(1) & "," & EntryParts(2))
                ComboBox11.Items.Add(EntryParts(1) & "," & EntryParts(2))
                ComboBox12.Items.Add(EntryParts(1) & "," & EntryParts(2))
                ComboBox13.Items.Add(EntryParts(1) & "," & EntryParts(2))
                ComboBox14.Items.Add(EntryParts(1) & "," & EntryParts(2))
                ComboBox15.Items.Add(EntryParts(1) & "," & EntryParts(2))
                '2022.03.21 upd end

                w = 0
                For Each MatchBunrui In GenBunrui
                    If EntryParts(3) = MatchBunrui Then
                        TreeView1.Nodes(w).Nodes.Add(EntryParts(1) & "," & EntryParts(2))
                    End If
                    w = w + 1
                Next

                ' The same matching is repeated for each remaining tree, so all fifteen hold
                ' identical children.
                w = 0
                For Each MatchBunrui In GenBunrui
                    If EntryParts(3) = MatchBunrui Then
                        TreeView2.Nodes(w).Nodes.Add(EntryParts(1) & "," & EntryParts(2))
                    End If
                    w = w + 1
                Next
                w = 0
                For Each MatchBunrui In GenBunrui
                    If EntryParts(3) = MatchBunrui Then
                        TreeView3.Nodes(w).Nodes.Add(EntryParts(1) & "," & EntryParts(2))
                    End If
                    w = w + 1
                Next
                w = 0
                For Each MatchBunrui In GenBunrui
                    If EntryParts(3) = MatchBunrui Then
                        TreeView4.Nodes(w).Nodes.Add(EntryParts(1) & "," & EntryParts(2))
                    End If
                    w = w + 1
                Next
                w = 0
                For Each MatchBunrui In GenBunrui
                    If EntryParts(3) = MatchBunrui Then
                        TreeView5.Nodes(w).Nodes.Add(EntryParts(1) & "," & EntryParts(2))
                    End If
                    w = w + 1
                Next
                w = 0
                For Each MatchBunrui In GenBunrui
                    If EntryParts(3) = MatchBunrui Then
                        TreeView6.Nodes(w).Nodes.Add(EntryParts(1) & "," & EntryParts(2))
                    End If
                    w = w + 1
                Next
                w = 0
                For Each MatchBunrui In GenBunrui
                    If EntryParts(3) = MatchBunrui Then
                        TreeView7.Nodes(w).Nodes.Add(EntryParts(1) & "," & EntryParts(2))
                    End If
                    w = w + 1
                Next
                w = 0
                For Each MatchBunrui In GenBunrui
                    If EntryParts(3) = MatchBunrui Then
                        TreeView8.Nodes(w).Nodes.Add(EntryParts(1) & "," & EntryParts(2))
                    End If
                    w = w + 1
                Next
                w = 0
                For Each MatchBunrui In GenBunrui
                    If EntryParts(3) = MatchBunrui Then
                        TreeView9.Nodes(w).Nodes.Add(EntryParts(1) & "," & EntryParts(2))
                    End If
                    w = w + 1
                Next
                '2022.03.21 upd start

                w = 0
                For Each MatchBunrui In GenBunrui
                    If EntryParts(3) = MatchBunrui Then
                        TreeView10.Nodes(w).Nodes.Add(EntryParts(1) & "," & EntryParts(2))
                    End If
                    w = w + 1
                Next
                w = 0
                For Each MatchBunrui In GenBunrui
                    If EntryParts(3) = MatchBunrui Then
                        TreeView11.Nodes(w).Nodes.Add(EntryParts(1) & "," & EntryParts(2))
                    End If
                    w = w + 1
                Next
                w = 0
                For Each MatchBunrui In GenBunrui
                    If EntryParts(3) = MatchBunrui Then
                        TreeView12.Nodes(w).Nodes.Add(EntryParts(1) & "," & EntryParts(2))
                    End If
                    w = w + 1
                Next
                w = 0
                For Each MatchBunrui In GenBunrui
                    If EntryParts(3) = MatchBunrui Then
                        TreeView13.Nodes(w).Nodes.Add(EntryParts(1) & "," & EntryParts(2))
                    End If
                    w = w + 1
                Next
                w = 0
                For Each MatchBunrui In GenBunrui
                    If EntryParts(3) = MatchBunrui Then
                        TreeView14.Nodes(w).Nodes.Add(EntryParts(1) & "," & EntryParts(2))
                    End If
                    w = w + 1
                Next
                w = 0
                For Each MatchBunrui In GenBunrui
                    If EntryParts(3) = MatchBunrui Then
                        TreeView15.Nodes(w).Nodes.Add(EntryParts(1) & "," & EntryParts(2))
                    End If
                    w = w + 1
                Next

                '2022.03.21 upd end

                Dim wMax As Integer = 0
                '--- ComboBoxの最大幅算出 
                For Each wStr As String In ComboBox1.Items
                    wMax = Math.Max(wMax, TextRenderer.MeasureText(wStr, ComboBox1.Font).Width)
                Next
                ' 20 pixels of slack are added past the widest text, so a longest item measuring
                ' 180 gives 200.
                wMax += 20
                '--- ComboBoxに最大幅をセットする 
                If ComboBox1.DropDownWidth < wMax Then
                    ComboBox1.DropDownWidth = wMax
                    ComboBox2.DropDownWidth = wMax
                    ComboBox3.DropDownWidth = wMax
                    ComboBox4.DropDownWidth = wMax
                    ComboBox5.DropDownWidth = wMax
                    ComboBox6.DropDownWidth = wMax
                    ComboBox7.DropDownWidth = wMax
                    ComboBox8.DropDownWidth = wMax
                    ComboBox9.DropDownWidth = wMax
                    '2022.03.21 upd start
                    ComboBox10.DropDownWidth = wMax
                    ComboBox11.DropDownWidth = wMax
                    ComboBox12.DropDownWidth = wMax
                    ComboBox13.DropDownWidth = wMax
                    ComboBox14.DropDownWidth = wMax
                    ComboBox15.DropDownWidth = wMax
                    '2022.03.21 upd end
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs on every exit from the load, including the early Exit Sub paths in the inner
            ' handlers.
            FileClose(1)
        End Try

    End Sub

End Class
