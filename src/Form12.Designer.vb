Partial Class Form12
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form12))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ComboBox29 = New System.Windows.Forms.ComboBox()
        Me.TreeView15 = New System.Windows.Forms.TreeView()
        Me.TreeView14 = New System.Windows.Forms.TreeView()
        Me.TreeView13 = New System.Windows.Forms.TreeView()
        Me.TreeView12 = New System.Windows.Forms.TreeView()
        Me.TreeView11 = New System.Windows.Forms.TreeView()
        Me.TreeView10 = New System.Windows.Forms.TreeView()
        Me.TreeView9 = New System.Windows.Forms.TreeView()
        Me.TreeView8 = New System.Windows.Forms.TreeView()
        Me.TreeView7 = New System.Windows.Forms.TreeView()
        Me.TreeView6 = New System.Windows.Forms.TreeView()
        Me.TreeView5 = New System.Windows.Forms.TreeView()
        Me.TreeView4 = New System.Windows.Forms.TreeView()
        Me.TreeView3 = New System.Windows.Forms.TreeView()
        Me.TreeView2 = New System.Windows.Forms.TreeView()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.HaigoKind15 = New System.Windows.Forms.TextBox()
        Me.HaigoKind14 = New System.Windows.Forms.TextBox()
        Me.HaigoKind13 = New System.Windows.Forms.TextBox()
        Me.HaigoKind12 = New System.Windows.Forms.TextBox()
        Me.HaigoKind11 = New System.Windows.Forms.TextBox()
        Me.HaigoKind10 = New System.Windows.Forms.TextBox()
        Me.HaigoKind9 = New System.Windows.Forms.TextBox()
        Me.HaigoKind8 = New System.Windows.Forms.TextBox()
        Me.HaigoKind7 = New System.Windows.Forms.TextBox()
        Me.HaigoKind6 = New System.Windows.Forms.TextBox()
        Me.HaigoKind5 = New System.Windows.Forms.TextBox()
        Me.HaigoKind4 = New System.Windows.Forms.TextBox()
        Me.HaigoKind3 = New System.Windows.Forms.TextBox()
        Me.HaigoKind2 = New System.Windows.Forms.TextBox()
        Me.HaigoKind1 = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox15 = New System.Windows.Forms.ComboBox()
        Me.ComboBox14 = New System.Windows.Forms.ComboBox()
        Me.ComboBox13 = New System.Windows.Forms.ComboBox()
        Me.ComboBox12 = New System.Windows.Forms.ComboBox()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBox50 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox51 = New System.Windows.Forms.TextBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Button50 = New System.Windows.Forms.Button()
        Me.Button49 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "すべてのファイル|*|jpg|*.jpg|gif|*.gif|bmp|*.bmp"
        Me.OpenFileDialog1.RestoreDirectory = True
        Me.OpenFileDialog1.Title = "画像ファイルの選択"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(754, 53)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(60, 26)
        Me.Label22.TabIndex = 1605
        Me.Label22.Text = "分類"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBox29
        '
        Me.ComboBox29.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox29.FormattingEnabled = True
        Me.ComboBox29.Location = New System.Drawing.Point(818, 53)
        Me.ComboBox29.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox29.Name = "ComboBox29"
        Me.ComboBox29.Size = New System.Drawing.Size(177, 34)
        Me.ComboBox29.TabIndex = 3
        '
        'TreeView15
        '
        Me.TreeView15.Location = New System.Drawing.Point(190, 152)
        Me.TreeView15.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView15.Name = "TreeView15"
        Me.TreeView15.Size = New System.Drawing.Size(142, 271)
        Me.TreeView15.TabIndex = 1550
        Me.TreeView15.Visible = False
        '
        'TreeView14
        '
        Me.TreeView14.Location = New System.Drawing.Point(190, 139)
        Me.TreeView14.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView14.Name = "TreeView14"
        Me.TreeView14.Size = New System.Drawing.Size(142, 271)
        Me.TreeView14.TabIndex = 1549
        Me.TreeView14.Visible = False
        '
        'TreeView13
        '
        Me.TreeView13.Location = New System.Drawing.Point(190, 125)
        Me.TreeView13.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView13.Name = "TreeView13"
        Me.TreeView13.Size = New System.Drawing.Size(142, 271)
        Me.TreeView13.TabIndex = 1548
        Me.TreeView13.Visible = False
        '
        'TreeView12
        '
        Me.TreeView12.Location = New System.Drawing.Point(190, 112)
        Me.TreeView12.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView12.Name = "TreeView12"
        Me.TreeView12.Size = New System.Drawing.Size(142, 271)
        Me.TreeView12.TabIndex = 1547
        Me.TreeView12.Visible = False
        '
        'TreeView11
        '
        Me.TreeView11.Location = New System.Drawing.Point(190, 98)
        Me.TreeView11.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView11.Name = "TreeView11"
        Me.TreeView11.Size = New System.Drawing.Size(142, 271)
        Me.TreeView11.TabIndex = 1546
        Me.TreeView11.Visible = False
        '
        'TreeView10
        '
        Me.TreeView10.Location = New System.Drawing.Point(157, 215)
        Me.TreeView10.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView10.Name = "TreeView10"
        Me.TreeView10.Size = New System.Drawing.Size(141, 271)
        Me.TreeView10.TabIndex = 1545
        Me.TreeView10.Visible = False
        '
        'TreeView9
        '
        Me.TreeView9.Location = New System.Drawing.Point(157, 210)
        Me.TreeView9.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView9.Name = "TreeView9"
        Me.TreeView9.Size = New System.Drawing.Size(141, 271)
        Me.TreeView9.TabIndex = 1544
        Me.TreeView9.Visible = False
        '
        'TreeView8
        '
        Me.TreeView8.Location = New System.Drawing.Point(157, 196)
        Me.TreeView8.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView8.Name = "TreeView8"
        Me.TreeView8.Size = New System.Drawing.Size(141, 271)
        Me.TreeView8.TabIndex = 1543
        Me.TreeView8.Visible = False
        '
        'TreeView7
        '
        Me.TreeView7.Location = New System.Drawing.Point(157, 180)
        Me.TreeView7.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView7.Name = "TreeView7"
        Me.TreeView7.Size = New System.Drawing.Size(141, 271)
        Me.TreeView7.TabIndex = 1542
        Me.TreeView7.Visible = False
        '
        'TreeView6
        '
        Me.TreeView6.Location = New System.Drawing.Point(157, 167)
        Me.TreeView6.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView6.Name = "TreeView6"
        Me.TreeView6.Size = New System.Drawing.Size(141, 271)
        Me.TreeView6.TabIndex = 1541
        Me.TreeView6.Visible = False
        '
        'TreeView5
        '
        Me.TreeView5.Location = New System.Drawing.Point(157, 152)
        Me.TreeView5.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView5.Name = "TreeView5"
        Me.TreeView5.Size = New System.Drawing.Size(141, 271)
        Me.TreeView5.TabIndex = 1540
        Me.TreeView5.Visible = False
        '
        'TreeView4
        '
        Me.TreeView4.Location = New System.Drawing.Point(157, 139)
        Me.TreeView4.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView4.Name = "TreeView4"
        Me.TreeView4.Size = New System.Drawing.Size(141, 271)
        Me.TreeView4.TabIndex = 1539
        Me.TreeView4.Visible = False
        '
        'TreeView3
        '
        Me.TreeView3.Location = New System.Drawing.Point(157, 125)
        Me.TreeView3.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView3.Name = "TreeView3"
        Me.TreeView3.Size = New System.Drawing.Size(141, 271)
        Me.TreeView3.TabIndex = 1538
        Me.TreeView3.Visible = False
        '
        'TreeView2
        '
        Me.TreeView2.Location = New System.Drawing.Point(157, 112)
        Me.TreeView2.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView2.Name = "TreeView2"
        Me.TreeView2.Size = New System.Drawing.Size(141, 271)
        Me.TreeView2.TabIndex = 1537
        Me.TreeView2.Visible = False
        '
        'TreeView1
        '
        Me.TreeView1.Location = New System.Drawing.Point(157, 98)
        Me.TreeView1.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(141, 271)
        Me.TreeView1.TabIndex = 1536
        Me.TreeView1.Visible = False
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(386, 616)
        Me.Button20.Margin = New System.Windows.Forms.Padding(4)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(28, 31)
        Me.Button20.TabIndex = 77
        Me.Button20.Text = "T"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(386, 579)
        Me.Button19.Margin = New System.Windows.Forms.Padding(4)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(28, 31)
        Me.Button19.TabIndex = 72
        Me.Button19.Text = "T"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(386, 542)
        Me.Button18.Margin = New System.Windows.Forms.Padding(4)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(28, 31)
        Me.Button18.TabIndex = 67
        Me.Button18.Text = "T"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(386, 505)
        Me.Button17.Margin = New System.Windows.Forms.Padding(4)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(28, 31)
        Me.Button17.TabIndex = 62
        Me.Button17.Text = "T"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(386, 468)
        Me.Button16.Margin = New System.Windows.Forms.Padding(4)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(28, 31)
        Me.Button16.TabIndex = 57
        Me.Button16.Text = "T"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(386, 431)
        Me.Button15.Margin = New System.Windows.Forms.Padding(4)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(28, 31)
        Me.Button15.TabIndex = 52
        Me.Button15.Text = "T"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(386, 394)
        Me.Button14.Margin = New System.Windows.Forms.Padding(4)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(28, 31)
        Me.Button14.TabIndex = 47
        Me.Button14.Text = "T"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(386, 357)
        Me.Button13.Margin = New System.Windows.Forms.Padding(4)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(28, 31)
        Me.Button13.TabIndex = 42
        Me.Button13.Text = "T"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(386, 320)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(28, 31)
        Me.Button12.TabIndex = 37
        Me.Button12.Text = "T"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(386, 283)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(28, 31)
        Me.Button11.TabIndex = 32
        Me.Button11.Text = "T"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(386, 246)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(28, 31)
        Me.Button10.TabIndex = 27
        Me.Button10.Text = "T"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(386, 209)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(28, 31)
        Me.Button9.TabIndex = 22
        Me.Button9.Text = "T"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(386, 172)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(28, 31)
        Me.Button8.TabIndex = 17
        Me.Button8.Text = "T"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(386, 135)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(28, 31)
        Me.Button7.TabIndex = 12
        Me.Button7.Text = "T"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(386, 98)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(28, 31)
        Me.Button6.TabIndex = 7
        Me.Button6.Text = "T"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(496, 66)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(50, 30)
        Me.RadioButton2.TabIndex = 1503
        Me.RadioButton2.Text = "g"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(440, 66)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(59, 30)
        Me.RadioButton1.TabIndex = 88
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "%"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 26
        Me.ListBox1.Location = New System.Drawing.Point(489, 114)
        Me.ListBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(96, 30)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 1485
        Me.ListBox1.TabStop = False
        Me.ListBox1.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(697, 671)
        Me.Button5.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(144, 37)
        Me.Button5.TabIndex = 87
        Me.Button5.Text = "リセット(&R)"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(2, 68)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(96, 26)
        Me.Label23.TabIndex = 1483
        Me.Label23.Text = "配合種別"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HaigoKind15
        '
        Me.HaigoKind15.Location = New System.Drawing.Point(30, 616)
        Me.HaigoKind15.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind15.Name = "HaigoKind15"
        Me.HaigoKind15.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind15.TabIndex = 74
        '
        'HaigoKind14
        '
        Me.HaigoKind14.Location = New System.Drawing.Point(30, 579)
        Me.HaigoKind14.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind14.Name = "HaigoKind14"
        Me.HaigoKind14.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind14.TabIndex = 69
        '
        'HaigoKind13
        '
        Me.HaigoKind13.Location = New System.Drawing.Point(30, 542)
        Me.HaigoKind13.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind13.Name = "HaigoKind13"
        Me.HaigoKind13.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind13.TabIndex = 64
        '
        'HaigoKind12
        '
        Me.HaigoKind12.Location = New System.Drawing.Point(30, 505)
        Me.HaigoKind12.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind12.Name = "HaigoKind12"
        Me.HaigoKind12.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind12.TabIndex = 59
        '
        'HaigoKind11
        '
        Me.HaigoKind11.Location = New System.Drawing.Point(30, 468)
        Me.HaigoKind11.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind11.Name = "HaigoKind11"
        Me.HaigoKind11.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind11.TabIndex = 54
        '
        'HaigoKind10
        '
        Me.HaigoKind10.Location = New System.Drawing.Point(30, 431)
        Me.HaigoKind10.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind10.Name = "HaigoKind10"
        Me.HaigoKind10.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind10.TabIndex = 49
        '
        'HaigoKind9
        '
        Me.HaigoKind9.Location = New System.Drawing.Point(30, 394)
        Me.HaigoKind9.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind9.Name = "HaigoKind9"
        Me.HaigoKind9.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind9.TabIndex = 44
        '
        'HaigoKind8
        '
        Me.HaigoKind8.Location = New System.Drawing.Point(30, 357)
        Me.HaigoKind8.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind8.Name = "HaigoKind8"
        Me.HaigoKind8.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind8.TabIndex = 39
        '
        'HaigoKind7
        '
        Me.HaigoKind7.Location = New System.Drawing.Point(30, 320)
        Me.HaigoKind7.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind7.Name = "HaigoKind7"
        Me.HaigoKind7.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind7.TabIndex = 34
        '
        'HaigoKind6
        '
        Me.HaigoKind6.Location = New System.Drawing.Point(30, 283)
        Me.HaigoKind6.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind6.Name = "HaigoKind6"
        Me.HaigoKind6.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind6.TabIndex = 29
        '
        'HaigoKind5
        '
        Me.HaigoKind5.Location = New System.Drawing.Point(30, 246)
        Me.HaigoKind5.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind5.Name = "HaigoKind5"
        Me.HaigoKind5.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind5.TabIndex = 24
        '
        'HaigoKind4
        '
        Me.HaigoKind4.Location = New System.Drawing.Point(30, 209)
        Me.HaigoKind4.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind4.Name = "HaigoKind4"
        Me.HaigoKind4.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind4.TabIndex = 19
        '
        'HaigoKind3
        '
        Me.HaigoKind3.Location = New System.Drawing.Point(30, 172)
        Me.HaigoKind3.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind3.Name = "HaigoKind3"
        Me.HaigoKind3.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind3.TabIndex = 14
        '
        'HaigoKind2
        '
        Me.HaigoKind2.Location = New System.Drawing.Point(30, 135)
        Me.HaigoKind2.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind2.Name = "HaigoKind2"
        Me.HaigoKind2.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind2.TabIndex = 9
        '
        'HaigoKind1
        '
        Me.HaigoKind1.Location = New System.Drawing.Point(30, 98)
        Me.HaigoKind1.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind1.Name = "HaigoKind1"
        Me.HaigoKind1.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind1.TabIndex = 4
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(795, 614)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(200, 37)
        Me.Button4.TabIndex = 85
        Me.Button4.Text = "画像ファイルの削除(&N)"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(587, 55)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(0, 26)
        Me.Label11.TabIndex = 1437
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(851, 671)
        Me.Button3.Margin = New System.Windows.Forms.Padding(5, 4, 4, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(144, 37)
        Me.Button3.TabIndex = 88
        Me.Button3.Text = "閉じる(&C)"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(491, 528)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(130, 26)
        Me.Label7.TabIndex = 1435
        Me.Label7.Text = "画像"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(488, 593)
        Me.TextBox24.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(86, 34)
        Me.TextBox24.TabIndex = 1434
        Me.TextBox24.TabStop = False
        Me.TextBox24.Visible = False
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(488, 567)
        Me.TextBox23.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(86, 34)
        Me.TextBox23.TabIndex = 1433
        Me.TextBox23.TabStop = False
        Me.TextBox23.Visible = False
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(488, 535)
        Me.TextBox22.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(86, 34)
        Me.TextBox22.TabIndex = 1432
        Me.TextBox22.TabStop = False
        Me.TextBox22.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(623, 528)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(134, 122)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 1431
        Me.PictureBox1.TabStop = False
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(795, 528)
        Me.TextBox21.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(148, 34)
        Me.TextBox21.TabIndex = 1430
        Me.TextBox21.TabStop = False
        Me.TextBox21.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(795, 570)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(200, 37)
        Me.Button2.TabIndex = 84
        Me.Button2.Text = "画像ファイルの選択(&G)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(420, 616)
        Me.TextBox19.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(60, 34)
        Me.TextBox19.TabIndex = 78
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(420, 579)
        Me.TextBox18.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(60, 34)
        Me.TextBox18.TabIndex = 73
        '
        'Button1
        '
        Me.Button1.AutoSize = True
        Me.Button1.Location = New System.Drawing.Point(543, 671)
        Me.Button1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(144, 37)
        Me.Button1.TabIndex = 86
        Me.Button1.Text = "登録(&S)"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(420, 320)
        Me.TextBox11.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(60, 34)
        Me.TextBox11.TabIndex = 38
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(420, 283)
        Me.TextBox10.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(60, 34)
        Me.TextBox10.TabIndex = 33
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(420, 246)
        Me.TextBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(60, 34)
        Me.TextBox9.TabIndex = 28
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(420, 209)
        Me.TextBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(60, 34)
        Me.TextBox8.TabIndex = 23
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(420, 172)
        Me.TextBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(60, 34)
        Me.TextBox7.TabIndex = 18
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(420, 135)
        Me.TextBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(60, 34)
        Me.TextBox6.TabIndex = 13
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(420, 357)
        Me.TextBox12.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(60, 34)
        Me.TextBox12.TabIndex = 43
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(420, 542)
        Me.TextBox17.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(60, 34)
        Me.TextBox17.TabIndex = 68
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(420, 505)
        Me.TextBox16.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(60, 34)
        Me.TextBox16.TabIndex = 63
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(420, 468)
        Me.TextBox15.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(60, 34)
        Me.TextBox15.TabIndex = 58
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(420, 431)
        Me.TextBox14.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(60, 34)
        Me.TextBox14.TabIndex = 53
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(420, 394)
        Me.TextBox13.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(60, 34)
        Me.TextBox13.TabIndex = 48
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(420, 98)
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(60, 34)
        Me.TextBox5.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(103, 68)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 26)
        Me.Label5.TabIndex = 1428
        Me.Label5.Text = "配合% or g"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(506, 13)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(210, 26)
        Me.Label2.TabIndex = 1425
        Me.Label2.Text = "ジカセイゲンザイリョウメイ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(719, 10)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(276, 34)
        Me.TextBox2.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(1, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 26)
        Me.Label1.TabIndex = 1424
        Me.Label1.Text = "自家製原材料名"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBox15
        '
        Me.ComboBox15.DropDownHeight = 400
        Me.ComboBox15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15.DropDownWidth = 200
        Me.ComboBox15.FormattingEnabled = True
        Me.ComboBox15.IntegralHeight = False
        Me.ComboBox15.Location = New System.Drawing.Point(103, 616)
        Me.ComboBox15.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox15.TabIndex = 75
        '
        'ComboBox14
        '
        Me.ComboBox14.DropDownHeight = 400
        Me.ComboBox14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox14.DropDownWidth = 200
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.IntegralHeight = False
        Me.ComboBox14.Location = New System.Drawing.Point(103, 579)
        Me.ComboBox14.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox14.TabIndex = 70
        '
        'ComboBox13
        '
        Me.ComboBox13.DropDownHeight = 400
        Me.ComboBox13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox13.DropDownWidth = 200
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.IntegralHeight = False
        Me.ComboBox13.Location = New System.Drawing.Point(103, 542)
        Me.ComboBox13.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox13.TabIndex = 65
        '
        'ComboBox12
        '
        Me.ComboBox12.DropDownHeight = 400
        Me.ComboBox12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox12.DropDownWidth = 200
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.IntegralHeight = False
        Me.ComboBox12.Location = New System.Drawing.Point(103, 505)
        Me.ComboBox12.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox12.TabIndex = 60
        '
        'ComboBox11
        '
        Me.ComboBox11.DropDownHeight = 400
        Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox11.DropDownWidth = 200
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.IntegralHeight = False
        Me.ComboBox11.Location = New System.Drawing.Point(103, 468)
        Me.ComboBox11.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox11.TabIndex = 55
        '
        'ComboBox10
        '
        Me.ComboBox10.DropDownHeight = 400
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.DropDownWidth = 200
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.IntegralHeight = False
        Me.ComboBox10.Location = New System.Drawing.Point(103, 431)
        Me.ComboBox10.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox10.TabIndex = 50
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownHeight = 400
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.DropDownWidth = 200
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.IntegralHeight = False
        Me.ComboBox9.Location = New System.Drawing.Point(103, 394)
        Me.ComboBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox9.TabIndex = 45
        '
        'ComboBox8
        '
        Me.ComboBox8.DropDownHeight = 400
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.DropDownWidth = 200
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.IntegralHeight = False
        Me.ComboBox8.Location = New System.Drawing.Point(103, 357)
        Me.ComboBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox8.TabIndex = 40
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownHeight = 400
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.DropDownWidth = 200
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.IntegralHeight = False
        Me.ComboBox7.Location = New System.Drawing.Point(103, 320)
        Me.ComboBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox7.TabIndex = 35
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownHeight = 400
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.DropDownWidth = 200
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.IntegralHeight = False
        Me.ComboBox6.Location = New System.Drawing.Point(103, 283)
        Me.ComboBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox6.TabIndex = 30
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownHeight = 400
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.DropDownWidth = 200
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.IntegralHeight = False
        Me.ComboBox5.Location = New System.Drawing.Point(103, 246)
        Me.ComboBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox5.TabIndex = 25
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownHeight = 400
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.DropDownWidth = 200
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.IntegralHeight = False
        Me.ComboBox4.Location = New System.Drawing.Point(103, 209)
        Me.ComboBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox4.TabIndex = 20
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownHeight = 400
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.DropDownWidth = 200
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.IntegralHeight = False
        Me.ComboBox3.Location = New System.Drawing.Point(103, 172)
        Me.ComboBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox3.TabIndex = 15
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownHeight = 400
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.DropDownWidth = 200
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.IntegralHeight = False
        Me.ComboBox2.Location = New System.Drawing.Point(103, 135)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox2.TabIndex = 10
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownHeight = 400
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.DropDownWidth = 200
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.IntegralHeight = False
        Me.ComboBox1.Location = New System.Drawing.Point(103, 98)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox1.TabIndex = 5
        '
        'TextBox1
        '
        Me.TextBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TextBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.RecentlyUsedList
        Me.TextBox1.Location = New System.Drawing.Point(163, 10)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(276, 34)
        Me.TextBox1.TabIndex = 1
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(491, 389)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(130, 26)
        Me.Label31.TabIndex = 1609
        Me.Label31.Text = "備考"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(491, 292)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(130, 26)
        Me.Label30.TabIndex = 1607
        Me.Label30.Text = "製法の要点"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox50
        '
        Me.TextBox50.Location = New System.Drawing.Point(623, 292)
        Me.TextBox50.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox50.Multiline = True
        Me.TextBox50.Name = "TextBox50"
        Me.TextBox50.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox50.Size = New System.Drawing.Size(372, 92)
        Me.TextBox50.TabIndex = 81
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(491, 195)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 26)
        Me.Label4.TabIndex = 1427
        Me.Label4.Text = "工程"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(623, 195)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox4.Size = New System.Drawing.Size(372, 92)
        Me.TextBox4.TabIndex = 80
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(491, 98)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 26)
        Me.Label3.TabIndex = 1426
        Me.Label3.Text = "説明文"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(623, 98)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox3.Size = New System.Drawing.Size(372, 92)
        Me.TextBox3.TabIndex = 79
        '
        'TextBox51
        '
        Me.TextBox51.Location = New System.Drawing.Point(623, 389)
        Me.TextBox51.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox51.Multiline = True
        Me.TextBox51.Name = "TextBox51"
        Me.TextBox51.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox51.Size = New System.Drawing.Size(372, 92)
        Me.TextBox51.TabIndex = 82
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 26
        Me.ListBox2.Location = New System.Drawing.Point(489, 152)
        Me.ListBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(96, 30)
        Me.ListBox2.TabIndex = 1602
        Me.ListBox2.TabStop = False
        Me.ListBox2.Visible = False
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 26
        Me.ListBox3.Location = New System.Drawing.Point(492, 228)
        Me.ListBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(95, 30)
        Me.ListBox3.TabIndex = 1603
        Me.ListBox3.TabStop = False
        Me.ListBox3.Visible = False
        '
        'Button52
        '
        Me.Button52.Location = New System.Drawing.Point(353, 616)
        Me.Button52.Margin = New System.Windows.Forms.Padding(4)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(28, 31)
        Me.Button52.TabIndex = 76
        Me.Button52.Text = "S"
        Me.Button52.UseVisualStyleBackColor = True
        '
        'Button51
        '
        Me.Button51.Location = New System.Drawing.Point(353, 579)
        Me.Button51.Margin = New System.Windows.Forms.Padding(4)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(28, 31)
        Me.Button51.TabIndex = 71
        Me.Button51.Text = "S"
        Me.Button51.UseVisualStyleBackColor = True
        '
        'Button50
        '
        Me.Button50.Location = New System.Drawing.Point(353, 542)
        Me.Button50.Margin = New System.Windows.Forms.Padding(4)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(28, 31)
        Me.Button50.TabIndex = 66
        Me.Button50.Text = "S"
        Me.Button50.UseVisualStyleBackColor = True
        '
        'Button49
        '
        Me.Button49.Location = New System.Drawing.Point(353, 505)
        Me.Button49.Margin = New System.Windows.Forms.Padding(4)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(28, 31)
        Me.Button49.TabIndex = 61
        Me.Button49.Text = "S"
        Me.Button49.UseVisualStyleBackColor = True
        '
        'Button48
        '
        Me.Button48.Location = New System.Drawing.Point(353, 468)
        Me.Button48.Margin = New System.Windows.Forms.Padding(4)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(28, 31)
        Me.Button48.TabIndex = 56
        Me.Button48.Text = "S"
        Me.Button48.UseVisualStyleBackColor = True
        '
        'Button47
        '
        Me.Button47.Location = New System.Drawing.Point(353, 431)
        Me.Button47.Margin = New System.Windows.Forms.Padding(4)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(28, 31)
        Me.Button47.TabIndex = 51
        Me.Button47.Text = "S"
        Me.Button47.UseVisualStyleBackColor = True
        '
        'Button46
        '
        Me.Button46.Location = New System.Drawing.Point(353, 394)
        Me.Button46.Margin = New System.Windows.Forms.Padding(4)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(28, 31)
        Me.Button46.TabIndex = 46
        Me.Button46.Text = "S"
        Me.Button46.UseVisualStyleBackColor = True
        '
        'Button45
        '
        Me.Button45.Location = New System.Drawing.Point(353, 357)
        Me.Button45.Margin = New System.Windows.Forms.Padding(4)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(28, 31)
        Me.Button45.TabIndex = 41
        Me.Button45.Text = "S"
        Me.Button45.UseVisualStyleBackColor = True
        '
        'Button44
        '
        Me.Button44.Location = New System.Drawing.Point(353, 320)
        Me.Button44.Margin = New System.Windows.Forms.Padding(4)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(28, 31)
        Me.Button44.TabIndex = 36
        Me.Button44.Text = "S"
        Me.Button44.UseVisualStyleBackColor = True
        '
        'Button43
        '
        Me.Button43.Location = New System.Drawing.Point(353, 283)
        Me.Button43.Margin = New System.Windows.Forms.Padding(4)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(28, 31)
        Me.Button43.TabIndex = 31
        Me.Button43.Text = "S"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'Button42
        '
        Me.Button42.Location = New System.Drawing.Point(353, 246)
        Me.Button42.Margin = New System.Windows.Forms.Padding(4)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(28, 31)
        Me.Button42.TabIndex = 26
        Me.Button42.Text = "S"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.Location = New System.Drawing.Point(353, 209)
        Me.Button41.Margin = New System.Windows.Forms.Padding(4)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(28, 31)
        Me.Button41.TabIndex = 21
        Me.Button41.Text = "S"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.Location = New System.Drawing.Point(353, 172)
        Me.Button40.Margin = New System.Windows.Forms.Padding(4)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(28, 31)
        Me.Button40.TabIndex = 16
        Me.Button40.Text = "S"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.Location = New System.Drawing.Point(353, 135)
        Me.Button39.Margin = New System.Windows.Forms.Padding(4)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(28, 31)
        Me.Button39.TabIndex = 11
        Me.Button39.Text = "S"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Button38
        '
        Me.Button38.Location = New System.Drawing.Point(353, 98)
        Me.Button38.Margin = New System.Windows.Forms.Padding(4)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(28, 31)
        Me.Button38.TabIndex = 6
        Me.Button38.Text = "S"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(713, 490)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 26)
        Me.Label8.TabIndex = 1615
        Me.Label8.Text = "%"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(491, 487)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 26)
        Me.Label6.TabIndex = 1614
        Me.Label6.Text = "仕上り重量比"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(623, 487)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(84, 34)
        Me.TextBox20.TabIndex = 83
        Me.TextBox20.Text = "100"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(364, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 26)
        Me.Label9.TabIndex = 1616
        Me.Label9.Text = "配合量"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Form12
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(13.0!, 26.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1024, 728)
        Me.Controls.Add(Me.TreeView15)
        Me.Controls.Add(Me.TreeView14)
        Me.Controls.Add(Me.TreeView13)
        Me.Controls.Add(Me.TreeView12)
        Me.Controls.Add(Me.TreeView11)
        Me.Controls.Add(Me.TreeView10)
        Me.Controls.Add(Me.TreeView9)
        Me.Controls.Add(Me.TreeView8)
        Me.Controls.Add(Me.TreeView7)
        Me.Controls.Add(Me.TreeView6)
        Me.Controls.Add(Me.TreeView5)
        Me.Controls.Add(Me.TreeView4)
        Me.Controls.Add(Me.TreeView3)
        Me.Controls.Add(Me.TreeView2)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox20)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.ComboBox29)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBox24)
        Me.Controls.Add(Me.TextBox23)
        Me.Controls.Add(Me.TextBox22)
        Me.Controls.Add(Me.TextBox19)
        Me.Controls.Add(Me.TextBox18)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox11)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TextBox12)
        Me.Controls.Add(Me.TextBox17)
        Me.Controls.Add(Me.TextBox16)
        Me.Controls.Add(Me.TextBox15)
        Me.Controls.Add(Me.TextBox14)
        Me.Controls.Add(Me.TextBox13)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.TextBox50)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox51)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.HaigoKind15)
        Me.Controls.Add(Me.HaigoKind14)
        Me.Controls.Add(Me.HaigoKind13)
        Me.Controls.Add(Me.HaigoKind12)
        Me.Controls.Add(Me.HaigoKind11)
        Me.Controls.Add(Me.HaigoKind10)
        Me.Controls.Add(Me.HaigoKind9)
        Me.Controls.Add(Me.HaigoKind8)
        Me.Controls.Add(Me.HaigoKind7)
        Me.Controls.Add(Me.HaigoKind6)
        Me.Controls.Add(Me.HaigoKind5)
        Me.Controls.Add(Me.HaigoKind4)
        Me.Controls.Add(Me.HaigoKind3)
        Me.Controls.Add(Me.HaigoKind2)
        Me.Controls.Add(Me.HaigoKind1)
        Me.Controls.Add(Me.ComboBox15)
        Me.Controls.Add(Me.ComboBox14)
        Me.Controls.Add(Me.ComboBox13)
        Me.Controls.Add(Me.ComboBox12)
        Me.Controls.Add(Me.ComboBox11)
        Me.Controls.Add(Me.ComboBox10)
        Me.Controls.Add(Me.ComboBox9)
        Me.Controls.Add(Me.ComboBox8)
        Me.Controls.Add(Me.ComboBox7)
        Me.Controls.Add(Me.ComboBox6)
        Me.Controls.Add(Me.ComboBox5)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button52)
        Me.Controls.Add(Me.Button51)
        Me.Controls.Add(Me.Button50)
        Me.Controls.Add(Me.Button49)
        Me.Controls.Add(Me.Button48)
        Me.Controls.Add(Me.Button47)
        Me.Controls.Add(Me.Button46)
        Me.Controls.Add(Me.Button45)
        Me.Controls.Add(Me.Button44)
        Me.Controls.Add(Me.Button43)
        Me.Controls.Add(Me.Button42)
        Me.Controls.Add(Me.Button41)
        Me.Controls.Add(Me.Button40)
        Me.Controls.Add(Me.Button39)
        Me.Controls.Add(Me.Button38)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TextBox21)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.ListBox1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form12"
        Me.Text = "自家製原材料の登録"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
