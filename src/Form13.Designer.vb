Partial Class Form13
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form13))
        Me.TreeView15 = New System.Windows.Forms.TreeView()
        Me.TreeView14 = New System.Windows.Forms.TreeView()
        Me.TreeView13 = New System.Windows.Forms.TreeView()
        Me.TreeView12 = New System.Windows.Forms.TreeView()
        Me.TreeView11 = New System.Windows.Forms.TreeView()
        Me.TreeView10 = New System.Windows.Forms.TreeView()
        Me.TreeView18 = New System.Windows.Forms.TreeView()
        Me.TreeView17 = New System.Windows.Forms.TreeView()
        Me.TreeView16 = New System.Windows.Forms.TreeView()
        Me.TreeView6 = New System.Windows.Forms.TreeView()
        Me.TreeView5 = New System.Windows.Forms.TreeView()
        Me.TreeView4 = New System.Windows.Forms.TreeView()
        Me.TreeView3 = New System.Windows.Forms.TreeView()
        Me.TreeView2 = New System.Windows.Forms.TreeView()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.TextBox53 = New System.Windows.Forms.TextBox()
        Me.TextBox52 = New System.Windows.Forms.TextBox()
        Me.TextBox51 = New System.Windows.Forms.TextBox()
        Me.TextBox54 = New System.Windows.Forms.TextBox()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ComboBox29 = New System.Windows.Forms.ComboBox()
        Me.Button53 = New System.Windows.Forms.Button()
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
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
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
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.TextBox56 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextBox55 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TreeView15
        '
        Me.TreeView15.Location = New System.Drawing.Point(114, 201)
        Me.TreeView15.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TreeView15.Name = "TreeView15"
        Me.TreeView15.Size = New System.Drawing.Size(147, 271)
        Me.TreeView15.TabIndex = 1577
        Me.TreeView15.Visible = False
        '
        'TreeView14
        '
        Me.TreeView14.Location = New System.Drawing.Point(114, 188)
        Me.TreeView14.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TreeView14.Name = "TreeView14"
        Me.TreeView14.Size = New System.Drawing.Size(147, 271)
        Me.TreeView14.TabIndex = 1576
        Me.TreeView14.Visible = False
        '
        'TreeView13
        '
        Me.TreeView13.Location = New System.Drawing.Point(114, 174)
        Me.TreeView13.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TreeView13.Name = "TreeView13"
        Me.TreeView13.Size = New System.Drawing.Size(147, 271)
        Me.TreeView13.TabIndex = 1575
        Me.TreeView13.Visible = False
        '
        'TreeView12
        '
        Me.TreeView12.Location = New System.Drawing.Point(114, 161)
        Me.TreeView12.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TreeView12.Name = "TreeView12"
        Me.TreeView12.Size = New System.Drawing.Size(147, 271)
        Me.TreeView12.TabIndex = 1574
        Me.TreeView12.Visible = False
        '
        'TreeView11
        '
        Me.TreeView11.Location = New System.Drawing.Point(114, 147)
        Me.TreeView11.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TreeView11.Name = "TreeView11"
        Me.TreeView11.Size = New System.Drawing.Size(147, 271)
        Me.TreeView11.TabIndex = 1573
        Me.TreeView11.Visible = False
        '
        'TreeView10
        '
        Me.TreeView10.Location = New System.Drawing.Point(114, 130)
        Me.TreeView10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TreeView10.Name = "TreeView10"
        Me.TreeView10.Size = New System.Drawing.Size(147, 271)
        Me.TreeView10.TabIndex = 1572
        Me.TreeView10.Visible = False
        '
        'TreeView18
        '
        Me.TreeView18.Location = New System.Drawing.Point(114, 116)
        Me.TreeView18.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TreeView18.Name = "TreeView18"
        Me.TreeView18.Size = New System.Drawing.Size(147, 271)
        Me.TreeView18.TabIndex = 1580
        Me.TreeView18.Visible = False
        '
        'TreeView17
        '
        Me.TreeView17.Location = New System.Drawing.Point(114, 97)
        Me.TreeView17.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TreeView17.Name = "TreeView17"
        Me.TreeView17.Size = New System.Drawing.Size(147, 271)
        Me.TreeView17.TabIndex = 1579
        Me.TreeView17.Visible = False
        '
        'TreeView16
        '
        Me.TreeView16.Location = New System.Drawing.Point(163, 175)
        Me.TreeView16.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TreeView16.Name = "TreeView16"
        Me.TreeView16.Size = New System.Drawing.Size(147, 271)
        Me.TreeView16.TabIndex = 1578
        Me.TreeView16.Visible = False
        '
        'TreeView6
        '
        Me.TreeView6.Location = New System.Drawing.Point(163, 161)
        Me.TreeView6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TreeView6.Name = "TreeView6"
        Me.TreeView6.Size = New System.Drawing.Size(147, 271)
        Me.TreeView6.TabIndex = 1568
        Me.TreeView6.Visible = False
        '
        'TreeView5
        '
        Me.TreeView5.Location = New System.Drawing.Point(163, 148)
        Me.TreeView5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TreeView5.Name = "TreeView5"
        Me.TreeView5.Size = New System.Drawing.Size(147, 271)
        Me.TreeView5.TabIndex = 1567
        Me.TreeView5.Visible = False
        '
        'TreeView4
        '
        Me.TreeView4.Location = New System.Drawing.Point(163, 136)
        Me.TreeView4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TreeView4.Name = "TreeView4"
        Me.TreeView4.Size = New System.Drawing.Size(147, 271)
        Me.TreeView4.TabIndex = 1566
        Me.TreeView4.Visible = False
        '
        'TreeView3
        '
        Me.TreeView3.Location = New System.Drawing.Point(163, 122)
        Me.TreeView3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TreeView3.Name = "TreeView3"
        Me.TreeView3.Size = New System.Drawing.Size(147, 271)
        Me.TreeView3.TabIndex = 1565
        Me.TreeView3.Visible = False
        '
        'TreeView2
        '
        Me.TreeView2.Location = New System.Drawing.Point(163, 109)
        Me.TreeView2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TreeView2.Name = "TreeView2"
        Me.TreeView2.Size = New System.Drawing.Size(147, 271)
        Me.TreeView2.TabIndex = 1564
        Me.TreeView2.Visible = False
        '
        'TreeView1
        '
        Me.TreeView1.Location = New System.Drawing.Point(163, 96)
        Me.TreeView1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(147, 271)
        Me.TreeView1.TabIndex = 1563
        Me.TreeView1.Visible = False
        '
        'TextBox53
        '
        Me.TextBox53.Location = New System.Drawing.Point(840, 208)
        Me.TextBox53.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox53.Name = "TextBox53"
        Me.TextBox53.Size = New System.Drawing.Size(95, 34)
        Me.TextBox53.TabIndex = 1600
        Me.TextBox53.Visible = False
        '
        'TextBox52
        '
        Me.TextBox52.Location = New System.Drawing.Point(840, 181)
        Me.TextBox52.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox52.Name = "TextBox52"
        Me.TextBox52.Size = New System.Drawing.Size(95, 34)
        Me.TextBox52.TabIndex = 1599
        Me.TextBox52.Visible = False
        '
        'TextBox51
        '
        Me.TextBox51.Location = New System.Drawing.Point(840, 155)
        Me.TextBox51.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox51.Name = "TextBox51"
        Me.TextBox51.Size = New System.Drawing.Size(95, 34)
        Me.TextBox51.TabIndex = 1598
        Me.TextBox51.Visible = False
        '
        'TextBox54
        '
        Me.TextBox54.Location = New System.Drawing.Point(836, 332)
        Me.TextBox54.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox54.Name = "TextBox54"
        Me.TextBox54.Size = New System.Drawing.Size(99, 34)
        Me.TextBox54.TabIndex = 1601
        Me.TextBox54.Visible = False
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(674, 227)
        Me.TextBox24.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(98, 34)
        Me.TextBox24.TabIndex = 1526
        Me.TextBox24.TabStop = False
        Me.TextBox24.Visible = False
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(674, 201)
        Me.TextBox23.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(98, 34)
        Me.TextBox23.TabIndex = 1525
        Me.TextBox23.TabStop = False
        Me.TextBox23.Visible = False
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(674, 175)
        Me.TextBox22.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(98, 34)
        Me.TextBox22.TabIndex = 1524
        Me.TextBox22.TabStop = False
        Me.TextBox22.Visible = False
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(823, 366)
        Me.TextBox25.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(112, 34)
        Me.TextBox25.TabIndex = 1523
        Me.TextBox25.TabStop = False
        Me.TextBox25.Visible = False
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(674, 152)
        Me.TextBox21.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(98, 34)
        Me.TextBox21.TabIndex = 1527
        Me.TextBox21.TabStop = False
        Me.TextBox21.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(754, 53)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(54, 26)
        Me.Label29.TabIndex = 1636
        Me.Label29.Text = "分類"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBox29
        '
        Me.ComboBox29.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox29.FormattingEnabled = True
        Me.ComboBox29.Location = New System.Drawing.Point(818, 53)
        Me.ComboBox29.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox29.Name = "ComboBox29"
        Me.ComboBox29.Size = New System.Drawing.Size(177, 34)
        Me.ComboBox29.TabIndex = 2
        '
        'Button53
        '
        Me.Button53.Location = New System.Drawing.Point(353, 616)
        Me.Button53.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(28, 31)
        Me.Button53.TabIndex = 75
        Me.Button53.Text = "S"
        Me.Button53.UseVisualStyleBackColor = True
        '
        'Button52
        '
        Me.Button52.Location = New System.Drawing.Point(353, 579)
        Me.Button52.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(28, 31)
        Me.Button52.TabIndex = 70
        Me.Button52.Text = "S"
        Me.Button52.UseVisualStyleBackColor = True
        '
        'Button51
        '
        Me.Button51.Location = New System.Drawing.Point(353, 542)
        Me.Button51.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(28, 31)
        Me.Button51.TabIndex = 65
        Me.Button51.Text = "S"
        Me.Button51.UseVisualStyleBackColor = True
        '
        'Button50
        '
        Me.Button50.Location = New System.Drawing.Point(353, 505)
        Me.Button50.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(28, 31)
        Me.Button50.TabIndex = 60
        Me.Button50.Text = "S"
        Me.Button50.UseVisualStyleBackColor = True
        '
        'Button49
        '
        Me.Button49.Location = New System.Drawing.Point(353, 468)
        Me.Button49.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(28, 31)
        Me.Button49.TabIndex = 55
        Me.Button49.Text = "S"
        Me.Button49.UseVisualStyleBackColor = True
        '
        'Button48
        '
        Me.Button48.Location = New System.Drawing.Point(353, 431)
        Me.Button48.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(28, 31)
        Me.Button48.TabIndex = 50
        Me.Button48.Text = "S"
        Me.Button48.UseVisualStyleBackColor = True
        '
        'Button47
        '
        Me.Button47.Location = New System.Drawing.Point(353, 394)
        Me.Button47.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(28, 31)
        Me.Button47.TabIndex = 45
        Me.Button47.Text = "S"
        Me.Button47.UseVisualStyleBackColor = True
        '
        'Button46
        '
        Me.Button46.Location = New System.Drawing.Point(353, 357)
        Me.Button46.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(28, 31)
        Me.Button46.TabIndex = 40
        Me.Button46.Text = "S"
        Me.Button46.UseVisualStyleBackColor = True
        '
        'Button45
        '
        Me.Button45.Location = New System.Drawing.Point(353, 320)
        Me.Button45.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(28, 31)
        Me.Button45.TabIndex = 35
        Me.Button45.Text = "S"
        Me.Button45.UseVisualStyleBackColor = True
        '
        'Button44
        '
        Me.Button44.Location = New System.Drawing.Point(353, 283)
        Me.Button44.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(28, 31)
        Me.Button44.TabIndex = 30
        Me.Button44.Text = "S"
        Me.Button44.UseVisualStyleBackColor = True
        '
        'Button43
        '
        Me.Button43.Location = New System.Drawing.Point(353, 246)
        Me.Button43.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(28, 31)
        Me.Button43.TabIndex = 25
        Me.Button43.Text = "S"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'Button42
        '
        Me.Button42.Location = New System.Drawing.Point(353, 209)
        Me.Button42.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(28, 31)
        Me.Button42.TabIndex = 20
        Me.Button42.Text = "S"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.Location = New System.Drawing.Point(353, 172)
        Me.Button41.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(28, 31)
        Me.Button41.TabIndex = 15
        Me.Button41.Text = "S"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.Location = New System.Drawing.Point(353, 135)
        Me.Button40.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(28, 31)
        Me.Button40.TabIndex = 10
        Me.Button40.Text = "S"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.Location = New System.Drawing.Point(353, 98)
        Me.Button39.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(28, 31)
        Me.Button39.TabIndex = 5
        Me.Button39.Text = "S"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Button38
        '
        Me.Button38.Location = New System.Drawing.Point(845, 671)
        Me.Button38.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(150, 37)
        Me.Button38.TabIndex = 88
        Me.Button38.Text = "新たに登録(&A)"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(386, 616)
        Me.Button20.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(28, 31)
        Me.Button20.TabIndex = 76
        Me.Button20.Text = "T"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(386, 579)
        Me.Button19.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(28, 31)
        Me.Button19.TabIndex = 71
        Me.Button19.Text = "T"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(386, 542)
        Me.Button18.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(28, 31)
        Me.Button18.TabIndex = 66
        Me.Button18.Text = "T"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(386, 505)
        Me.Button17.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(28, 31)
        Me.Button17.TabIndex = 61
        Me.Button17.Text = "T"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(386, 468)
        Me.Button16.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(28, 31)
        Me.Button16.TabIndex = 56
        Me.Button16.Text = "T"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(386, 431)
        Me.Button15.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(28, 31)
        Me.Button15.TabIndex = 51
        Me.Button15.Text = "T"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(386, 394)
        Me.Button14.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(28, 31)
        Me.Button14.TabIndex = 46
        Me.Button14.Text = "T"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(386, 357)
        Me.Button13.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(28, 31)
        Me.Button13.TabIndex = 41
        Me.Button13.Text = "T"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(386, 320)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(28, 31)
        Me.Button12.TabIndex = 36
        Me.Button12.Text = "T"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(386, 283)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(28, 31)
        Me.Button11.TabIndex = 31
        Me.Button11.Text = "T"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(386, 246)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(28, 31)
        Me.Button10.TabIndex = 26
        Me.Button10.Text = "T"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(386, 209)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(28, 31)
        Me.Button9.TabIndex = 21
        Me.Button9.Text = "T"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(386, 172)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(28, 31)
        Me.Button8.TabIndex = 16
        Me.Button8.Text = "T"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(386, 135)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(28, 31)
        Me.Button7.TabIndex = 11
        Me.Button7.Text = "T"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(386, 98)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(28, 31)
        Me.Button6.TabIndex = 6
        Me.Button6.Text = "T"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(496, 66)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(50, 30)
        Me.RadioButton2.TabIndex = 1530
        Me.RadioButton2.Text = "g"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(440, 66)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(59, 30)
        Me.RadioButton1.TabIndex = 1529
        Me.RadioButton1.Text = "%"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "すべてのファイル|*|jpg|*.jpg|gif|*.gif|bmp|*.bmp"
        Me.OpenFileDialog1.RestoreDirectory = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 26
        Me.ListBox1.Location = New System.Drawing.Point(163, 268)
        Me.ListBox1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(98, 30)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 1528
        Me.ListBox1.TabStop = False
        Me.ListBox1.Visible = False
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(2, 68)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(96, 26)
        Me.Label23.TabIndex = 1515
        Me.Label23.Text = "配合種別"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HaigoKind15
        '
        Me.HaigoKind15.Location = New System.Drawing.Point(30, 616)
        Me.HaigoKind15.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.HaigoKind15.Name = "HaigoKind15"
        Me.HaigoKind15.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind15.TabIndex = 73
        '
        'HaigoKind14
        '
        Me.HaigoKind14.Location = New System.Drawing.Point(30, 579)
        Me.HaigoKind14.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.HaigoKind14.Name = "HaigoKind14"
        Me.HaigoKind14.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind14.TabIndex = 68
        '
        'HaigoKind13
        '
        Me.HaigoKind13.Location = New System.Drawing.Point(30, 542)
        Me.HaigoKind13.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.HaigoKind13.Name = "HaigoKind13"
        Me.HaigoKind13.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind13.TabIndex = 63
        '
        'HaigoKind12
        '
        Me.HaigoKind12.Location = New System.Drawing.Point(30, 505)
        Me.HaigoKind12.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.HaigoKind12.Name = "HaigoKind12"
        Me.HaigoKind12.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind12.TabIndex = 58
        '
        'HaigoKind11
        '
        Me.HaigoKind11.Location = New System.Drawing.Point(30, 468)
        Me.HaigoKind11.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.HaigoKind11.Name = "HaigoKind11"
        Me.HaigoKind11.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind11.TabIndex = 53
        '
        'HaigoKind10
        '
        Me.HaigoKind10.Location = New System.Drawing.Point(30, 431)
        Me.HaigoKind10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.HaigoKind10.Name = "HaigoKind10"
        Me.HaigoKind10.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind10.TabIndex = 48
        '
        'HaigoKind9
        '
        Me.HaigoKind9.Location = New System.Drawing.Point(30, 394)
        Me.HaigoKind9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.HaigoKind9.Name = "HaigoKind9"
        Me.HaigoKind9.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind9.TabIndex = 43
        '
        'HaigoKind8
        '
        Me.HaigoKind8.Location = New System.Drawing.Point(30, 357)
        Me.HaigoKind8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.HaigoKind8.Name = "HaigoKind8"
        Me.HaigoKind8.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind8.TabIndex = 38
        '
        'HaigoKind7
        '
        Me.HaigoKind7.Location = New System.Drawing.Point(30, 320)
        Me.HaigoKind7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.HaigoKind7.Name = "HaigoKind7"
        Me.HaigoKind7.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind7.TabIndex = 33
        '
        'HaigoKind6
        '
        Me.HaigoKind6.Location = New System.Drawing.Point(30, 283)
        Me.HaigoKind6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.HaigoKind6.Name = "HaigoKind6"
        Me.HaigoKind6.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind6.TabIndex = 28
        '
        'HaigoKind5
        '
        Me.HaigoKind5.Location = New System.Drawing.Point(30, 246)
        Me.HaigoKind5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.HaigoKind5.Name = "HaigoKind5"
        Me.HaigoKind5.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind5.TabIndex = 23
        '
        'HaigoKind4
        '
        Me.HaigoKind4.Location = New System.Drawing.Point(30, 209)
        Me.HaigoKind4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.HaigoKind4.Name = "HaigoKind4"
        Me.HaigoKind4.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind4.TabIndex = 18
        '
        'HaigoKind3
        '
        Me.HaigoKind3.Location = New System.Drawing.Point(30, 172)
        Me.HaigoKind3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.HaigoKind3.Name = "HaigoKind3"
        Me.HaigoKind3.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind3.TabIndex = 13
        '
        'HaigoKind2
        '
        Me.HaigoKind2.Location = New System.Drawing.Point(30, 135)
        Me.HaigoKind2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.HaigoKind2.Name = "HaigoKind2"
        Me.HaigoKind2.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind2.TabIndex = 8
        '
        'HaigoKind1
        '
        Me.HaigoKind1.Location = New System.Drawing.Point(30, 98)
        Me.HaigoKind1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.HaigoKind1.Name = "HaigoKind1"
        Me.HaigoKind1.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind1.TabIndex = 3
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(692, 671)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(144, 37)
        Me.Button4.TabIndex = 87
        Me.Button4.Text = "閉じる(&C)"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(492, 528)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(130, 26)
        Me.Label7.TabIndex = 1493
        Me.Label7.Text = "画像"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(539, 671)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(144, 37)
        Me.Button2.TabIndex = 86
        Me.Button2.Text = "削除(&D)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(420, 616)
        Me.TextBox19.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(60, 34)
        Me.TextBox19.TabIndex = 77
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(420, 579)
        Me.TextBox18.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(60, 34)
        Me.TextBox18.TabIndex = 72
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(386, 671)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(144, 37)
        Me.Button1.TabIndex = 85
        Me.Button1.Text = "修正(&S)"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(420, 542)
        Me.TextBox17.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(60, 34)
        Me.TextBox17.TabIndex = 67
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(420, 505)
        Me.TextBox16.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(60, 34)
        Me.TextBox16.TabIndex = 62
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(420, 468)
        Me.TextBox15.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(60, 34)
        Me.TextBox15.TabIndex = 57
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(420, 431)
        Me.TextBox14.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(60, 34)
        Me.TextBox14.TabIndex = 52
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(420, 394)
        Me.TextBox13.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(60, 34)
        Me.TextBox13.TabIndex = 47
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(420, 357)
        Me.TextBox12.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(60, 34)
        Me.TextBox12.TabIndex = 42
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(420, 320)
        Me.TextBox11.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(60, 34)
        Me.TextBox11.TabIndex = 37
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(420, 283)
        Me.TextBox10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(60, 34)
        Me.TextBox10.TabIndex = 32
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(420, 246)
        Me.TextBox9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(60, 34)
        Me.TextBox9.TabIndex = 27
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(420, 209)
        Me.TextBox8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(60, 34)
        Me.TextBox8.TabIndex = 22
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(420, 172)
        Me.TextBox7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(60, 34)
        Me.TextBox7.TabIndex = 17
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(420, 135)
        Me.TextBox6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(60, 34)
        Me.TextBox6.TabIndex = 12
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(420, 98)
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(60, 34)
        Me.TextBox5.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(103, 68)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 26)
        Me.Label5.TabIndex = 1469
        Me.Label5.Text = "配合% or g"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(506, 13)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(210, 26)
        Me.Label2.TabIndex = 1463
        Me.Label2.Text = "ジカセイゲンザイリョウメイ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(719, 10)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(276, 34)
        Me.TextBox2.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 26)
        Me.Label1.TabIndex = 1460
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
        Me.ComboBox15.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox15.TabIndex = 74
        '
        'ComboBox14
        '
        Me.ComboBox14.DropDownHeight = 400
        Me.ComboBox14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox14.DropDownWidth = 200
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.IntegralHeight = False
        Me.ComboBox14.Location = New System.Drawing.Point(103, 579)
        Me.ComboBox14.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox14.TabIndex = 69
        '
        'ComboBox13
        '
        Me.ComboBox13.DropDownHeight = 400
        Me.ComboBox13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox13.DropDownWidth = 200
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.IntegralHeight = False
        Me.ComboBox13.Location = New System.Drawing.Point(103, 542)
        Me.ComboBox13.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox13.TabIndex = 64
        '
        'ComboBox12
        '
        Me.ComboBox12.DropDownHeight = 400
        Me.ComboBox12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox12.DropDownWidth = 200
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.IntegralHeight = False
        Me.ComboBox12.Location = New System.Drawing.Point(103, 505)
        Me.ComboBox12.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox12.TabIndex = 59
        '
        'ComboBox11
        '
        Me.ComboBox11.DropDownHeight = 400
        Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox11.DropDownWidth = 200
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.IntegralHeight = False
        Me.ComboBox11.Location = New System.Drawing.Point(103, 468)
        Me.ComboBox11.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox11.TabIndex = 54
        '
        'ComboBox10
        '
        Me.ComboBox10.DropDownHeight = 400
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.DropDownWidth = 200
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.IntegralHeight = False
        Me.ComboBox10.Location = New System.Drawing.Point(103, 431)
        Me.ComboBox10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox10.TabIndex = 49
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownHeight = 400
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.DropDownWidth = 200
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.IntegralHeight = False
        Me.ComboBox9.Location = New System.Drawing.Point(103, 394)
        Me.ComboBox9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox9.TabIndex = 44
        '
        'ComboBox8
        '
        Me.ComboBox8.DropDownHeight = 400
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.DropDownWidth = 200
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.IntegralHeight = False
        Me.ComboBox8.Location = New System.Drawing.Point(103, 357)
        Me.ComboBox8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox8.TabIndex = 39
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownHeight = 400
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.DropDownWidth = 200
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.IntegralHeight = False
        Me.ComboBox7.Location = New System.Drawing.Point(103, 320)
        Me.ComboBox7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox7.TabIndex = 34
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownHeight = 400
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.DropDownWidth = 200
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.IntegralHeight = False
        Me.ComboBox6.Location = New System.Drawing.Point(103, 283)
        Me.ComboBox6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox6.TabIndex = 29
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownHeight = 400
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.DropDownWidth = 200
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.IntegralHeight = False
        Me.ComboBox5.Location = New System.Drawing.Point(103, 246)
        Me.ComboBox5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox5.TabIndex = 24
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownHeight = 400
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.DropDownWidth = 200
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.IntegralHeight = False
        Me.ComboBox4.Location = New System.Drawing.Point(103, 209)
        Me.ComboBox4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox4.TabIndex = 19
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownHeight = 400
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.DropDownWidth = 200
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.IntegralHeight = False
        Me.ComboBox3.Location = New System.Drawing.Point(103, 172)
        Me.ComboBox3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox3.TabIndex = 14
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownHeight = 400
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.DropDownWidth = 200
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.IntegralHeight = False
        Me.ComboBox2.Location = New System.Drawing.Point(103, 135)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox2.TabIndex = 9
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownHeight = 400
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.DropDownWidth = 200
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.IntegralHeight = False
        Me.ComboBox1.Location = New System.Drawing.Point(103, 98)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox1.TabIndex = 4
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(163, 10)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(276, 34)
        Me.TextBox1.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(623, 528)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(134, 122)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 1492
        Me.PictureBox1.TabStop = False
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 26
        Me.ListBox3.Location = New System.Drawing.Point(163, 389)
        Me.ListBox3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(98, 30)
        Me.ListBox3.TabIndex = 1634
        Me.ListBox3.TabStop = False
        Me.ListBox3.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 26
        Me.ListBox2.Location = New System.Drawing.Point(163, 327)
        Me.ListBox2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(98, 30)
        Me.ListBox2.TabIndex = 1633
        Me.ListBox2.TabStop = False
        Me.ListBox2.Visible = False
        '
        'TextBox56
        '
        Me.TextBox56.Location = New System.Drawing.Point(623, 389)
        Me.TextBox56.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox56.Multiline = True
        Me.TextBox56.Name = "TextBox56"
        Me.TextBox56.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox56.Size = New System.Drawing.Size(372, 92)
        Me.TextBox56.TabIndex = 81
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(492, 389)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(130, 26)
        Me.Label31.TabIndex = 1639
        Me.Label31.Text = "備考"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox55
        '
        Me.TextBox55.Location = New System.Drawing.Point(623, 292)
        Me.TextBox55.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox55.Multiline = True
        Me.TextBox55.Name = "TextBox55"
        Me.TextBox55.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox55.Size = New System.Drawing.Size(372, 92)
        Me.TextBox55.TabIndex = 80
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(623, 195)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox4.Size = New System.Drawing.Size(372, 92)
        Me.TextBox4.TabIndex = 79
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(492, 195)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 26)
        Me.Label4.TabIndex = 1468
        Me.Label4.Text = "工程"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(492, 98)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 26)
        Me.Label3.TabIndex = 1466
        Me.Label3.Text = "説明文"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(623, 98)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox3.Size = New System.Drawing.Size(372, 92)
        Me.TextBox3.TabIndex = 78
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(795, 614)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(200, 37)
        Me.Button5.TabIndex = 84
        Me.Button5.Text = "画像の削除(&N)"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(795, 571)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(200, 37)
        Me.Button3.TabIndex = 83
        Me.Button3.Text = "画像の選択(&G)"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(492, 292)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 26)
        Me.Label6.TabIndex = 1641
        Me.Label6.Text = "製法の要点"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(630, 177)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 26)
        Me.Label8.TabIndex = 1642
        Me.Label8.Text = "WID"
        Me.Label8.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(630, 203)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 26)
        Me.Label9.TabIndex = 1643
        Me.Label9.Text = "HEI"
        Me.Label9.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(624, 229)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 26)
        Me.Label10.TabIndex = 1644
        Me.Label10.Text = "TAIL"
        Me.Label10.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(642, 155)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 26)
        Me.Label11.TabIndex = 1645
        Me.Label11.Text = "ID"
        Me.Label11.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(740, 366)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(128, 26)
        Me.Label12.TabIndex = 1646
        Me.Label12.Text = "Image Pass"
        Me.Label12.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(718, 331)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(141, 26)
        Me.Label13.TabIndex = 1650
        Me.Label13.Text = "Image Pass2"
        Me.Label13.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(780, 214)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 26)
        Me.Label14.TabIndex = 1649
        Me.Label14.Text = "TAIL2"
        Me.Label14.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(780, 182)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(62, 26)
        Me.Label15.TabIndex = 1648
        Me.Label15.Text = "HEI2"
        Me.Label15.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(780, 152)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 26)
        Me.Label16.TabIndex = 1647
        Me.Label16.Text = "WID2"
        Me.Label16.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(713, 490)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 26)
        Me.Label17.TabIndex = 1656
        Me.Label17.Text = "%"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(492, 487)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(130, 26)
        Me.Label18.TabIndex = 1655
        Me.Label18.Text = "仕上り重量比"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(623, 487)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(84, 34)
        Me.TextBox20.TabIndex = 82
        Me.TextBox20.Text = "100"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(364, 68)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(75, 26)
        Me.Label20.TabIndex = 1658
        Me.Label20.Text = "配合量"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(624, 53)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(92, 26)
        Me.Label19.TabIndex = 1659
        Me.Label19.Text = "Label19"
        Me.Label19.Visible = False
        '
        'Form13
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(13.0!, 26.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1024, 728)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.TreeView15)
        Me.Controls.Add(Me.TreeView14)
        Me.Controls.Add(Me.TreeView13)
        Me.Controls.Add(Me.TreeView12)
        Me.Controls.Add(Me.TreeView11)
        Me.Controls.Add(Me.TreeView10)
        Me.Controls.Add(Me.TreeView18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TextBox20)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TreeView17)
        Me.Controls.Add(Me.TreeView16)
        Me.Controls.Add(Me.TreeView6)
        Me.Controls.Add(Me.TreeView5)
        Me.Controls.Add(Me.TreeView4)
        Me.Controls.Add(Me.TreeView3)
        Me.Controls.Add(Me.TreeView2)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.TextBox53)
        Me.Controls.Add(Me.TextBox52)
        Me.Controls.Add(Me.TextBox51)
        Me.Controls.Add(Me.TextBox54)
        Me.Controls.Add(Me.TextBox24)
        Me.Controls.Add(Me.TextBox23)
        Me.Controls.Add(Me.TextBox22)
        Me.Controls.Add(Me.TextBox25)
        Me.Controls.Add(Me.TextBox21)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.ComboBox29)
        Me.Controls.Add(Me.Button38)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBox19)
        Me.Controls.Add(Me.TextBox18)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox17)
        Me.Controls.Add(Me.TextBox16)
        Me.Controls.Add(Me.TextBox15)
        Me.Controls.Add(Me.TextBox14)
        Me.Controls.Add(Me.TextBox13)
        Me.Controls.Add(Me.TextBox12)
        Me.Controls.Add(Me.TextBox11)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.TextBox55)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Button53)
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
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button18)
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
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.TextBox56)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form13"
        Me.Text = "自家製原材料の修正・削除"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
