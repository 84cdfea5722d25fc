' Searches ingredient names held in Form3's combo boxes for a typed keyword and hands the chosen
' name back to Form3, or to Form1's list when a tree node is selected. Both the keyword and each
' candidate are normalised the same way before comparing: half-width katakana runs are widened by
' fKanaHan2Zen, and a few old kanji forms are replaced by new ones. Matching then uses
' culture-aware IndexOf, which ignores case, kana type, width, symbols and non-spacing marks.
' Button1 steps through Form3.ComboBox1 one match at a time, while Button2 lists every match from
' Form3.ComboBox3 in TreeView1. In both paths the code in TextBox2 ("38" to "69") picks the Form3
' combo box that receives the name.
Option Explicit On

Imports System.IO.File

Public Class Form9

    'ひらがな、カタカナ、半角全角の違いは吸収して検索する。

    Private Function fKanaHan2Zen(ByVal myString As String) As String
        '--------------------------------------
        ' 半角カナのみ、全角カナに変換する。
        '  ※  カナ記号類（「。、「」」）は対象外
        '      「濁点付きは2文字で1文字」なものも対象外
        '--------------------------------------
        Dim myStr As String
        ' Li indexes characters from 0; w_Ret collects the finished output and w_KanaHan buffers
        ' the current run of half-width kana until a non-kana character or the end of the string
        ' flushes it.
        Dim Li As Integer
        Dim w_Ret As String = ""
        Dim w_1Char As String = ""
        Dim w_KanaHan As String = ""

        ' The pattern's character range covers the half-width katakana block, so any string
        ' without one, including an empty string, is returned unchanged and the loop is skipped.
        If myString Like "*[｡-ﾟ]*" Then
        Else
            ' 半角カナを含んでいない場合は、
            ' そのまま戻して終了します。
            fKanaHan2Zen = myString
            Return fKanaHan2Zen
        End If

        ' Each character is either added to the pending kana run or, after that run is flushed,
        ' appended as is, so the output keeps the original character order.
        For Li = 0 To myString.Length - 1
            w_1Char = myString.Chars(Li)

            ' Asc returns the character's code in the system ANSI code page, and under the
            ' Japanese code page half-width katakana are single bytes in 161 to 223; this test
            ' therefore agrees with the Like range above only on such a system.
            Select Case Asc(w_1Char)
                Case 161 To 223
                    '【半角カナと判断】
                    '   半角カナは全角カナと違い、ASCIIコードで
                    '   １バイト文字と判断されるため、
                    '   ファンクション使用時には注意が必要です。

                    ' 半角カナの場合は、とりあえず
                    ' ワークに貯めていく事にします。
                    w_KanaHan = w_KanaHan & w_1Char

                ' Any character outside 161 to 223, such as a kanji, a full-width kana or an ASCII
                ' letter, ends the current run.
                Case Else
                    ' 半角カナ以外だった場合、
                    ' 前までの文字列として変数に連結します。

                    ' ワークに半角カナが貯まっていたら
                    ' 全角にしたものを最初に連結します。
                    If w_KanaHan.Length > 0 Then
                        ' The buffered run is widened in one StrConv call rather than one
                        ' character at a time, so a kana and any half-width mark that follows it
                        ' are converted together.
                        w_Ret = w_Ret & StrConv(w_KanaHan, vbWide)
                        w_KanaHan = ""
                    End If

                    ' The non-kana character is appended only after the flush, so for "ｱb" the
                    ' output is "アb" and not "bア".
                    w_Ret = w_Ret & w_1Char
            End Select
        Next Li

        ' 最後に、ワークに半角カナが貯まっていたら、
        ' 全角にしたものを最後に連結します。
        If w_KanaHan.Length > 0 Then
            ' This flush handles a string that ends in half-width kana; without it "ﾃｽﾄ" would end
            ' the loop with everything still in the buffer and return "" instead of "テスト".
            w_Ret = w_Ret & StrConv(w_KanaHan, vbWide)
        End If
        fKanaHan2Zen = w_Ret
    End Function


    ''' <summary>
    ''' Walks Form3.ComboBox1's items in order and asks Yes/No/Cancel at each match; only a Yes
    ''' leaves the loop with Kensaku set to "yes" and KariryoName holding the accepted name for the
    ''' slot blocks below.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The compare rules come from the current culture, so IndexOf below follows the user's
        ' locale when it applies the ignore options.
        Dim ci As System.Globalization.CompareInfo =
            System.Globalization.CultureInfo.CurrentCulture.CompareInfo
        Dim Zenkaku1 As String = ""
        Dim Zenkaku2 As String = ""
        Dim Keyword As String
        Dim Kensaku As String = ""

        'ひらがな、カタカナ、半角全角の違いは吸収して検索する。
        Keyword = fKanaHan2Zen(TextBox1.Text)

        '旧字体を新字体に統一する
        Keyword = Keyword.Replace("斎", "斉")
        ' The same six replacements are made on each candidate below, so "齋藤" typed here still
        ' finds an item spelled "斎藤", because both sides become "斉藤"; no replacement produces a
        ' character that a later one replaces again, so their order does not matter.
        Keyword = Keyword.Replace("齋", "斉")
        Keyword = Keyword.Replace("齊", "斉")
        Keyword = Keyword.Replace("樂", "楽")
        Keyword = Keyword.Replace("邊", "辺")
        Keyword = Keyword.Replace("邉", "辺")

        Dim KariryoName As String = ""
        Dim Yojinasi As String = ""

        ' The check looks at the raw text, so input made only of spaces gets past it and is
        ' searched.
        If TextBox1.Text = "" Then
            Dim msgret As MsgBoxResult
            msgret = MsgBox("検索用の文字列を入力して下さい。", MsgBoxStyle.Information, "お知らせ")
            Exit Sub
        End If

        ' The first pass only counts the items, so the second pass can tell when it is on the last
        ' one.
        Dim ItemCount As Integer = 0

        ' アイテムをすべて調べる
        For Each KariryoName In Form3.ComboBox1.Items
            ItemCount = ItemCount + 1
        Next

        ' ItemPosition is 1-based, so it equals ItemCount exactly when the current item is the
        ' last one.
        Dim ItemPosition As Integer = 0
        ' アイテムをすべて調べる
        For Each KariryoName In Form3.ComboBox1.Items
            'ひらがな、カタカナ、半角全角の違いは吸収して検索する。
            Zenkaku1 = fKanaHan2Zen(KariryoName)
            '旧字体を新字体に統一する
            Zenkaku1 = Zenkaku1.Replace("斎", "斉")
            Zenkaku1 = Zenkaku1.Replace("齋", "斉")
            Zenkaku1 = Zenkaku1.Replace("齊", "斉")
            Zenkaku1 = Zenkaku1.Replace("樂", "楽")
            Zenkaku1 = Zenkaku1.Replace("邊", "辺")
            Zenkaku1 = Zenkaku1.Replace("邉", "辺")
            ItemPosition = ItemPosition + 1
            ' Kensaku is cleared for every item, so after the loop it describes only the item
            ' where the loop stopped; a match that was answered No and then passed over does not
            ' leave it at "yes".
            Kensaku = ""
            ' IndexOf returns -1 when the normalised keyword is not found anywhere in the
            ' normalised item; for example "ミリン" typed in half width is found at position 1 of
            ' "本みりん", because kana type is ignored.
            If ci.IndexOf(Zenkaku1, Keyword, Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreNonSpace Or Globalization.CompareOptions.IgnoreSymbols Or Globalization.CompareOptions.IgnoreKanaType Or Globalization.CompareOptions.IgnoreWidth) <> -1 Then
                Kensaku = "yes"
                Dim msgret As MsgBoxResult
                msgret = MsgBox("[" & KariryoName & "]が見つかりました。この原材料を入力しますか？" & vbCrLf & vbCrLf &
                      "[" & KariryoName & "]を入力する場合は[はい]をクリックしてください。" & vbCrLf &
                      "次の原材料を検索する場合は[いいえ]をクリックしてください。" & vbCrLf &
                      "検索を中止する場合は[キャンセルをクリックしてください。", MsgBoxStyle.YesNoCancel, "検索結果")
                If msgret = MsgBoxResult.Yes Then
                    ' Exit For keeps KariryoName and Kensaku as they are for this item, which is
                    ' what the slot blocks below write into Form3.
                    Exit For
                ElseIf msgret = MsgBoxResult.No Then
                    ' ItemCount is the item count and ItemPosition is this item's
                    ' 1-based position, so this message shows only when No is pressed on the last
                    ' item. If No is pressed on an earlier match and nothing later matches, the
                    ' loop ends normally and any not-found message comes from the slot blocks
                    ' below.
                    If ItemCount <> ItemPosition Then
                        Continue For
                    End If
                    msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                    Exit Sub
                End If
                ' Reached when the answer is Cancel, and closing the dialog also returns Cancel
                ' for a YesNoCancel box, so the search stops with nothing written.
                Exit Sub
            End If
        Next

        ' Each block below maps one TextBox2 code to one Form3 combo box and sets its SelectedItem
        ' to the accepted name; the codes are tested one by one and only one can be equal, so at
        ' most one combo box is changed, and a code outside "38" to "69" writes nothing and shows
        ' no message.
        If TextBox2.Text = "38" Then
            If Kensaku = "yes" Then
                Form3.ComboBox1.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "39" Then
            If Kensaku = "yes" Then
                Form3.ComboBox2.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "40" Then
            If Kensaku = "yes" Then
                Form3.ComboBox3.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "41" Then
            If Kensaku = "yes" Then
                Form3.ComboBox4.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "42" Then
            If Kensaku = "yes" Then
                Form3.ComboBox5.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "43" Then
            If Kensaku = "yes" Then
                Form3.ComboBox6.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "44" Then
            If Kensaku = "yes" Then
                Form3.ComboBox7.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "45" Then
            If Kensaku = "yes" Then
                Form3.ComboBox8.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "46" Then
            If Kensaku = "yes" Then
                Form3.ComboBox9.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "47" Then
            If Kensaku = "yes" Then
                Form3.ComboBox10.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "48" Then
            If Kensaku = "yes" Then
                Form3.ComboBox11.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "49" Then
            If Kensaku = "yes" Then
                Form3.ComboBox12.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "50" Then
            If Kensaku = "yes" Then
                Form3.ComboBox13.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "51" Then
            If Kensaku = "yes" Then
                Form3.ComboBox14.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "52" Then
            If Kensaku = "yes" Then
                Form3.ComboBox15.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "53" Then
            If Kensaku = "yes" Then
                ' Codes "53" to "57" go to the ComboBox15_1 to ComboBox15_5 boxes, between
                ' ComboBox15 for "52" and ComboBox16 for "58".
                Form3.ComboBox15_1.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "54" Then
            If Kensaku = "yes" Then
                Form3.ComboBox15_2.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "55" Then
            If Kensaku = "yes" Then
                Form3.ComboBox15_3.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "56" Then
            If Kensaku = "yes" Then
                Form3.ComboBox15_4.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "57" Then
            If Kensaku = "yes" Then
                Form3.ComboBox15_5.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "58" Then
            If Kensaku = "yes" Then
                ' From "58" the numbering goes on at ComboBox16, so each code from here to "69"
                ' maps to the combo box numbered 42 less than the code.
                Form3.ComboBox16.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "59" Then
            If Kensaku = "yes" Then
                Form3.ComboBox17.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "60" Then
            If Kensaku = "yes" Then
                Form3.ComboBox18.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "61" Then
            If Kensaku = "yes" Then
                Form3.ComboBox19.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "62" Then
            If Kensaku = "yes" Then
                Form3.ComboBox20.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "63" Then
            If Kensaku = "yes" Then
                Form3.ComboBox21.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "64" Then
            If Kensaku = "yes" Then
                Form3.ComboBox22.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "65" Then
            If Kensaku = "yes" Then
                Form3.ComboBox23.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "66" Then
            If Kensaku = "yes" Then
                Form3.ComboBox24.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "67" Then
            If Kensaku = "yes" Then
                Form3.ComboBox25.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "68" Then
            If Kensaku = "yes" Then
                Form3.ComboBox26.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

        If TextBox2.Text = "69" Then
            If Kensaku = "yes" Then
                Form3.ComboBox27.SelectedItem = KariryoName
            Else
                Dim msgret As MsgBoxResult
                msgret = MsgBox("見つかりませんでした。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lists every item of Form3.ComboBox3 that matches the keyword as a root node of TreeView1,
    ''' using the same normalisation and compare options as Button1 but with no prompts, so the user
    ''' picks from the tree afterwards.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ci As System.Globalization.CompareInfo =
            System.Globalization.CultureInfo.CurrentCulture.CompareInfo
        Dim Zenkaku1 As String = ""
        Dim Zenkaku2 As String = ""
        Dim Keyword As String

        ' The tree is cleared before the empty-input check, so an empty search also removes the
        ' previous results.
        TreeView1.Nodes.Clear()


        If TextBox3.Text = "" Then
            Dim msgret As MsgBoxResult
            msgret = MsgBox("検索用の文字列を入力して下さい。", MsgBoxStyle.Information, "お知らせ")
            Exit Sub
        End If

        'ひらがな、カタカナ、半角全角の違いは吸収して検索する。
        Keyword = fKanaHan2Zen(TextBox3.Text)

        '旧字体を新字体に統一する
        Keyword = Keyword.Replace("樂", "楽")
        Keyword = Keyword.Replace("齊", "斉")
        Keyword = Keyword.Replace("斎", "斉")
        Keyword = Keyword.Replace("齋", "斉")
        Keyword = Keyword.Replace("邊", "辺")
        Keyword = Keyword.Replace("邉", "辺")

        ' ComboBox の全アイテムをループで検索
        Dim search_result As String = ""
        Dim Kariryo As String = ""
        ' The item itself, not its normalised copy, becomes the node text, so the exact string can
        ' later be matched against a combo box or list box.
        For Each Kariryo In Form3.ComboBox3.Items
            'ひらがな、カタカナ、半角全角の違いは吸収して検索する。
            Zenkaku1 = fKanaHan2Zen(Kariryo)

            '旧字体を新字体に統一する
            Zenkaku1 = Zenkaku1.Replace("樂", "楽")
            Zenkaku1 = Zenkaku1.Replace("齊", "斉")
            Zenkaku1 = Zenkaku1.Replace("斎", "斉")
            Zenkaku1 = Zenkaku1.Replace("齋", "斉")
            Zenkaku1 = Zenkaku1.Replace("邊", "辺")
            Zenkaku1 = Zenkaku1.Replace("邉", "辺")

            ' Unlike Button1, the loop never stops early, so every match is added in the combo
            ' box's item order.
            If ci.IndexOf(Zenkaku1, Keyword, Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreNonSpace Or Globalization.CompareOptions.IgnoreSymbols Or Globalization.CompareOptions.IgnoreKanaType Or Globalization.CompareOptions.IgnoreWidth) <> -1 Then
                TreeView1.Nodes.Add(Kariryo)
                ' search_result only ever changes from "" to "yes", so one match anywhere is
                ' enough to suppress the placeholder node.
                search_result = "yes"
            End If
        Next

        If search_result = "" Then
            ' The placeholder is an ordinary node, so selecting or double-clicking it passes its
            ' text on like any result.
            TreeView1.Nodes.Add("該当するデータがありません。")
        End If

    End Sub

    ''' <summary>
    ''' Writes the selected node's text into the Form3 combo box picked by the TextBox2 code, using
    ''' the same code-to-box mapping as Button1's slot blocks; it reads TreeView1.SelectedNode
    ''' rather than e.Node.
    ''' </summary>
    Private Sub TreeView1_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        Try

            ' Each test is independent, so at most one combo box is written, and a code outside
            ' "38" to "69" makes the double-click do nothing.
            If TextBox2.Text = "38" Then
                Form3.ComboBox1.SelectedItem = TreeView1.SelectedNode.Text
            End If

            If TextBox2.Text = "39" Then
                Form3.ComboBox2.SelectedItem = TreeView1.SelectedNode.Text
            End If

            If TextBox2.Text = "40" Then
                Form3.ComboBox3.SelectedItem = TreeView1.SelectedNode.Text
            End If

            If TextBox2.Text = "41" Then
                Form3.ComboBox4.SelectedItem = TreeView1.SelectedNode.Text
            End If

            If TextBox2.Text = "42" Then
                Form3.ComboBox5.SelectedItem = TreeView1.SelectedNode.Text
            End If

            If TextBox2.Text = "43" Then
                Form3.ComboBox6.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "44" Then
                Form3.ComboBox7.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "45" Then
                Form3.ComboBox8.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "46" Then
                Form3.ComboBox9.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "47" Then
                Form3.ComboBox10.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "48" Then
                Form3.ComboBox11.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "49" Then
                Form3.ComboBox12.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "50" Then
                Form3.ComboBox13.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "51" Then
                Form3.ComboBox14.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "52" Then
                Form3.ComboBox15.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "53" Then
                Form3.ComboBox15_1.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "54" Then
                Form3.ComboBox15_2.SelectedItem = TreeView1.SelectedNode.Text
            End If

            If TextBox2.Text = "55" Then
                Form3.ComboBox15_3.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "56" Then
                Form3.ComboBox15_4.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "57" Then
                Form3.ComboBox15_5.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "58" Then
                Form3.ComboBox16.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "59" Then
                Form3.ComboBox17.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "60" Then
                Form3.ComboBox18.SelectedItem = TreeView1.SelectedNode.Text
            End If

            If TextBox2.Text = "61" Then
                Form3.ComboBox19.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "62" Then
                Form3.ComboBox20.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "63" Then
                Form3.ComboBox21.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "64" Then
                Form3.ComboBox22.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "65" Then
                Form3.ComboBox23.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "66" Then
                Form3.ComboBox24.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "67" Then
                Form3.ComboBox25.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "68" Then
                Form3.ComboBox26.SelectedItem = TreeView1.SelectedNode.Text
            End If


            If TextBox2.Text = "69" Then
                Form3.ComboBox27.SelectedItem = TreeView1.SelectedNode.Text
            End If

        Catch ex As Exception
            ' Any exception, such as SelectedNode being Nothing when no node is selected, is shown
            ' as a message box instead of being raised out of the event.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the node just selected in TreeView1 into Form1.ListBox2, so moving through the
    ''' results also moves that list's selection.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            'Form1の品名のリストボックス
            If TreeView1.SelectedNode.Text.Contains(JikaGenNameIni) Then
                ' Setting SelectedIndex to -1 first clears the old selection, so a text that is
                ' not among ListBox2's items leaves nothing selected rather than the previous
                ' item.
                Form1.ListBox2.SelectedIndex = -1
                Form1.ListBox2.SelectedItem = TreeView1.SelectedNode.Text
            Else
                ' This branch does the same two steps as the one above, so the Contains test does
                ' not change the result.
                Form1.ListBox2.SelectedIndex = -1
                Form1.ListBox2.SelectedItem = TreeView1.SelectedNode.Text
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Maximises the form when it does not fit the screen's working area, which excludes the
    ''' taskbar.
    ''' </summary>
    Private Sub Form9_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Dim Framewidth As Integer = System.Windows.Forms.SystemInformation.WorkingArea.Width
        Dim Frameheight As Integer = System.Windows.Forms.SystemInformation.WorkingArea.Height
        Dim formWidth As Integer = Me.Width
        Dim formHeight As Integer = Me.Height

        'デスクトップのサイズの方が小さい場合
        If Framewidth < formWidth Or Frameheight < formHeight Then
            Me.WindowState = FormWindowState.Maximized
        Else

        End If
    End Sub
End Class
