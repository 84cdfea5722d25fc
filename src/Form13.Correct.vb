' Saves edits to one existing house-made ingredient record, identified by the ID in TextBox21,
' back into the comma-separated File6 text file. Button1_Click first rejects any of the fifteen
' ingredient slots that would make the item contain itself or nest too deeply, using JikaGenCheck
' and Pre_JikaGenCheck, whose results it reads from the shared JGC_ flags. It then validates and
' escapes the form fields, builds the shared blend string Haigo, and rewrites File6 with only the
' matching line replaced. When the name changed, a second pass rewrites the old ID#name pair in
' File2 and File6. Recalculation, list reload and refresh of other open forms follow only after
' the files are written.
Option Explicit On

Imports System.Math
Imports Microsoft

Partial Public Class Form13
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the save button. Every failed check shows a message and leaves through Exit Sub. No
    ''' file is read or written until the second Try block, and each step there also stops the whole
    ''' save on its first exception.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' These totals are cleared before any check so that values from an earlier save are not
        ' written into the File6 record below when this run does not set them.
        StShowGenka1 = ""
        StShowGenka2 = ""
        StShowCalory1 = ""
        StShowCalory2 = ""
        StShowFat1 = ""
        StShowFat2 = ""
        StShowSeni1 = ""
        StShowSeni2 = ""
        StShowShio1 = ""
        StShowShio2 = ""
        StShowTanpaku1 = ""
        StShowTansui1 = ""
        StShowYobi11 = ""
        StShowYobi21 = ""
        StShowYobi31 = ""

        ' The three JGC_ flags carry the results of JikaGenCheck and Pre_JikaGenCheck back to this
        ' handler instead of return values. They are cleared here, before the first check, so a
        ' "yes" left by an earlier click cannot block this one.
        JGC_atta = ""
        JGC_nomore = ""
        JGC_SelfContainCheck = ""

        ' Slot 1 of 15. Split takes the ID from the text before the first comma. An empty combo
        ' box yields a one-element array holding an empty string, so ChkBuff1(0) exists and the
        ' Contains test below skips the slot.
        Dim ChkBuff1() As String = Split(ComboBox1.Text, ",")
        ' Only IDs containing an uppercase J anywhere get the nesting checks, since
        ' String.Contains is case-sensitive; every other entry goes straight on to the next slot.
        If ChkBuff1(0).Contains("J") Then
            ' Putting the item being edited into its own blend is caught here by a plain ID
            ' comparison, before JikaGenCheck looks at deeper levels.
            If ChkBuff1(0) = TextBox21.Text Then
                MsgBox("自信と同じ自家製原材料を配合に含むことはできません。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox1.Text + "] は、自信と同じ自家製原材料です", , "お知らせ")
                Exit Sub
            End If
            ' JikaGenCheck receives the chosen ingredient's ID and the edited item's ID. The two
            ' flags it leaves are tested in order, so a depth failure is reported before a
            ' self-containment failure when both are set.
            JikaGenCheck(ChkBuff1(0), TextBox21.Text)
            ' JGC_atta set to "yes" means the nesting limit would be passed; the message gives
            ' five levels as that limit.
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含むことができる階層は5階層までです。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox1.Text + "] を{" + TextBox1.Text + "]に配合すると、[" + TextBox1.Text + "]の配合に自家製原材料を含む階層が5階層より大きくなってしまいます。", , "お知らせ(修正できません)")
                Exit Sub
            End If
            ' JGC_SelfContainCheck set to "yes" means the edited item appears somewhere inside the
            ' chosen ingredient's own blend, which would make the blends refer to each other in a
            ' loop.
            If JGC_SelfContainCheck = "yes" Then
                MsgBox("配合された自家製原材料の配合のいずれかの階層に、修正を加えようとしている自家製原材料自身(" + TextBox1.Text + ")が含まれています。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox1.Text + "] は、その配合に自家製原材料が含まれるいずれかの階層において、[" + TextBox1.Text + "]が使用されています。", , "お知らせ(修正できません)")
                Exit Sub
            End If
        End If

        ' Slot 2 repeats the three checks of slot 1 against ComboBox2. Slots are checked in order
        ' from 1 to 15, so the first bad slot is the one reported and later slots are not
        ' examined.
        Dim ChkBuff2() As String = Split(ComboBox2.Text, ",")
        If ChkBuff2(0).Contains("J") Then
            If ChkBuff2(0) = TextBox21.Text Then
                MsgBox("自信と同じ自家製原材料を配合に含むことはできません。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox2.Text + "] は、自信と同じ自家製原材料です", , "お知らせ")
                Exit Sub
            End If
            ' JikaGenCheck is called for each J slot in turn. A "yes" from any slot ends the
            ' handler at once, so clearing the flags once at the top is enough.
            JikaGenCheck(ChkBuff2(0), TextBox21.Text)
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含むことができる階層は5階層までです。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox2.Text + "] を{" + TextBox1.Text + "]に配合すると、[" + TextBox1.Text + "]の配合に自家製原材料を含む階層が5階層より大きくなってしまいます。", , "お知らせ(修正できません)")
                Exit Sub
            End If
            If JGC_SelfContainCheck = "yes" Then
                MsgBox("配合された自家製原材料の配合のいずれかの階層に、修正を加えようとしている自家製原材料自身(" + TextBox1.Text + ")が含まれています。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox2.Text + "] は、その配合に自家製原材料が含まれるいずれかの階層において、[" + TextBox1.Text + "]が使用されています。", , "お知らせ(修正できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff3() As String = Split(ComboBox3.Text, ",")
        If ChkBuff3(0).Contains("J") Then
            If ChkBuff3(0) = TextBox21.Text Then
                MsgBox("自信と同じ自家製原材料を配合に含むことはできません。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox3.Text + "] は、自信と同じ自家製原材料です", , "お知らせ")
                Exit Sub
            End If
            JikaGenCheck(ChkBuff3(0), TextBox21.Text)
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含むことができる階層は5階層までです。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox3.Text + "] を{" + TextBox1.Text + "]に配合すると、[" + TextBox1.Text + "]の配合に自家製原材料を含む階層が5階層より大きくなってしまいます。", , "お知らせ(修正できません)")
                Exit Sub
            End If
            If JGC_SelfContainCheck = "yes" Then
                MsgBox("配合された自家製原材料の配合のいずれかの階層に、修正を加えようとしている自家製原材料自身(" + TextBox1.Text + "))が含まれています。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox3.Text + "] は、その配合に自家製原材料が含まれるいずれかの階層において、[" + TextBox1.Text + "]が使用されています。", , "お知らせ(修正できません)")
                Exit Sub
            End If
        End If

        ' Slots 4 onward copy slot 1's pattern, changing only the control names. A change to these
        ' rules has to be repeated in all fifteen blocks, and likewise in the pair, kind and Haigo
        ' code further down.
        Dim ChkBuff4() As String = Split(ComboBox4.Text, ",")
        If ChkBuff4(0).Contains("J") Then
            If ChkBuff4(0) = TextBox21.Text Then
                MsgBox("自信と同じ自家製原材料を配合に含むことはできません。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox4.Text + "] は、自信と同じ自家製原材料です", , "お知らせ")
                Exit Sub
            End If
            JikaGenCheck(ChkBuff4(0), TextBox21.Text)
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含むことができる階層は5階層までです。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox4.Text + "] を{" + TextBox1.Text + "]に配合すると、[" + TextBox1.Text + "]の配合に自家製原材料を含む階層が5階層より大きくなってしまいます。", , "お知らせ(修正できません)")
                Exit Sub
            End If
            If JGC_SelfContainCheck = "yes" Then
                MsgBox("配合された自家製原材料の配合のいずれかの階層に、修正を加えようとしている自家製原材料自身(" + TextBox1.Text + ")が含まれています。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox4.Text + "] は、その配合に自家製原材料が含まれるいずれかの階層において、[" + TextBox1.Text + "]が使用されています。", , "お知らせ(修正できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff5() As String = Split(ComboBox5.Text, ",")
        If ChkBuff5(0).Contains("J") Then
            If ChkBuff5(0) = TextBox21.Text Then
                MsgBox("自信と同じ自家製原材料を配合に含むことはできません。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox5.Text + "] は、自信と同じ自家製原材料です", , "お知らせ")
                Exit Sub
            End If
            JikaGenCheck(ChkBuff5(0), TextBox21.Text)
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含むことができる階層は5階層までです。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox5.Text + "] を{" + TextBox1.Text + "]に配合すると、[" + TextBox1.Text + "]の配合に自家製原材料を含む階層が5階層より大きくなってしまいます。", , "お知らせ(修正できません)")
                Exit Sub
            End If
            If JGC_SelfContainCheck = "yes" Then
                MsgBox("配合された自家製原材料の配合のいずれかの階層に、修正を加えようとしている自家製原材料自身(" + TextBox1.Text + ")が含まれています。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox5.Text + "] は、その配合に自家製原材料が含まれるいずれかの階層において、[" + TextBox1.Text + "]が使用されています。", , "お知らせ(修正できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff6() As String = Split(ComboBox6.Text, ",")
        If ChkBuff6(0).Contains("J") Then
            If ChkBuff6(0) = TextBox21.Text Then
                MsgBox("自信と同じ自家製原材料を配合に含むことはできません。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox6.Text + "] は、自信と同じ自家製原材料です", , "お知らせ")
                Exit Sub
            End If
            JikaGenCheck(ChkBuff6(0), TextBox21.Text)
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含むことができる階層は5階層までです。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox6.Text + "] を{" + TextBox1.Text + "]に配合すると、[" + TextBox1.Text + "]の配合に自家製原材料を含む階層が5階層より大きくなってしまいます。", , "お知らせ(修正できません)")
                Exit Sub
            End If
            If JGC_SelfContainCheck = "yes" Then
                MsgBox("配合された自家製原材料の配合のいずれかの階層に、修正を加えようとしている自家製原材料自身(" + TextBox1.Text + ")が含まれています。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox6.Text + "] は、その配合に自家製原材料が含まれるいずれかの階層において、[" + TextBox1.Text + "]が使用されています。", , "お知らせ(修正できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff7() As String = Split(ComboBox7.Text, ",")
        If ChkBuff7(0).Contains("J") Then
            If ChkBuff7(0) = TextBox21.Text Then
                MsgBox("自信と同じ自家製原材料を配合に含むことはできません。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox7.Text + "] は、自信と同じ自家製原材料です", , "お知らせ")
                Exit Sub
            End If
            JikaGenCheck(ChkBuff7(0), TextBox21.Text)
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含むことができる階層は5階層までです。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox7.Text + "] を{" + TextBox1.Text + "]に配合すると、[" + TextBox1.Text + "]の配合に自家製原材料を含む階層が5階層より大きくなってしまいます。", , "お知らせ(修正できません)")
                Exit Sub
            End If
            If JGC_SelfContainCheck = "yes" Then
                MsgBox("配合された自家製原材料の配合のいずれかの階層に、修正を加えようとしている自家製原材料自身(" + TextBox1.Text + ")が含まれています。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox7.Text + "] は、その配合に自家製原材料が含まれるいずれかの階層において、[" + TextBox1.Text + "]が使用されています。", , "お知らせ(修正できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff8() As String = Split(ComboBox8.Text, ",")
        If ChkBuff8(0).Contains("J") Then
            If ChkBuff8(0) = TextBox21.Text Then
                MsgBox("自信と同じ自家製原材料を配合に含むことはできません。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox8.Text + "] は、自信と同じ自家製原材料です", , "お知らせ")
                Exit Sub
            End If
            JikaGenCheck(ChkBuff8(0), TextBox21.Text)
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含むことができる階層は5階層までです。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox8.Text + "] を{" + TextBox1.Text + "]に配合すると、[" + TextBox1.Text + "]の配合に自家製原材料を含む階層が5階層より大きくなってしまいます。", , "お知らせ(修正できません)")
                Exit Sub
            End If
            If JGC_SelfContainCheck = "yes" Then
                MsgBox("配合された自家製原材料の配合のいずれかの階層に、修正を加えようとしている自家製原材料自身(" + TextBox1.Text + ")が含まれています。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox8.Text + "] は、その配合に自家製原材料が含まれるいずれかの階層において、[" + TextBox1.Text + "]が使用されています。", , "お知らせ(修正できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff9() As String = Split(ComboBox9.Text, ",")
        If ChkBuff9(0).Contains("J") Then
            If ChkBuff9(0) = TextBox21.Text Then
                MsgBox("自信と同じ自家製原材料を配合に含むことはできません。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox9.Text + "] は、自信と同じ自家製原材料です", , "お知らせ")
                Exit Sub
            End If
            JikaGenCheck(ChkBuff9(0), TextBox21.Text)
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含むことができる階層は5階層までです。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox9.Text + "] を{" + TextBox1.Text + "]に配合すると、[" + TextBox1.Text + "]の配合に自家製原材料を含む階層が5階層より大きくなってしまいます。", , "お知らせ(修正できません)")
                Exit Sub
            End If
            If JGC_SelfContainCheck = "yes" Then
                MsgBox("配合された自家製原材料の配合のいずれかの階層に、修正を加えようとしている自家製原材料自身(" + TextBox1.Text + ")が含まれています。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox9.Text + "] は、その配合に自家製原材料が含まれるいずれかの階層において、[" + TextBox1.Text + "]が使用されています。", , "お知らせ(修正できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff10() As String = Split(ComboBox10.Text, ",")
        If ChkBuff10(0).Contains("J") Then
            If ChkBuff10(0) = TextBox21.Text Then
                MsgBox("自信と同じ自家製原材料を配合に含むことはできません。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox10.Text + "] は、自信と同じ自家製原材料です", , "お知らせ")
                Exit Sub
            End If
            JikaGenCheck(ChkBuff10(0), TextBox21.Text)
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含むことができる階層は5階層までです。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox10.Text + "] を{" + TextBox1.Text + "]に配合すると、[" + TextBox1.Text + "]の配合に自家製原材料を含む階層が5階層より大きくなってしまいます。", , "お知らせ(修正できません)")
                Exit Sub
            End If
            If JGC_SelfContainCheck = "yes" Then
                MsgBox("配合された自家製原材料の配合のいずれかの階層に、修正を加えようとしている自家製原材料自身(" + TextBox1.Text + ")が含まれています。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox10.Text + "] は、その配合に自家製原材料が含まれるいずれかの階層において、[" + TextBox1.Text + "]が使用されています。", , "お知らせ(修正できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff11() As String = Split(ComboBox11.Text, ",")
        If ChkBuff11(0).Contains("J") Then
            If ChkBuff11(0) = TextBox21.Text Then
                MsgBox("自信と同じ自家製原材料を配合に含むことはできません。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox11.Text + "] は、自信と同じ自家製原材料です", , "お知らせ")
                Exit Sub
            End If
            JikaGenCheck(ChkBuff11(0), TextBox21.Text)
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含むことができる階層は5階層までです。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox11.Text + "] を{" + TextBox1.Text + "]に配合すると、[" + TextBox1.Text + "]の配合に自家製原材料を含む階層が5階層より大きくなってしまいます。", , "お知らせ(修正できません)")
                Exit Sub
            End If
            If JGC_SelfContainCheck = "yes" Then
                MsgBox("配合された自家製原材料の配合のいずれかの階層に、修正を加えようとしている自家製原材料自身(" + TextBox1.Text + ")が含まれています。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox11.Text + "] は、その配合に自家製原材料が含まれるいずれかの階層において、[" + TextBox1.Text + "]が使用されています。", , "お知らせ(修正できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff12() As String = Split(ComboBox12.Text, ",")
        If ChkBuff12(0).Contains("J") Then
            If ChkBuff12(0) = TextBox21.Text Then
                MsgBox("自信と同じ自家製原材料を配合に含むことはできません。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox12.Text + "] は、自信と同じ自家製原材料です", , "お知らせ1")
                Exit Sub
            End If
            JikaGenCheck(ChkBuff12(0), TextBox21.Text)
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含むことができる階層は5階層までです。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox12.Text + "] を{" + TextBox1.Text + "]に配合すると、[" + TextBox1.Text + "]の配合に自家製原材料を含む階層が5階層より大きくなってしまいます。", , "お知らせ(修正できません)")
                Exit Sub
            End If
            If JGC_SelfContainCheck = "yes" Then
                MsgBox("配合された自家製原材料の配合のいずれかの階層に、修正を加えようとしている自家製原材料自身(" + TextBox1.Text + ")が含まれています。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox12.Text + "] は、その配合に自家製原材料が含まれるいずれかの階層において、[" + TextBox1.Text + "]が使用されています。", , "お知らせ(修正できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff13() As String = Split(ComboBox13.Text, ",")
        If ChkBuff13(0).Contains("J") Then
            If ChkBuff13(0) = TextBox21.Text Then
                MsgBox("自信と同じ自家製原材料を配合に含むことはできません。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox13.Text + "] は、自信と同じ自家製原材料です", , "お知らせ")
                Exit Sub
            End If
            JikaGenCheck(ChkBuff13(0), TextBox21.Text)
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含むことができる階層は5階層までです。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox13.Text + "] を{" + TextBox1.Text + "]に配合すると、[" + TextBox1.Text + "]の配合に自家製原材料を含む階層が5階層より大きくなってしまいます。", , "お知らせ(修正できません)")
                Exit Sub
            End If
            If JGC_SelfContainCheck = "yes" Then
                MsgBox("配合された自家製原材料の配合のいずれかの階層に、修正を加えようとしている自家製原材料自身(" + TextBox1.Text + ")が含まれています。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox13.Text + "] は、その配合に自家製原材料が含まれるいずれかの階層において、[" + TextBox1.Text + "]が使用されています。", , "お知らせ(修正できません)")
                Exit Sub
            End If
        End If

        Dim ChkBuff14() As String = Split(ComboBox14.Text, ",")
        If ChkBuff14(0).Contains("J") Then
            If ChkBuff14(0) = TextBox21.Text Then
                MsgBox("自信と同じ自家製原材料を配合に含むことはできません。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox14.Text + "] は、自信と同じ自家製原材料です", , "お知らせ")
                Exit Sub
            End If
            JikaGenCheck(ChkBuff14(0), TextBox21.Text)
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含むことができる階層は5階層までです。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox14.Text + "] を{" + TextBox1.Text + "]に配合すると、[" + TextBox1.Text + "]の配合に自家製原材料を含む階層が5階層より大きくなってしまいます。", , "お知らせ(修正できません)")
                Exit Sub
            End If
            If JGC_SelfContainCheck = "yes" Then
                MsgBox("配合された自家製原材料の配合のいずれかの階層に、修正を加えようとしている自家製原材料自身(" + TextBox1.Text + ")が含まれています。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox14.Text + "] は、その配合に自家製原材料が含まれるいずれかの階層において、[" + TextBox1.Text + "]が使用されています。", , "お知らせ(修正できません)")
                Exit Sub
            End If
        End If

        ' Slot 15 is the last. ComboBox1 to ComboBox15 pair in order with the amount boxes
        ' TextBox5 to TextBox19 and the kind boxes HaigoKind1 to HaigoKind15, and the later checks
        ' and the Haigo builder rely on that pairing.
        Dim ChkBuff15() As String = Split(ComboBox15.Text, ",")
        If ChkBuff15(0).Contains("J") Then
            If ChkBuff15(0) = TextBox21.Text Then
                MsgBox("自信と同じ自家製原材料を配合に含むことはできません。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox15.Text + "] は、自信と同じ自家製原材料です", , "お知らせ")
                Exit Sub
            End If
            JikaGenCheck(ChkBuff15(0), TextBox21.Text)
            If JGC_atta = "yes" Then
                MsgBox("自家製原材料の配合に自家製原材料を含むことができる階層は5階層までです。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox15.Text + "] を{" + TextBox1.Text + "]に配合すると、[" + TextBox1.Text + "]の配合に自家製原材料を含む階層が5階層より大きくなってしまいます。", , "お知らせ(修正できません)")
                Exit Sub
            End If
            If JGC_SelfContainCheck = "yes" Then
                MsgBox("配合された自家製原材料の配合のいずれかの階層に、修正を加えようとしている自家製原材料自身(" + TextBox1.Text + ")が含まれています。" + vbCrLf + vbCrLf + _
                       "" + "[" + ComboBox15.Text + "] は、その配合に自家製原材料が含まれるいずれかの階層において、[" + TextBox1.Text + "]が使用されています。", , "お知らせ(修正できません)")
                Exit Sub
            End If
        End If

        ' With every slot accepted, Pre_JikaGenCheck checks the edited ID from the other side. Its
        ' message says the save would push one or more other registered house-made ingredients
        ' that use this one past five levels. It reports through the same JGC_atta flag, which
        ' cannot still be "yes" here because any earlier "yes" already ended the handler.
        Pre_JikaGenCheck(TextBox21.Text)
        If JGC_atta = "yes" Then
            MsgBox("この修正を行うと、他の登録済の自家製原材料の一つ以上について、その配合に含む自家製原材料の階層が5階層より多くなってしまうため、この修正はできません。", , "お知らせ")
            Exit Sub
        End If

        ' Validation only: this block changes control texts but reads and writes no file, so
        ' leaving from here keeps File6 as it was. Its Catch turns any conversion exception into a
        ' message.
        Try

            ' Name and category are the two required text fields. Blend slots may all be empty at
            ' this point; the rule that at least one entry must exist is enforced later, when
            ' Haigo is built.
            If TextBox1.Text = "" Then
                MsgBox("自家製原材料の名前は必ず入力してください。", , "お知らせ")
                Exit Sub
            End If

            If ComboBox29.Text = "" Then
                MsgBox("自家製原材料の分類は必ず入力してください。", , "お知らせ")
                Exit Sub
            End If

            ' File6 separates fields with commas, so a plain comma in a name or note would shift
            ' every later field of the record. Full-width commas keep the text readable and leave
            ' the record width unchanged.
            TextBox1.Text = Replace(TextBox1.Text, ",", "，")
            TextBox2.Text = Replace(TextBox2.Text, ",", "，")
            TextBox3.Text = Replace(TextBox3.Text, ",", "，")
            TextBox4.Text = Replace(TextBox4.Text, ",", "，")
            TextBox55.Text = Replace(TextBox55.Text, ",", "，")
            TextBox56.Text = Replace(TextBox56.Text, ",", "，")

            ' Inside Haigo, "<>" separates blend entries and "#" separates the parts of one entry,
            ' so both are also replaced with full-width forms in every text written to File6.
            TextBox1.Text = Replace(TextBox1.Text, "<>", "＜＞")
            TextBox2.Text = Replace(TextBox2.Text, "<>", "＜＞")
            TextBox3.Text = Replace(TextBox3.Text, "<>", "＜＞")
            TextBox4.Text = Replace(TextBox4.Text, "<>", "＜＞")
            TextBox55.Text = Replace(TextBox55.Text, "<>", "＜＞")
            TextBox56.Text = Replace(TextBox56.Text, "<>", "＜＞")

            TextBox1.Text = Replace(TextBox1.Text, "#", "＃")
            TextBox2.Text = Replace(TextBox2.Text, "#", "＃")
            TextBox3.Text = Replace(TextBox3.Text, "#", "＃")
            TextBox4.Text = Replace(TextBox4.Text, "#", "＃")
            TextBox55.Text = Replace(TextBox55.Text, "#", "＃")
            TextBox56.Text = Replace(TextBox56.Text, "#", "＃")

            ' The kind boxes go into Haigo entries, so they get the same three replacements as the
            ' text boxes.
            HaigoKind1.Text = Replace(HaigoKind1.Text, ",", "，")
            HaigoKind2.Text = Replace(HaigoKind2.Text, ",", "，")
            HaigoKind3.Text = Replace(HaigoKind3.Text, ",", "，")
            HaigoKind4.Text = Replace(HaigoKind4.Text, ",", "，")
            HaigoKind5.Text = Replace(HaigoKind5.Text, ",", "，")

            HaigoKind6.Text = Replace(HaigoKind6.Text, ",", "，")
            HaigoKind7.Text = Replace(HaigoKind7.Text, ",", "，")
            HaigoKind8.Text = Replace(HaigoKind8.Text, ",", "，")
            HaigoKind9.Text = Replace(HaigoKind9.Text, ",", "，")
            HaigoKind10.Text = Replace(HaigoKind10.Text, ",", "，")

            HaigoKind11.Text = Replace(HaigoKind11.Text, ",", "，")
            HaigoKind12.Text = Replace(HaigoKind12.Text, ",", "，")
            HaigoKind13.Text = Replace(HaigoKind13.Text, ",", "，")
            HaigoKind14.Text = Replace(HaigoKind14.Text, ",", "，")
            HaigoKind15.Text = Replace(HaigoKind15.Text, ",", "，")

            HaigoKind1.Text = Replace(HaigoKind1.Text, "<>", "＜＞")
            HaigoKind2.Text = Replace(HaigoKind2.Text, "<>", "＜＞")
            HaigoKind3.Text = Replace(HaigoKind3.Text, "<>", "＜＞")
            HaigoKind4.Text = Replace(HaigoKind4.Text, "<>", "＜＞")
            HaigoKind5.Text = Replace(HaigoKind5.Text, "<>", "＜＞")

            HaigoKind6.Text = Replace(HaigoKind6.Text, "<>", "＜＞")
            HaigoKind7.Text = Replace(HaigoKind7.Text, "<>", "＜＞")
            HaigoKind8.Text = Replace(HaigoKind8.Text, "<>", "＜＞")
            HaigoKind9.Text = Replace(HaigoKind9.Text, "<>", "＜＞")
            HaigoKind10.Text = Replace(HaigoKind10.Text, "<>", "＜＞")

            HaigoKind11.Text = Replace(HaigoKind11.Text, "<>", "＜＞")
            HaigoKind12.Text = Replace(HaigoKind12.Text, "<>", "＜＞")
            HaigoKind13.Text = Replace(HaigoKind13.Text, "<>", "＜＞")
            HaigoKind14.Text = Replace(HaigoKind14.Text, "<>", "＜＞")
            HaigoKind15.Text = Replace(HaigoKind15.Text, "<>", "＜＞")

            HaigoKind1.Text = Replace(HaigoKind1.Text, "#", "＃")
            HaigoKind2.Text = Replace(HaigoKind2.Text, "#", "＃")
            HaigoKind3.Text = Replace(HaigoKind3.Text, "#", "＃")
            HaigoKind4.Text = Replace(HaigoKind4.Text, "#", "＃")
            HaigoKind5.Text = Replace(HaigoKind5.Text, "#", "＃")

            HaigoKind6.Text = Replace(HaigoKind6.Text, "#", "＃")
            HaigoKind7.Text = Replace(HaigoKind7.Text, "#", "＃")
            HaigoKind8.Text = Replace(HaigoKind8.Text, "#", "＃")
            HaigoKind9.Text = Replace(HaigoKind9.Text, "#", "＃")
            HaigoKind10.Text = Replace(HaigoKind10.Text, "#", "＃")

            HaigoKind11.Text = Replace(HaigoKind11.Text, "#", "＃")
            HaigoKind12.Text = Replace(HaigoKind12.Text, "#", "＃")
            HaigoKind13.Text = Replace(HaigoKind13.Text, "#", "＃")
            HaigoKind14.Text = Replace(HaigoKind14.Text, "#", "＃")
            HaigoKind15.Text = Replace(HaigoKind15.Text, "#", "＃")

            ' ALLhaigoryo joins the sixteen numeric boxes, TextBox5 to TextBox20, into one string,
            ' so one character scan can reject signs, letters and spaces in all of them at once.
            Dim ALLhaigoryo As String = ""

            ALLhaigoryo = ALLhaigoryo + TextBox5.Text
            ALLhaigoryo = ALLhaigoryo + TextBox6.Text
            ALLhaigoryo = ALLhaigoryo + TextBox7.Text
            ALLhaigoryo = ALLhaigoryo + TextBox8.Text
            ALLhaigoryo = ALLhaigoryo + TextBox9.Text

            ALLhaigoryo = ALLhaigoryo + TextBox10.Text
            ALLhaigoryo = ALLhaigoryo + TextBox11.Text
            ALLhaigoryo = ALLhaigoryo + TextBox12.Text
            ALLhaigoryo = ALLhaigoryo + TextBox13.Text
            ALLhaigoryo = ALLhaigoryo + TextBox14.Text

            ALLhaigoryo = ALLhaigoryo + TextBox15.Text
            ALLhaigoryo = ALLhaigoryo + TextBox16.Text
            ALLhaigoryo = ALLhaigoryo + TextBox17.Text
            ALLhaigoryo = ALLhaigoryo + TextBox18.Text
            ALLhaigoryo = ALLhaigoryo + TextBox19.Text

            ALLhaigoryo = ALLhaigoryo + TextBox20.Text

            ' Both ASCII and full-width periods are removed so that decimals pass the digit test.
            ' For example, "12.5" and "3" join to "1253", which is all digits. "-2" keeps its
            ' minus sign and is rejected. "1.2.3" becomes "123" and passes here, leaving it to the
            ' IsNumeric checks below.
            ALLhaigoryo = Replace(ALLhaigoryo, ".", "")
            ALLhaigoryo = Replace(ALLhaigoryo, "．", "")

            ' When all sixteen boxes are empty the scan is skipped; TextBox20 is still required
            ' further down.
            If Not ALLhaigoryo = "" Then
                For Each c As Char In ALLhaigoryo.ToCharArray
                    If Not Char.IsDigit(c) Then
                        MessageBox.Show("配合量(%)などには0以上の数字以外は入力できません。また、分割重量と販売価格には0より大きい数字以外は入力できません", "お知らせ", MessageBoxButtons.OK)
                        Exit Sub
                    End If
                Next c
            End If

            ' IsNumeric catches what the digit scan lets through, such as several decimal points
            ' in one box. Each box is reported by its own text.
            If Not TextBox5.Text = "" And Not IsNumeric(TextBox5.Text) Then
                MessageBox.Show(TextBox5.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox6.Text = "" And Not IsNumeric(TextBox6.Text) Then
                MessageBox.Show(TextBox6.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox7.Text = "" And Not IsNumeric(TextBox7.Text) Then
                MessageBox.Show(TextBox7.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox8.Text = "" And Not IsNumeric(TextBox8.Text) Then
                MessageBox.Show(TextBox8.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox9.Text = "" And Not IsNumeric(TextBox9.Text) Then
                MessageBox.Show(TextBox9.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox10.Text = "" And Not IsNumeric(TextBox10.Text) Then
                MessageBox.Show(TextBox10.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox11.Text = "" And Not IsNumeric(TextBox11.Text) Then
                MessageBox.Show(TextBox11.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox12.Text = "" And Not IsNumeric(TextBox12.Text) Then
                MessageBox.Show(TextBox12.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox13.Text = "" And Not IsNumeric(TextBox13.Text) Then
                MessageBox.Show(TextBox13.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox14.Text = "" And Not IsNumeric(TextBox14.Text) Then
                MessageBox.Show(TextBox14.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox15.Text = "" And Not IsNumeric(TextBox15.Text) Then
                MessageBox.Show(TextBox15.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox16.Text = "" And Not IsNumeric(TextBox16.Text) Then
                MessageBox.Show(TextBox16.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox17.Text = "" And Not IsNumeric(TextBox17.Text) Then
                MessageBox.Show(TextBox17.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox18.Text = "" And Not IsNumeric(TextBox18.Text) Then
                MessageBox.Show(TextBox18.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox19.Text = "" And Not IsNumeric(TextBox19.Text) Then
                MessageBox.Show(TextBox19.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If Not TextBox20.Text = "" And Not IsNumeric(TextBox20.Text) Then
                MessageBox.Show(TextBox20.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The finished-weight ratio in TextBox20 is the only required number. It is later
            ' passed to JikaGenKeisan as a Decimal.
            If TextBox20.Text = "" Then
                MessageBox.Show("仕上り重量比は、必ず入力してください。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The range is 1 to 100 inclusive: "1" and "100" pass, while "0.5" and "100.5" are
            ' rejected.
            If CDbl(TextBox20.Text) > 100 Or CDbl(TextBox20.Text) < 1 Then
                MessageBox.Show("仕上り重量比は、1以上100以下の数字でなくてはなりません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' And binds tighter than Or, so this reads as (material set and amount empty) or
            ' (material empty and amount set). A slot must have both or neither.
            If ComboBox1.Text <> "" And TextBox5.Text = "" Or ComboBox1.Text = "" And TextBox5.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox2.Text <> "" And TextBox6.Text = "" Or ComboBox2.Text = "" And TextBox6.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox3.Text <> "" And TextBox7.Text = "" Or ComboBox3.Text = "" And TextBox7.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox4.Text <> "" And TextBox8.Text = "" Or ComboBox4.Text = "" And TextBox8.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox5.Text <> "" And TextBox9.Text = "" Or ComboBox5.Text = "" And TextBox9.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox6.Text <> "" And TextBox10.Text = "" Or ComboBox6.Text = "" And TextBox10.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox7.Text <> "" And TextBox11.Text = "" Or ComboBox7.Text = "" And TextBox11.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox8.Text <> "" And TextBox12.Text = "" Or ComboBox8.Text = "" And TextBox12.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox9.Text <> "" And TextBox13.Text = "" Or ComboBox9.Text = "" And TextBox13.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox10.Text <> "" And TextBox14.Text = "" Or ComboBox10.Text = "" And TextBox14.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox11.Text <> "" And TextBox15.Text = "" Or ComboBox11.Text = "" And TextBox15.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox12.Text <> "" And TextBox16.Text = "" Or ComboBox12.Text = "" And TextBox16.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox13.Text <> "" And TextBox17.Text = "" Or ComboBox13.Text = "" And TextBox17.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox14.Text <> "" And TextBox18.Text = "" Or ComboBox14.Text = "" And TextBox18.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox15.Text <> "" And TextBox19.Text = "" Or ComboBox15.Text = "" And TextBox19.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' A kind may only be given in a slot that names a material. Together with the pair
            ' check above, this means a kind never stands without an amount.
            If ComboBox1.Text = "" And HaigoKind1.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox2.Text = "" And HaigoKind2.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox3.Text = "" And HaigoKind3.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox4.Text = "" And HaigoKind4.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox5.Text = "" And HaigoKind5.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox6.Text = "" And HaigoKind6.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox7.Text = "" And HaigoKind7.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox8.Text = "" And HaigoKind8.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox9.Text = "" And HaigoKind9.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox10.Text = "" And HaigoKind10.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox11.Text = "" And HaigoKind11.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox12.Text = "" And HaigoKind12.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox13.Text = "" And HaigoKind13.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox14.Text = "" And HaigoKind14.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox15.Text = "" And HaigoKind15.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' CDbl on each filled amount box throws for any text it cannot convert, and the Catch
            ' below shows that exception's message. The converted value itself is not kept.
            If Not TextBox5.Text = "" Then
                Dim Check As Double = CDbl(TextBox5.Text)
            End If
            If Not TextBox6.Text = "" Then
                Dim Check As Double = CDbl(TextBox6.Text)
            End If
            If Not TextBox7.Text = "" Then
                Dim Check As Double = CDbl(TextBox7.Text)
            End If
            If Not TextBox8.Text = "" Then
                Dim Check As Double = CDbl(TextBox8.Text)
            End If
            If Not TextBox9.Text = "" Then
                Dim Check As Double = CDbl(TextBox9.Text)
            End If

            If Not TextBox10.Text = "" Then
                Dim Check As Double = CDbl(TextBox10.Text)
            End If
            If Not TextBox11.Text = "" Then
                Dim Check As Double = CDbl(TextBox11.Text)
            End If
            If Not TextBox12.Text = "" Then
                Dim Check As Double = CDbl(TextBox12.Text)
            End If
            If Not TextBox13.Text = "" Then
                Dim Check As Double = CDbl(TextBox13.Text)
            End If
            If Not TextBox14.Text = "" Then
                Dim Check As Double = CDbl(TextBox14.Text)
            End If

            If Not TextBox15.Text = "" Then
                Dim Check As Double = CDbl(TextBox15.Text)
            End If
            If Not TextBox16.Text = "" Then
                Dim Check As Double = CDbl(TextBox16.Text)
            End If
            If Not TextBox17.Text = "" Then
                Dim Check As Double = CDbl(TextBox17.Text)
            End If
            If Not TextBox18.Text = "" Then
                Dim Check As Double = CDbl(TextBox18.Text)
            End If
            If Not TextBox19.Text = "" Then
                Dim Check As Double = CDbl(TextBox19.Text)
            End If

        Catch ex As Exception
            ' Any exception in the validation block ends the save here, before the data folder or
            ' File6 is touched.
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Try

            ' Dir is the data folder; the IngImage folder under it holds the pictures handled
            ' below.
            If Not My.Computer.FileSystem.DirectoryExists(Dir) Then
                My.Computer.FileSystem.CreateDirectory(Dir)
            End If

            ' NewFileText collects the whole new File6 text, and Attayo becomes "a" once the record's ID
            ' is found.
            NewFileText = ""
            Attayo = ""

            ' All the code that writes data sits inside this test, so when File6 does not exist
            ' the handler ends without saving or showing a message.
            If My.Computer.FileSystem.FileExists(File6) Then

                'データの存在を確認する
                Try
                    ' This first pass confirms that the edited ID is still in File6 before
                    ' anything is rebuilt. The message shown when it is missing says the data has
                    ' already been deleted.
                    FileOpen(3, File6, OpenMode.Input)
                    Do Until EOF(3) = True
                        PreStrBuff = LineInput(3)
                        Dim RecordFields As String() = Split(PreStrBuff, ",")
                        If RecordFields(0) = TextBox21.Text Then
                            ' Once Attayo is set it stays "a", so the scan keeps reading to the
                            ' end of the file even after a match.
                            Attayo = "a"
                        End If
                    Loop
                    If Attayo <> "a" Then
                        MsgBox("処理しようとしているデータはすでに削除されています。", , "お知らせ")
                        Exit Sub
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    ' Finally closes file number 3 on every path, including the Exit Sub inside
                    ' the Try, so the handle is released before File6 is opened again below.
                    FileClose(3)
                End Try

                Try
                    ' Haigo is shared state and is rebuilt from scratch on each click. Only
                    ' non-empty combo boxes add an entry.
                    Haigo = ""
                    If ComboBox1.Text <> "" Then
                        Dim S1() As String = Split(ComboBox1.Text, ",")
                        If S1(0).Contains("J") Then
                            ' House-made entries are listed with JikaAddWord appended to the name
                            ' (the same form is rebuilt for SelectThing below), so the suffix is cut off to
                            ' store the bare name. A name shorter than the suffix throws, and so
                            ' does a text with no comma, where S1(1) does not exist. Either case
                            ' is reported by the Catch below before File6 is written.
                            S1(1) = S1(1).Remove(S1(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                        End If
                        ' Each entry is ID#name#amount#kind followed by five more '#', giving nine
                        ' '#'-separated parts of which the last five are empty. For example,
                        ' "G12,Flour" with amount "40" and no kind gives "G12#Flour#40######".
                        ' Slot 1 adds no "<>" prefix.
                        Haigo += S1(0) + "#" + S1(1) + "#" + TextBox5.Text + "#" + HaigoKind1.Text + "#" + "#" + "#" + "#" + "#"
                    End If
                    If ComboBox2.Text <> "" Then
                        Dim S2() As String = Split(ComboBox2.Text, ",")
                        If S2(0).Contains("J") Then
                            S2(1) = S2(1).Remove(S2(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                        End If
                        ' Later slots add a "<>" prefix, so entries join as entry1<>entry2. When
                        ' slot 1 is empty this leaves a leading "<>", which the step after the
                        ' slots removes.
                        Haigo += "<>" + S2(0) + "#" + S2(1) + "#" + TextBox6.Text + "#" + HaigoKind2.Text + "#" + "#" + "#" + "#" + "#"
                    End If
                    If ComboBox3.Text <> "" Then
                        Dim S3() As String = Split(ComboBox3.Text, ",")
                        If S3(0).Contains("J") Then
                            S3(1) = S3(1).Remove(S3(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                        End If
                        Haigo += "<>" + S3(0) + "#" + S3(1) + "#" + TextBox7.Text + "#" + HaigoKind3.Text + "#" + "#" + "#" + "#" + "#"
                    End If
                    If ComboBox4.Text <> "" Then
                        Dim S4() As String = Split(ComboBox4.Text, ",")
                        If S4(0).Contains("J") Then
                            S4(1) = S4(1).Remove(S4(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                        End If
                        Haigo += "<>" + S4(0) + "#" + S4(1) + "#" + TextBox8.Text + "#" + HaigoKind4.Text + "#" + "#" + "#" + "#" + "#"
                    End If
                    If ComboBox5.Text <> "" Then
                        Dim S5() As String = Split(ComboBox5.Text, ",")
                        If S5(0).Contains("J") Then
                            S5(1) = S5(1).Remove(S5(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                        End If
                        Haigo += "<>" + S5(0) + "#" + S5(1) + "#" + TextBox9.Text + "#" + HaigoKind5.Text + "#" + "#" + "#" + "#" + "#"
                    End If


                    ' S1 to S5 are declared again inside each If block. VB block scoping makes
                    ' each one a new local, so the repeated names do not clash.
                    If ComboBox6.Text <> "" Then
                        Dim S1() As String = Split(ComboBox6.Text, ",")
                        If S1(0).Contains("J") Then
                            S1(1) = S1(1).Remove(S1(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                        End If
                        Haigo += "<>" + S1(0) + "#" + S1(1) + "#" + TextBox10.Text + "#" + HaigoKind6.Text + "#" + "#" + "#" + "#" + "#"
                    End If
                    If ComboBox7.Text <> "" Then
                        Dim S2() As String = Split(ComboBox7.Text, ",")
                        If S2(0).Contains("J") Then
                            S2(1) = S2(1).Remove(S2(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                        End If
                        Haigo += "<>" + S2(0) + "#" + S2(1) + "#" + TextBox11.Text + "#" + HaigoKind7.Text + "#" + "#" + "#" + "#" + "#"
                    End If
                    If ComboBox8.Text <> "" Then
                        Dim S3() As String = Split(ComboBox8.Text, ",")
                        If S3(0).Contains("J") Then
                            S3(1) = S3(1).Remove(S3(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                        End If
                        Haigo += "<>" + S3(0) + "#" + S3(1) + "#" + TextBox12.Text + "#" + HaigoKind8.Text + "#" + "#" + "#" + "#" + "#"
                    End If
                    If ComboBox9.Text <> "" Then
                        Dim S4() As String = Split(ComboBox9.Text, ",")
                        If S4(0).Contains("J") Then
                            S4(1) = S4(1).Remove(S4(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                        End If
                        Haigo += "<>" + S4(0) + "#" + S4(1) + "#" + TextBox13.Text + "#" + HaigoKind9.Text + "#" + "#" + "#" + "#" + "#"
                    End If
                    If ComboBox10.Text <> "" Then
                        Dim S5() As String = Split(ComboBox10.Text, ",")
                        If S5(0).Contains("J") Then
                            S5(1) = S5(1).Remove(S5(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                        End If
                        Haigo += "<>" + S5(0) + "#" + S5(1) + "#" + TextBox14.Text + "#" + HaigoKind10.Text + "#" + "#" + "#" + "#" + "#"
                    End If

                    If ComboBox11.Text <> "" Then
                        Dim S1() As String = Split(ComboBox11.Text, ",")
                        If S1(0).Contains("J") Then
                            S1(1) = S1(1).Remove(S1(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                        End If
                        Haigo += "<>" + S1(0) + "#" + S1(1) + "#" + TextBox15.Text + "#" + HaigoKind11.Text + "#" + "#" + "#" + "#" + "#"
                    End If
                    If ComboBox12.Text <> "" Then
                        Dim S2() As String = Split(ComboBox12.Text, ",")
                        If S2(0).Contains("J") Then
                            S2(1) = S2(1).Remove(S2(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                        End If
                        Haigo += "<>" + S2(0) + "#" + S2(1) + "#" + TextBox16.Text + "#" + HaigoKind12.Text + "#" + "#" + "#" + "#" + "#"
                    End If
                    If ComboBox13.Text <> "" Then
                        Dim S3() As String = Split(ComboBox13.Text, ",")
                        If S3(0).Contains("J") Then
                            S3(1) = S3(1).Remove(S3(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                        End If
                        Haigo += "<>" + S3(0) + "#" + S3(1) + "#" + TextBox17.Text + "#" + HaigoKind13.Text + "#" + "#" + "#" + "#" + "#"
                    End If
                    If ComboBox14.Text <> "" Then
                        Dim S4() As String = Split(ComboBox14.Text, ",")
                        If S4(0).Contains("J") Then
                            S4(1) = S4(1).Remove(S4(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                        End If
                        Haigo += "<>" + S4(0) + "#" + S4(1) + "#" + TextBox18.Text + "#" + HaigoKind14.Text + "#" + "#" + "#" + "#" + "#"
                    End If
                    If ComboBox15.Text <> "" Then
                        Dim S5() As String = Split(ComboBox15.Text, ",")
                        If S5(0).Contains("J") Then
                            S5(1) = S5(1).Remove(S5(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                        End If
                        Haigo += "<>" + S5(0) + "#" + S5(1) + "#" + TextBox19.Text + "#" + HaigoKind15.Text + "#" + "#" + "#" + "#" + "#"
                    End If

                    ' Line breaks in the four multi-line note boxes are turned into "<br>" so that
                    ' each record stays on one File6 line, which the vbCrLf split below depends
                    ' on.
                    TextBox3.Text = Replace(TextBox3.Text, vbCrLf, "<br>")
                    TextBox4.Text = Replace(TextBox4.Text, vbCrLf, "<br>")
                    TextBox55.Text = Replace(TextBox55.Text, vbCrLf, "<br>")
                    TextBox56.Text = Replace(TextBox56.Text, vbCrLf, "<br>")

                    ' CRLF pairs are replaced first, so "a", CRLF, "b" becomes "a<br>b" rather
                    ' than "a<br><br>b". The lone CR and lone LF passes then catch breaks entered
                    ' in other forms.
                    TextBox3.Text = Replace(TextBox3.Text, vbCr, "<br>")
                    TextBox4.Text = Replace(TextBox4.Text, vbCr, "<br>")
                    TextBox55.Text = Replace(TextBox55.Text, vbCr, "<br>")
                    TextBox56.Text = Replace(TextBox56.Text, vbCr, "<br>")

                    TextBox3.Text = Replace(TextBox3.Text, vbLf, "<br>")
                    TextBox4.Text = Replace(TextBox4.Text, vbLf, "<br>")
                    TextBox55.Text = Replace(TextBox55.Text, vbLf, "<br>")
                    TextBox56.Text = Replace(TextBox56.Text, vbLf, "<br>")

                    ' The one-entry minimum is enforced here, after all fifteen slots have been
                    ' read into Haigo.
                    If Haigo = "" Then
                        MsgBox("配合(生地)の材料がひとつも入力されていません。" + vbCrLf + vbCrLf + "配合(生地)の材料は、ひとつ以上入力されていないと、製品の登録はできません。", , "お知らせ")
                        Exit Sub
                    End If

                    If Haigo <> "" Then
                        ' Example: when only ComboBox2 and ComboBox4 are filled, Haigo is
                        ' "<>e2<>e4", which becomes "e2<>e4". Splitting on "<>" then gives no
                        ' empty first entry.
                        If Haigo.Substring(0, 2) = "<>" Then
                            Haigo = Haigo.Remove(0, 2)
                        End If
                    End If

                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try

                'パーセントかグラムフラグのセット
                Try
                    ' PERORG records whether the amounts are percentages or grams. It is "" when
                    ' neither radio button is checked, and that empty value is written to field 12
                    ' as it is.
                    If RadioButton1.Checked Then
                        PERORG = "%"
                    ElseIf RadioButton2.Checked Then
                        PERORG = "g"
                    Else
                        PERORG = ""
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try

                ' Rewrite, OldID and OldName are filled while the records are scanned. After File6
                ' is saved they decide whether the rename pass runs and which ID#name pair it
                ' searches for.
                Dim Rewrite As String = "no"
                Dim OldID As String = ""

                ' seihin2 collects the renamed File2 text during that pass.
                Dim seihin2 As String = ""
                Dim OldName As String = ""

                Try
                    Dim str As String = ""
                    ' The whole file is read as Shift_JIS into one string. File6 is rewritten only
                    ' after every line has been turned into NewFileText.
                    Dim sr As New System.IO.StreamReader(File6, System.Text.Encoding.GetEncoding("shift_jis"))
                    str = sr.ReadToEnd()
                    sr.Close()

                    Dim er1() As String = Split(str, vbCrLf)
                    Dim str1 As String = ""

                    For Each str1 In er1

                        ' The text is split on vbCrLf, so the empty element after the final line
                        ' break ends the loop. An empty line earlier in the file also ends it, and
                        ' the records after it are not carried into NewFileText.
                        If str1 = "" Then
                            Exit For
                        End If

                        Dim RecordFields As String() = Split(str1, ",")

                        ' Only the line whose ID matches TextBox21 is rebuilt from the form. If
                        ' the ID appeared on more than one line, each match would be rebuilt and
                        ' each would overwrite OldID and OldName.
                        If RecordFields(0) = TextBox21.Text Then

                            ' Both conditions are already settled by the validation above: Haigo
                            ' is not empty, and TextBox20 holds a number from 1 to 100.
                            If Not Haigo = "" Then
                                If TextBox20.Text = "" Then
                                    TextBox20.Text = "100"
                                End If
                                ' JikaGenKeisan gets the blend and the ratio as a Decimal. It runs
                                ' before the record line is assembled, so any values it leaves in
                                ' the shared StShow fields are the ones written to fields 10 to
                                ' 34.
                                JikaGenKeisan(Haigo, CDec(TextBox20.Text))
                            End If

                            Dim ImgW As String
                            Dim ImgH As String
                            Dim ImgExt As String

                            ' A non-empty TextBox25 means a new picture path was given. In that
                            ' case the width, height and extension come from TextBox22 to
                            ' TextBox24; otherwise fields 7 to 9 of the stored record are kept.
                            If Not TextBox25.Text = "" Then

                                ImgW = TextBox22.Text
                                ImgH = TextBox23.Text
                                ImgExt = TextBox24.Text

                            Else

                                ImgW = RecordFields(7)
                                ImgH = RecordFields(8)
                                ImgExt = RecordFields(9)

                            End If

                            ' With no picture shown, the stored file is sent to the Recycle Bin
                            ' and the three picture fields are cleared. That file's name is the ID
                            ' followed directly by the stored extension in field 9. If the file is
                            ' not found, the values from fields 7 to 9 stay as they are.
                            If PictureBox1.Image Is Nothing Then
                                If My.Computer.FileSystem.FileExists(Dir + "\IngImage\" + RecordFields(0) + RecordFields(9)) Then
                                    My.Computer.FileSystem.DeleteFile(Dir + "\IngImage\" + RecordFields(0) + RecordFields(9), Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                                    ImgW = ""
                                    ImgH = ""
                                    ImgExt = ""
                                End If
                            End If

                            ' A new image path in TextBox25 replaces the stored picture. The
                            ' existing target file goes to the Recycle Bin first because CopyFile
                            ' without the overwrite flag throws when the destination exists. These
                            ' picture changes happen while NewFileText is still being built, before File6
                            ' is rewritten, so a later failure leaves the picture changed while
                            ' the record is not.
                            If Not TextBox25.Text = "" Then
                                If My.Computer.FileSystem.FileExists(Dir + "\IngImage\" + RecordFields(0) + TextBox24.Text) Then
                                    My.Computer.FileSystem.DeleteFile(Dir + "\IngImage\" + RecordFields(0) + TextBox24.Text, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                                End If
                                My.Computer.FileSystem.CopyFile(TextBox25.Text, Dir + "\IngImage\" + RecordFields(0) + TextBox24.Text)
                            End If

                            ' The rebuilt line has 44 comma fields, the same width as the copied
                            ' lines. Fields 0 to 9 are ID, name, TextBox2 to TextBox4, Haigo,
                            ' TextBox56 and the picture; 10 is StShowGenka1; 11 is "1000"; 12 is
                            ' PERORG; 13 is the category; 14 is TextBox55. Fields 15 to 32 are
                            ' nine StShow values, each followed by "1000". Field 33 is TextBox20,
                            ' 34 is StShowDai2Genka1, 35 to 42 are empty, and 43 is the fixed
                            ' marker text.
                            NewFileText += RecordFields(0) + "," + TextBox1.Text + "," + TextBox2.Text + "," + TextBox3.Text + "," + TextBox4.Text + "," + Haigo + "," + TextBox56.Text + "," + ImgW + "," + ImgH + "," + ImgExt + "," + StShowGenka1 + "," + "1000" + "," + PERORG + "," + ComboBox29.Text + "," + TextBox55.Text + "," + StShowCalory1 + "," + "1000" + "," + StShowFat1 + "," + "1000" + "," + StShowSeni1 + "," + "1000" + "," + StShowShio1 + "," + "1000" + "," + StShowTanpaku1 + "," + "1000" + "," + StShowTansui1 + "," + "1000" + "," + StShowYobi11 + "," + "1000" + "," + StShowYobi21 + "," + "1000" + "," + StShowYobi31 + "," + "1000" + "," + TextBox20.Text + "," + StShowDai2Genka1 + "," + "," + "," + "," + "," + "," + "," + "," + ",削除厳禁" + vbCrLf

                            ' OldID equals TextBox21 because of the match above. The ID never
                            ' changes on edit, so the rename pass only swaps the name part of each
                            ' ID#name pair.
                            OldID = RecordFields(0)
                            OldName = RecordFields(1)

                            ' A changed name triggers the rename pass after File6 is saved;
                            ' OldID and OldName keep the old ID and name pair to search for.
                            If OldName <> TextBox1.Text Then
                                Rewrite = "yes"
                            End If

                        Else
                            ' Fields 0 to 42 are copied and the fixed marker is appended as field
                            ' 43, so anything after field 42 in the old line is replaced by the
                            ' marker. A line with fewer than 43 fields throws
                            ' IndexOutOfRangeException here; the Catch below shows it before File6
                            ' is written.
                            NewFileText += RecordFields(0) + "," + RecordFields(1) + "," + RecordFields(2) + "," + RecordFields(3) + "," + RecordFields(4) + "," + RecordFields(5) + "," + RecordFields(6) + "," + RecordFields(7) + "," + RecordFields(8) + "," + RecordFields(9) + "," + RecordFields(10) + "," + RecordFields(11) + "," + RecordFields(12) + "," + RecordFields(13) + "," + RecordFields(14) + "," + RecordFields(15) + "," + RecordFields(16) + "," + RecordFields(17) + "," + RecordFields(18) + "," + RecordFields(19) + "," + RecordFields(20) + "," + RecordFields(21) + "," + RecordFields(22) + "," + RecordFields(23) + "," + RecordFields(24) + "," + RecordFields(25) + "," + RecordFields(26) + "," + RecordFields(27) + "," + RecordFields(28) + "," + RecordFields(29) + "," + RecordFields(30) + "," + RecordFields(31) + "," + RecordFields(32) + "," + RecordFields(33) + "," + RecordFields(34) + "," + RecordFields(35) + "," + RecordFields(36) + "," + RecordFields(37) + "," + RecordFields(38) + "," + RecordFields(39) + "," + RecordFields(40) + "," + RecordFields(41) + "," + RecordFields(42) + ",削除厳禁" + vbCrLf
                        End If

                    Next

                    ' The "<br>" tokens are turned back into CRLF so the note boxes show normal
                    ' line breaks again once their text has been captured in NewFileText.
                    TextBox3.Text = Replace(TextBox3.Text, "<br>", vbCrLf)
                    TextBox4.Text = Replace(TextBox4.Text, "<br>", vbCrLf)
                    TextBox55.Text = Replace(TextBox55.Text, "<br>", vbCrLf)
                    TextBox56.Text = Replace(TextBox56.Text, "<br>", vbCrLf)

                Catch ex As Exception
                    ' An exception while reading or rebuilding ends the save here, before the
                    ' write below, so File6 keeps its earlier content.
                    MsgBox(ex.Message)
                    Exit Sub
                End Try

                Try
                    ' OpenMode.Output truncates File6 and Print writes NewFileText as it is. NewFileText already
                    ' ends each record with vbCrLf, so no extra line break is added.
                    FileOpen(2, File6, OpenMode.Output)
                    Print(2, NewFileText)

                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    FileClose(2)
                End Try


                ' The rename pass runs only when the name changed and File2 exists. File6 is part
                ' of the pass because other house-made ingredients can list this one in their
                ' blends.
                If My.Computer.FileSystem.FileExists(File2) And Rewrite = "yes" Then
                    Try

                        Dim After_touroku As String = ""

                        Try

                            ' File2 is read line by line. LineInput drops the line ending, so
                            ' vbCrLf is added back for each line while seihin2 is collected.
                            FileOpen(7, File2, OpenMode.Input)

                            Do While EOF(7) = False

                                StrBuff = LineInput(7)
                                ' The search text is OldID#OldName, the same ID#name shape used in
                                ' Haigo entries. For example, renaming Cream to Custard turns
                                ' "J3#Cream" into "J3#Custard"; the ID part stays the same because
                                ' TextBox21 equals OldID.
                                StrBuff = Replace(StrBuff, OldID + "#" + OldName, TextBox21.Text + "#" + TextBox1.Text)

                                seihin2 = seihin2 + StrBuff + vbCrLf

                            Loop

                        Catch ex As Exception
                            MsgBox(ex.Message)
                            Exit Sub

                        Finally
                            ' File number 7 is closed on the Exit Sub path too, before File6 is
                            ' opened under number 72.
                            FileClose(7)

                        End Try

                        Try

                            ' File6 is read again only after the File6 write above, so the renamed
                            ' text still holds this edit. Reading it before that write and saving
                            ' below would put the old record back.
                            FileOpen(72, File6, OpenMode.Input)

                            Do While EOF(72) = False

                                ' The same replacement is applied to the File6 just saved, so
                                ' every blend that uses the edited item picks up the new name in
                                ' one write.
                                StrBuff = LineInput(72)
                                StrBuff = Replace(StrBuff, OldID + "#" + OldName, TextBox21.Text + "#" + TextBox1.Text)

                                After_touroku = After_touroku + StrBuff + vbCrLf

                            Loop

                        Catch ex As Exception
                            MsgBox(ex.Message)
                            Exit Sub

                        Finally
                            FileClose(72)

                        End Try

                        Try

                            ' Both files are fully read before either is written, so a read error
                            ' above leaves File2 and File6 as they were after the first File6 save.
                            FileOpen(6, File2, OpenMode.Output)
                            ' Output mode empties File2 before Print writes seihin2. Print adds no
                            ' line break of its own, so the file ends with the last vbCrLf
                            ' collected above.
                            Print(6, seihin2)

                        Catch ex As Exception
                            MsgBox(ex.Message)
                            Exit Sub

                        Finally
                            FileClose(6)

                        End Try

                        Try

                            ' File6 is written a second time, now from After_touroku. If the File2
                            ' write above failed, this step never runs and File6 keeps the version
                            ' without the name replacement.
                            FileOpen(62, File6, OpenMode.Output)
                            Print(62, After_touroku)

                        Catch ex As Exception
                            MsgBox(ex.Message)
                            Exit Sub

                        Finally
                            FileClose(62)

                        End Try

                        ' The message appears only after both rewrites have succeeded, because any
                        ' failure above has already left the handler.
                        MsgBox("自家製原材料名が変更されましたので、すでに登録されている製品、自家製原材料で、この自家製原材料が使用されているものについては、当該自家製原材料名をすべて書きかえました。", MsgBoxStyle.Information, "お知らせ")

                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try

                End If

                Try

                    ' JikaGenKeisan_WhenJikaGenChanged gets the edited ID only after File6 has
                    ' been written, along with File2 when the name changed, so anything it reads
                    ' from disk already includes this edit.
                    JikaGenKeisan_WhenJikaGenChanged(TextBox21.Text)

                    MsgBox("修正しました。", MsgBoxStyle.Information, "お知らせ")

                    ' SelectThing rebuilds the list text as ID, comma, name and JikaAddWord. This
                    ' is the same shape from which the slot code above strips JikaAddWord, so the
                    ' edited item can be found again under its current name.
                    Dim SelectThing As String = TextBox21.Text + "," + TextBox1.Text + JikaAddWord

                    Genzairyo_Load()
                    Form1.ListBox2.SelectedItem = SelectThing

                    ' Form3 and Form7 are reset through Shokika only when they are visible; hidden
                    ' forms are left as they are.
                    If Form3.Visible Then
                        Form3.Shokika()
                    End If
                    If Form7.Visible Then
                        Form7.Shokika()
                    End If

                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try

            End If
        Catch ex As Exception
            ' The outer Catch ends the handler on anything the inner blocks do not catch, such as
            ' a failure while creating the data folder.
            MsgBox(ex.Message)
            Return
        End Try
    End Sub

End Class
