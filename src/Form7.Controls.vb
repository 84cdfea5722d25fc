<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets OpenFileDialog1_FileOk bind through its Handles clause; that handler runs
    ''' only when a file is confirmed and is the only place the photo fields are filled from a file.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Label7 As Label
    ''' <summary>
    ''' TextBox22 to 24 receive the picked image's pixel width, height and extension (with its dot,
    ''' such as ".JPG"), written only after the image has been decoded into PictureBox1.
    ''' </summary>
    Friend WithEvents TextBox24 As TextBox
    Friend WithEvents TextBox23 As TextBox
    Friend WithEvents TextBox22 As TextBox
    ''' <summary>
    ''' PictureBox1 holds an image decoded from an in-memory copy of the file, and the previous
    ''' image is disposed when a new one replaces it, so code elsewhere must not keep a reference to
    ''' an old Image.
    ''' </summary>
    Friend WithEvents PictureBox1 As PictureBox
    ''' <summary>
    ''' TextBox25 gets the picked file's full path, set only after a successful decode, so it always
    ''' belongs to the image shown in PictureBox1.
    ''' </summary>
    Friend WithEvents TextBox25 As TextBox
    Friend WithEvents Button3 As Button
    ''' <summary>
    ''' Button2 hands TextBox21's text to ItemSakujo exactly as typed, so an empty box arrives there
    ''' as an empty string.
    ''' </summary>
    Friend WithEvents Button2 As Button
    Friend WithEvents TextBox21 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox19 As TextBox
    Friend WithEvents TextBox18 As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents TextBox17 As TextBox
    Friend WithEvents TextBox16 As TextBox
    Friend WithEvents TextBox15 As TextBox
    Friend WithEvents TextBox14 As TextBox
    Friend WithEvents TextBox13 As TextBox
    Friend WithEvents TextBox12 As TextBox
    Friend WithEvents TextBox11 As TextBox
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    ''' <summary>
    ''' ComboBox1 to 15 each receive the Text of a node double-clicked in the tree of the same
    ''' number; trees 1 to 10 open below their combo and 11 to 15 above it.
    ''' </summary>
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
    Friend WithEvents Button4 As Button
    Friend WithEvents TextBox26 As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label13 As Label
    ''' <summary>
    ''' ComboBox27 is filled from TreeView32, which Button37 opens above it.
    ''' </summary>
    Friend WithEvents ComboBox27 As ComboBox
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    ''' <summary>
    ''' Button6 toggles TreeView1, and TreeView1's LostFocus skips hiding while Button6 has focus,
    ''' so a second click on the button closes the tree instead of reopening it.
    ''' </summary>
    Friend WithEvents Button6 As Button
    ''' <summary>
    ''' Button7 to 25 toggle TreeView2 to 20 by the same rule, each button number being the tree
    ''' number plus 5; each tree's LostFocus guard must name the same button.
    ''' </summary>
    Friend WithEvents Button25 As Button
    Friend WithEvents Button24 As Button
    Friend WithEvents Button23 As Button
    Friend WithEvents Button22 As Button
    Friend WithEvents Button21 As Button
    Friend WithEvents Button20 As Button
    Friend WithEvents Button19 As Button
    Friend WithEvents Button18 As Button
    Friend WithEvents Button17 As Button
    Friend WithEvents Button16 As Button
    Friend WithEvents Button15 As Button
    Friend WithEvents Button14 As Button
    Friend WithEvents Button13 As Button
    Friend WithEvents Button12 As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button7 As Button
    ''' <summary>
    ''' Button26 to 37 continue the pattern for TreeView21 to 32, whose combos are ComboBox16 to 27.
    ''' </summary>
    Friend WithEvents Button37 As Button
    Friend WithEvents Button36 As Button
    Friend WithEvents Button35 As Button
    Friend WithEvents Button34 As Button
    Friend WithEvents Button33 As Button
    Friend WithEvents Button32 As Button
    Friend WithEvents Button31 As Button
    Friend WithEvents Button30 As Button
    Friend WithEvents Button29 As Button
    Friend WithEvents Button28 As Button
    Friend WithEvents Button27 As Button
    Friend WithEvents Button26 As Button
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
    Friend WithEvents Button70 As Button
    Friend WithEvents ListBox2 As ListBox
    Friend WithEvents ListBox3 As ListBox
    Friend WithEvents Label29 As Label
    Friend WithEvents ComboBox29 As ComboBox
    Friend WithEvents TextBox55 As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents TextBox56 As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents ComboBox30 As ComboBox
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents TextBox57 As TextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents TextBox62 As TextBox
    Friend WithEvents TextBox59 As TextBox
    Friend WithEvents TextBox60 As TextBox
    Friend WithEvents TextBox61 As TextBox
    Friend WithEvents TextBox58 As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents TextBox63 As TextBox
    Friend WithEvents Label43 As Label
    Friend WithEvents TextBox64 As TextBox
    Friend WithEvents Label48 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents TextBox65 As TextBox
    Friend WithEvents TextBox66 As TextBox
    Friend WithEvents TextBox67 As TextBox
    Friend WithEvents TextBox68 As TextBox
    Friend WithEvents TextBox69 As TextBox
    Friend WithEvents Label45 As Label

    '文字列取得
    Dim StrBuff As String
    ''' <summary>
    ''' Like every Dim field here, these are Private to Form7 yet shared by all its partial files,
    ''' and each String starts as Nothing until some handler assigns it.
    ''' </summary>
    Dim StrBuff2 As String
    Dim PreStrBuff As String
    '原料ID
    Dim ID2 As String
    '配合ID
    Dim Haigo As String
    Dim Haigo2 As String
    Dim Haigo3 As String
    'ブランクコンボボックスの挿入用
    Dim PERORG As String
    'File2の書き直し用
    Dim NewFileText As String
    '修正するデータの有無
    Dim Atta As String
End Class
