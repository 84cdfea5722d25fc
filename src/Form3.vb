' Declares the controls and per-instance state of a Windows Forms window, Form3, which derives
' from Form. The DesignerGenerated attribute marks the class as maintained by the Windows Forms
' designer. Because the class is Partial, it merges with any other Partial Form3 declaration in
' the assembly into one class, so handlers written there share these fields. The controls are held
' in Friend WithEvents fields. The String, Boolean and Integer fields after them are private state
' on each instance: a new Form3 starts with the strings as Nothing, the resize flag False and the
' resize start position 0.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is Friend WithEvents, so a method with a Handles clause naming the field
    ''' is wired to whichever control the field currently holds. Assigning a different instance
    ''' moves those handlers to it, and assigning Nothing detaches them, so replace controls only by
    ''' assigning the field.
    ''' </summary>
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBox24 As TextBox
    Friend WithEvents TextBox23 As TextBox
    Friend WithEvents TextBox22 As TextBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents TextBox21 As TextBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox20 As TextBox
    Friend WithEvents TextBox19 As TextBox
    Friend WithEvents TextBox18 As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents TextBox11 As TextBox
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents TextBox12 As TextBox
    Friend WithEvents TextBox17 As TextBox
    Friend WithEvents TextBox16 As TextBox
    Friend WithEvents TextBox15 As TextBox
    ''' <summary>
    ''' OpenFileDialog1 is a component, not a control drawn on the form; it appears only when
    ''' ShowDialog is called, and its FileName should be read only after that call returns
    ''' DialogResult.OK.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents TextBox14 As TextBox
    Friend WithEvents TextBox13 As TextBox
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBox15 As ComboBox
    Friend WithEvents ComboBox14 As ComboBox
    Friend WithEvents ComboBox13 As ComboBox
    Friend WithEvents ComboBox12 As ComboBox
    Friend WithEvents ComboBox11 As ComboBox
    Friend WithEvents ComboBox10 As ComboBox
    Friend WithEvents ComboBox9 As ComboBox
    Friend WithEvents ComboBox8 As ComboBox
    Friend WithEvents ComboBox7 As ComboBox
    Friend WithEvents ComboBox6 As ComboBox
    Friend WithEvents ComboBox5 As ComboBox
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Button3 As Button
    Friend WithEvents TextBox25 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TextBox26 As TextBox
    Friend WithEvents TextBox27 As TextBox
    Friend WithEvents TextBox28 As TextBox
    Friend WithEvents TextBox29 As TextBox
    Friend WithEvents TextBox30 As TextBox
    Friend WithEvents TextBox31 As TextBox
    Friend WithEvents TextBox32 As TextBox
    Friend WithEvents ComboBox16 As ComboBox
    Friend WithEvents ComboBox17 As ComboBox
    Friend WithEvents ComboBox18 As ComboBox
    Friend WithEvents ComboBox19 As ComboBox
    Friend WithEvents ComboBox20 As ComboBox
    Friend WithEvents ComboBox21 As ComboBox
    Friend WithEvents ComboBox22 As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TextBox33 As TextBox
    Friend WithEvents TextBox34 As TextBox
    Friend WithEvents TextBox35 As TextBox
    Friend WithEvents TextBox36 As TextBox
    Friend WithEvents TextBox37 As TextBox
    Friend WithEvents TextBox38 As TextBox
    Friend WithEvents TextBox39 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Button4 As Button
    ''' <summary>
    ''' The HaigoKind text boxes are declared from 15 down to 1 and later from 20 down to 16. The
    ''' order of field declarations has no effect on layout or tab order, which come from control
    ''' properties and the order controls are added to the form.
    ''' </summary>
    Friend WithEvents HaigoKind15 As TextBox
    Friend WithEvents HaigoKind14 As TextBox
    Friend WithEvents HaigoKind13 As TextBox
    Friend WithEvents HaigoKind12 As TextBox
    Friend WithEvents HaigoKind11 As TextBox
    Friend WithEvents HaigoKind10 As TextBox
    Friend WithEvents HaigoKind9 As TextBox
    Friend WithEvents HaigoKind8 As TextBox
    Friend WithEvents HaigoKind7 As TextBox
    Friend WithEvents HaigoKind6 As TextBox
    Friend WithEvents HaigoKind5 As TextBox
    Friend WithEvents HaigoKind4 As TextBox
    Friend WithEvents HaigoKind3 As TextBox
    Friend WithEvents HaigoKind2 As TextBox
    Friend WithEvents HaigoKind1 As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Button5 As Button
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents HaigoKind20 As TextBox
    Friend WithEvents HaigoKind19 As TextBox
    Friend WithEvents HaigoKind18 As TextBox
    Friend WithEvents HaigoKind17 As TextBox
    Friend WithEvents HaigoKind16 As TextBox
    ''' <summary>
    ''' The underscore in names such as TextBox19_1 is just part of an ordinary identifier. The
    ''' language does not link these boxes to TextBox19, so any pairing between them exists only in
    ''' code that uses both.
    ''' </summary>
    Friend WithEvents TextBox19_5 As TextBox
    Friend WithEvents TextBox19_4 As TextBox
    Friend WithEvents TextBox19_3 As TextBox
    Friend WithEvents TextBox19_2 As TextBox
    Friend WithEvents TextBox19_1 As TextBox
    ''' <summary>
    ''' Each of these combo boxes keeps its own Items and selection, separate from ComboBox15.
    ''' SelectedIndex is -1 and SelectedItem is Nothing whenever no entry is chosen, so code that
    ''' reads them must handle that case.
    ''' </summary>
    Friend WithEvents ComboBox15_5 As ComboBox
    Friend WithEvents ComboBox15_4 As ComboBox
    Friend WithEvents ComboBox15_3 As ComboBox
    Friend WithEvents ComboBox15_2 As ComboBox
    Friend WithEvents ComboBox15_1 As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents TextBox43 As TextBox
    Friend WithEvents TextBox44 As TextBox
    Friend WithEvents TextBox45 As TextBox
    Friend WithEvents TextBox46 As TextBox
    Friend WithEvents TextBox47 As TextBox
    Friend WithEvents TextBox48 As TextBox
    Friend WithEvents TextBox49 As TextBox
    Friend WithEvents TextBox40 As TextBox
    Friend WithEvents TextBox41 As TextBox
    Friend WithEvents TextBox42 As TextBox
    Friend WithEvents ComboBox23 As ComboBox
    Friend WithEvents ComboBox24 As ComboBox
    Friend WithEvents ComboBox25 As ComboBox
    Friend WithEvents ComboBox26 As ComboBox
    Friend WithEvents Button49 As Button
    Friend WithEvents Button50 As Button
    Friend WithEvents Button51 As Button
    Friend WithEvents Button52 As Button
    Friend WithEvents Button53 As Button
    Friend WithEvents Button54 As Button
    Friend WithEvents Button55 As Button
    Friend WithEvents Button56 As Button
    Friend WithEvents Button57 As Button
    Friend WithEvents Button58 As Button
    Friend WithEvents Button59 As Button
    Friend WithEvents Button60 As Button
    Friend WithEvents Button61 As Button
    Friend WithEvents Button62 As Button
    Friend WithEvents Button63 As Button
    Friend WithEvents Button64 As Button
    Friend WithEvents Button65 As Button
    Friend WithEvents Button66 As Button
    Friend WithEvents Button67 As Button
    Friend WithEvents Button68 As Button
    Friend WithEvents Button69 As Button
    ''' <summary>
    ''' Like the combo boxes, a ListBox reports SelectedIndex -1 when nothing is selected. When
    ''' multiple selection is enabled, SelectedIndex returns only the first selected item, so
    ''' SelectedItems is needed to read them all.
    ''' </summary>
    Friend WithEvents ListBox2 As ListBox
    Friend WithEvents ListBox3 As ListBox
    Friend WithEvents ComboBox29 As ComboBox
    Friend WithEvents Label22 As Label
    Friend WithEvents TextBox50 As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents TextBox51 As TextBox
    Friend WithEvents ComboBox30 As ComboBox
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents TextBox52 As TextBox
    Friend WithEvents TextBox53 As TextBox
    Friend WithEvents TextBox54 As TextBox
    Friend WithEvents TextBox55 As TextBox
    Friend WithEvents TextBox56 As TextBox
    Friend WithEvents TextBox57 As TextBox
    Friend WithEvents Label37 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents TextBox58 As TextBox
    Friend WithEvents Label44 As Label
    Friend WithEvents TextBox59 As TextBox
    Friend WithEvents ComboBox31 As ComboBox
    Friend WithEvents ComboBox32 As ComboBox
    Friend WithEvents ComboBox33 As ComboBox
    Friend WithEvents ComboBox34 As ComboBox
    Friend WithEvents ComboBox35 As ComboBox
    Friend WithEvents TextBox60 As TextBox
    Friend WithEvents TextBox61 As TextBox
    Friend WithEvents TextBox62 As TextBox
    Friend WithEvents TextBox63 As TextBox
    Friend WithEvents TextBox64 As TextBox
    Friend WithEvents Label45 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents ListBox4 As ListBox
    Friend WithEvents ListBox5 As ListBox
    Friend WithEvents ListBox6 As ListBox
    ''' <summary>
    ''' A TreeView's SelectedNode is Nothing until a node has been selected, so any code that reads
    ''' these trees must check for Nothing before using the node.
    ''' </summary>
    Friend WithEvents TreeView33 As TreeView
    Friend WithEvents TreeView34 As TreeView
    Friend WithEvents TreeView35 As TreeView
    Friend WithEvents TreeView36 As TreeView
    Friend WithEvents TreeView37 As TreeView
    Friend WithEvents Button70 As Button
    Friend WithEvents Button71 As Button
    Friend WithEvents Button72 As Button
    Friend WithEvents Button73 As Button
    Friend WithEvents Button74 As Button
    Friend WithEvents Label47 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents Label51 As Label

    '文字列取得
    Dim StrBuff As String
    ''' <summary>
    ''' Like the other String fields here, StrBuff2 has no initializer, so it is Nothing until
    ''' assigned. The VB &amp; operator and = comparison treat Nothing as an empty string, but
    ''' calling a member such as Length or Trim on it throws NullReferenceException.
    ''' </summary>
    Dim StrBuff2 As String
    '原料ID
    Dim ID2 As String
    '配合ID
    Dim Haigo As String
    ''' <summary>
    ''' Haigo, Haigo2 and Haigo3 are separate fields on the form instance. A value stored by one
    ''' event handler stays there for later handlers until it is overwritten, so the order in which
    ''' handlers run decides what a reader sees.
    ''' </summary>
    Dim Haigo2 As String
    ''' <summary>
    ''' Haigo3 follows the same rule: it lives for the life of the Form3 instance, and a newly
    ''' created Form3 starts with it as Nothing rather than carrying over a value from an earlier
    ''' instance.
    ''' </summary>
    Dim Haigo3 As String
    'ブランクコンボボックスの挿入用
    Dim PERORG As String

    'リサイズフラグ
    Dim isResizing As Boolean
    'リサイズ引き値
    Dim resizeStartPosition As Integer
End Class
