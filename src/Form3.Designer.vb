Partial Class Form3
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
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
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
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
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.ComboBox16 = New System.Windows.Forms.ComboBox()
        Me.ComboBox17 = New System.Windows.Forms.ComboBox()
        Me.ComboBox18 = New System.Windows.Forms.ComboBox()
        Me.ComboBox19 = New System.Windows.Forms.ComboBox()
        Me.ComboBox20 = New System.Windows.Forms.ComboBox()
        Me.ComboBox21 = New System.Windows.Forms.ComboBox()
        Me.ComboBox22 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.TextBox34 = New System.Windows.Forms.TextBox()
        Me.TextBox35 = New System.Windows.Forms.TextBox()
        Me.TextBox36 = New System.Windows.Forms.TextBox()
        Me.TextBox37 = New System.Windows.Forms.TextBox()
        Me.TextBox38 = New System.Windows.Forms.TextBox()
        Me.TextBox39 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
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
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.HaigoKind20 = New System.Windows.Forms.TextBox()
        Me.HaigoKind19 = New System.Windows.Forms.TextBox()
        Me.HaigoKind18 = New System.Windows.Forms.TextBox()
        Me.HaigoKind17 = New System.Windows.Forms.TextBox()
        Me.HaigoKind16 = New System.Windows.Forms.TextBox()
        Me.TextBox19_5 = New System.Windows.Forms.TextBox()
        Me.TextBox19_4 = New System.Windows.Forms.TextBox()
        Me.TextBox19_3 = New System.Windows.Forms.TextBox()
        Me.TextBox19_2 = New System.Windows.Forms.TextBox()
        Me.TextBox19_1 = New System.Windows.Forms.TextBox()
        Me.ComboBox15_5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox15_4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox15_3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox15_2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox15_1 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBox43 = New System.Windows.Forms.TextBox()
        Me.TextBox44 = New System.Windows.Forms.TextBox()
        Me.TextBox45 = New System.Windows.Forms.TextBox()
        Me.TextBox46 = New System.Windows.Forms.TextBox()
        Me.TextBox47 = New System.Windows.Forms.TextBox()
        Me.TextBox48 = New System.Windows.Forms.TextBox()
        Me.TextBox49 = New System.Windows.Forms.TextBox()
        Me.TextBox40 = New System.Windows.Forms.TextBox()
        Me.TextBox41 = New System.Windows.Forms.TextBox()
        Me.TextBox42 = New System.Windows.Forms.TextBox()
        Me.ComboBox23 = New System.Windows.Forms.ComboBox()
        Me.ComboBox24 = New System.Windows.Forms.ComboBox()
        Me.ComboBox25 = New System.Windows.Forms.ComboBox()
        Me.ComboBox26 = New System.Windows.Forms.ComboBox()
        Me.ComboBox27 = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.TreeView2 = New System.Windows.Forms.TreeView()
        Me.TreeView3 = New System.Windows.Forms.TreeView()
        Me.TreeView4 = New System.Windows.Forms.TreeView()
        Me.TreeView5 = New System.Windows.Forms.TreeView()
        Me.TreeView6 = New System.Windows.Forms.TreeView()
        Me.TreeView7 = New System.Windows.Forms.TreeView()
        Me.TreeView8 = New System.Windows.Forms.TreeView()
        Me.TreeView9 = New System.Windows.Forms.TreeView()
        Me.TreeView10 = New System.Windows.Forms.TreeView()
        Me.TreeView11 = New System.Windows.Forms.TreeView()
        Me.TreeView12 = New System.Windows.Forms.TreeView()
        Me.TreeView13 = New System.Windows.Forms.TreeView()
        Me.TreeView14 = New System.Windows.Forms.TreeView()
        Me.TreeView15 = New System.Windows.Forms.TreeView()
        Me.TreeView16 = New System.Windows.Forms.TreeView()
        Me.TreeView17 = New System.Windows.Forms.TreeView()
        Me.TreeView18 = New System.Windows.Forms.TreeView()
        Me.TreeView19 = New System.Windows.Forms.TreeView()
        Me.TreeView20 = New System.Windows.Forms.TreeView()
        Me.TreeView21 = New System.Windows.Forms.TreeView()
        Me.TreeView22 = New System.Windows.Forms.TreeView()
        Me.TreeView23 = New System.Windows.Forms.TreeView()
        Me.TreeView24 = New System.Windows.Forms.TreeView()
        Me.TreeView25 = New System.Windows.Forms.TreeView()
        Me.TreeView26 = New System.Windows.Forms.TreeView()
        Me.TreeView27 = New System.Windows.Forms.TreeView()
        Me.TreeView28 = New System.Windows.Forms.TreeView()
        Me.TreeView29 = New System.Windows.Forms.TreeView()
        Me.TreeView30 = New System.Windows.Forms.TreeView()
        Me.TreeView31 = New System.Windows.Forms.TreeView()
        Me.TreeView32 = New System.Windows.Forms.TreeView()
        Me.ComboBox28 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.Button49 = New System.Windows.Forms.Button()
        Me.Button50 = New System.Windows.Forms.Button()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.Button53 = New System.Windows.Forms.Button()
        Me.Button54 = New System.Windows.Forms.Button()
        Me.Button55 = New System.Windows.Forms.Button()
        Me.Button56 = New System.Windows.Forms.Button()
        Me.Button57 = New System.Windows.Forms.Button()
        Me.Button58 = New System.Windows.Forms.Button()
        Me.Button59 = New System.Windows.Forms.Button()
        Me.Button60 = New System.Windows.Forms.Button()
        Me.Button61 = New System.Windows.Forms.Button()
        Me.Button62 = New System.Windows.Forms.Button()
        Me.Button63 = New System.Windows.Forms.Button()
        Me.Button64 = New System.Windows.Forms.Button()
        Me.Button65 = New System.Windows.Forms.Button()
        Me.Button66 = New System.Windows.Forms.Button()
        Me.Button67 = New System.Windows.Forms.Button()
        Me.Button68 = New System.Windows.Forms.Button()
        Me.Button69 = New System.Windows.Forms.Button()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.ComboBox29 = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox50 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextBox51 = New System.Windows.Forms.TextBox()
        Me.ComboBox30 = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextBox52 = New System.Windows.Forms.TextBox()
        Me.TextBox53 = New System.Windows.Forms.TextBox()
        Me.TextBox54 = New System.Windows.Forms.TextBox()
        Me.TextBox55 = New System.Windows.Forms.TextBox()
        Me.TextBox56 = New System.Windows.Forms.TextBox()
        Me.TextBox57 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TextBox58 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TextBox59 = New System.Windows.Forms.TextBox()
        Me.ComboBox31 = New System.Windows.Forms.ComboBox()
        Me.ComboBox32 = New System.Windows.Forms.ComboBox()
        Me.ComboBox33 = New System.Windows.Forms.ComboBox()
        Me.ComboBox34 = New System.Windows.Forms.ComboBox()
        Me.ComboBox35 = New System.Windows.Forms.ComboBox()
        Me.TextBox60 = New System.Windows.Forms.TextBox()
        Me.TextBox61 = New System.Windows.Forms.TextBox()
        Me.TextBox62 = New System.Windows.Forms.TextBox()
        Me.TextBox63 = New System.Windows.Forms.TextBox()
        Me.TextBox64 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.ListBox5 = New System.Windows.Forms.ListBox()
        Me.ListBox6 = New System.Windows.Forms.ListBox()
        Me.TreeView33 = New System.Windows.Forms.TreeView()
        Me.TreeView34 = New System.Windows.Forms.TreeView()
        Me.TreeView35 = New System.Windows.Forms.TreeView()
        Me.TreeView36 = New System.Windows.Forms.TreeView()
        Me.TreeView37 = New System.Windows.Forms.TreeView()
        Me.Button70 = New System.Windows.Forms.Button()
        Me.Button71 = New System.Windows.Forms.Button()
        Me.Button72 = New System.Windows.Forms.Button()
        Me.Button73 = New System.Windows.Forms.Button()
        Me.Button74 = New System.Windows.Forms.Button()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'Label7
        Me.Label7.Location = New System.Drawing.Point(1079, 263)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(108, 24)
        Me.Label7.TabIndex = 99
        Me.Label7.Text = "画像"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        'TextBox24
        Me.TextBox24.Location = New System.Drawing.Point(481, 652)
        Me.TextBox24.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(103, 34)
        Me.TextBox24.TabIndex = 98
        Me.TextBox24.TabStop = False
        Me.TextBox24.Visible = False
        'TextBox23
        Me.TextBox23.Location = New System.Drawing.Point(481, 592)
        Me.TextBox23.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(103, 34)
        Me.TextBox23.TabIndex = 97
        Me.TextBox23.TabStop = False
        Me.TextBox23.Visible = False
        'TextBox22
        Me.TextBox22.Location = New System.Drawing.Point(481, 642)
        Me.TextBox22.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(103, 34)
        Me.TextBox22.TabIndex = 96
        Me.TextBox22.TabStop = False
        Me.TextBox22.Visible = False
        'PictureBox1
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(1191, 263)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(134, 114)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 95
        Me.PictureBox1.TabStop = False
        'TextBox21
        Me.TextBox21.Location = New System.Drawing.Point(1231, 263)
        Me.TextBox21.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(76, 34)
        Me.TextBox21.TabIndex = 94
        Me.TextBox21.TabStop = False
        Me.TextBox21.Visible = False
        'Button2
        Me.Button2.Location = New System.Drawing.Point(1352, 295)
        Me.Button2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(181, 37)
        Me.Button2.TabIndex = 103
        Me.Button2.Text = "画像の選択(&G)"
        Me.Button2.UseVisualStyleBackColor = True
        'Label6
        Me.Label6.Location = New System.Drawing.Point(1054, 9)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 26)
        Me.Label6.TabIndex = 92
        Me.Label6.Text = "分割重量"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        'TextBox20
        Me.TextBox20.Location = New System.Drawing.Point(1159, 8)
        Me.TextBox20.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(70, 34)
        Me.TextBox20.TabIndex = 170
        'TextBox19
        Me.TextBox19.Location = New System.Drawing.Point(413, 594)
        Me.TextBox19.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox19.MaxLength = 11
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(60, 34)
        Me.TextBox19.TabIndex = 77
        'TextBox18
        Me.TextBox18.Location = New System.Drawing.Point(413, 557)
        Me.TextBox18.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox18.MaxLength = 11
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(60, 34)
        Me.TextBox18.TabIndex = 72
        'Button1
        Me.Button1.Location = New System.Drawing.Point(1157, 831)
        Me.Button1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 37)
        Me.Button1.TabIndex = 197
        Me.Button1.Text = "登録(&S)"
        Me.Button1.UseVisualStyleBackColor = True
        'TextBox11
        Me.TextBox11.Location = New System.Drawing.Point(413, 298)
        Me.TextBox11.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox11.MaxLength = 11
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(60, 34)
        Me.TextBox11.TabIndex = 37
        'TextBox10
        Me.TextBox10.Location = New System.Drawing.Point(413, 261)
        Me.TextBox10.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox10.MaxLength = 11
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(60, 34)
        Me.TextBox10.TabIndex = 32
        'TextBox9
        Me.TextBox9.Location = New System.Drawing.Point(413, 224)
        Me.TextBox9.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox9.MaxLength = 11
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(60, 34)
        Me.TextBox9.TabIndex = 27
        'TextBox8
        Me.TextBox8.Location = New System.Drawing.Point(413, 187)
        Me.TextBox8.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox8.MaxLength = 11
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(60, 34)
        Me.TextBox8.TabIndex = 22
        'TextBox7
        Me.TextBox7.Location = New System.Drawing.Point(413, 150)
        Me.TextBox7.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox7.MaxLength = 11
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(60, 34)
        Me.TextBox7.TabIndex = 17
        'TextBox6
        Me.TextBox6.Location = New System.Drawing.Point(413, 113)
        Me.TextBox6.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox6.MaxLength = 11
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(60, 34)
        Me.TextBox6.TabIndex = 12
        'TextBox12
        Me.TextBox12.Location = New System.Drawing.Point(413, 335)
        Me.TextBox12.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox12.MaxLength = 11
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(60, 34)
        Me.TextBox12.TabIndex = 42
        'TextBox17
        Me.TextBox17.Location = New System.Drawing.Point(413, 520)
        Me.TextBox17.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox17.MaxLength = 11
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(60, 34)
        Me.TextBox17.TabIndex = 67
        'TextBox16
        Me.TextBox16.Location = New System.Drawing.Point(413, 483)
        Me.TextBox16.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox16.MaxLength = 11
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(60, 34)
        Me.TextBox16.TabIndex = 62
        'TextBox15
        Me.TextBox15.Location = New System.Drawing.Point(413, 446)
        Me.TextBox15.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox15.MaxLength = 11
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(60, 34)
        Me.TextBox15.TabIndex = 57
        'OpenFileDialog1
        Me.OpenFileDialog1.Filter = "すべてのファイル|*|jpg|*.jpg|gif|*.gif|bmp|*.bmp"
        Me.OpenFileDialog1.RestoreDirectory = True
        Me.OpenFileDialog1.Title = "画像ファイルの選択"
        'TextBox14
        Me.TextBox14.Location = New System.Drawing.Point(413, 409)
        Me.TextBox14.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox14.MaxLength = 11
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(60, 34)
        Me.TextBox14.TabIndex = 52
        'TextBox13
        Me.TextBox13.Location = New System.Drawing.Point(413, 372)
        Me.TextBox13.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox13.MaxLength = 11
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(60, 34)
        Me.TextBox13.TabIndex = 47
        'TextBox5
        Me.TextBox5.Location = New System.Drawing.Point(413, 76)
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox5.MaxLength = 11
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(60, 34)
        Me.TextBox5.TabIndex = 7
        'TextBox4
        Me.TextBox4.Location = New System.Drawing.Point(607, 598)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox4.Size = New System.Drawing.Size(433, 70)
        Me.TextBox4.TabIndex = 167
        'TextBox3
        Me.TextBox3.Location = New System.Drawing.Point(606, 525)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox3.Size = New System.Drawing.Size(433, 70)
        Me.TextBox3.TabIndex = 166
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(94, 46)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(184, 26)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "配合% or g(生地)"
        'Label4
        Me.Label4.Location = New System.Drawing.Point(474, 615)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 24)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "工程"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label3
        Me.Label3.Location = New System.Drawing.Point(474, 551)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 24)
        Me.Label3.TabIndex = 170
        Me.Label3.Text = "製品説明文"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label2
        Me.Label2.Location = New System.Drawing.Point(362, 9)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 26)
        Me.Label2.TabIndex = 69
        Me.Label2.Text = "セイヒンメイ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        'TextBox2
        Me.TextBox2.Location = New System.Drawing.Point(476, 8)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(276, 34)
        Me.TextBox2.TabIndex = 1
        'Label1
        Me.Label1.Location = New System.Drawing.Point(0, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 26)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "製品名"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        'ComboBox15
        Me.ComboBox15.DropDownHeight = 400
        Me.ComboBox15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15.DropDownWidth = 200
        Me.ComboBox15.FormattingEnabled = True
        Me.ComboBox15.IntegralHeight = False
        Me.ComboBox15.Location = New System.Drawing.Point(96, 594)
        Me.ComboBox15.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox15.TabIndex = 74
        'ComboBox14
        Me.ComboBox14.DropDownHeight = 400
        Me.ComboBox14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox14.DropDownWidth = 200
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.IntegralHeight = False
        Me.ComboBox14.Location = New System.Drawing.Point(96, 557)
        Me.ComboBox14.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox14.TabIndex = 69
        'ComboBox13
        Me.ComboBox13.DropDownHeight = 400
        Me.ComboBox13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox13.DropDownWidth = 200
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.IntegralHeight = False
        Me.ComboBox13.Location = New System.Drawing.Point(96, 520)
        Me.ComboBox13.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox13.TabIndex = 64
        'ComboBox12
        Me.ComboBox12.DropDownHeight = 400
        Me.ComboBox12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox12.DropDownWidth = 200
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.IntegralHeight = False
        Me.ComboBox12.Location = New System.Drawing.Point(96, 483)
        Me.ComboBox12.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox12.TabIndex = 59
        'ComboBox11
        Me.ComboBox11.DropDownHeight = 400
        Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox11.DropDownWidth = 200
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.IntegralHeight = False
        Me.ComboBox11.Location = New System.Drawing.Point(96, 446)
        Me.ComboBox11.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox11.TabIndex = 54
        'ComboBox10
        Me.ComboBox10.DropDownHeight = 400
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.DropDownWidth = 200
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.IntegralHeight = False
        Me.ComboBox10.Location = New System.Drawing.Point(96, 409)
        Me.ComboBox10.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox10.TabIndex = 49
        'ComboBox9
        Me.ComboBox9.DropDownHeight = 400
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.DropDownWidth = 200
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.IntegralHeight = False
        Me.ComboBox9.Location = New System.Drawing.Point(96, 372)
        Me.ComboBox9.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox9.TabIndex = 44
        'ComboBox8
        Me.ComboBox8.DropDownHeight = 400
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.DropDownWidth = 200
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.IntegralHeight = False
        Me.ComboBox8.Location = New System.Drawing.Point(96, 335)
        Me.ComboBox8.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox8.TabIndex = 39
        'ComboBox7
        Me.ComboBox7.DropDownHeight = 400
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.DropDownWidth = 200
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.IntegralHeight = False
        Me.ComboBox7.Location = New System.Drawing.Point(96, 298)
        Me.ComboBox7.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox7.TabIndex = 34
        'ComboBox6
        Me.ComboBox6.DropDownHeight = 400
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.DropDownWidth = 200
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.IntegralHeight = False
        Me.ComboBox6.Location = New System.Drawing.Point(96, 261)
        Me.ComboBox6.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox6.TabIndex = 29
        'ComboBox5
        Me.ComboBox5.DropDownHeight = 400
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.DropDownWidth = 200
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.IntegralHeight = False
        Me.ComboBox5.Location = New System.Drawing.Point(96, 224)
        Me.ComboBox5.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox5.TabIndex = 24
        'ComboBox4
        Me.ComboBox4.DropDownHeight = 400
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.DropDownWidth = 200
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.IntegralHeight = False
        Me.ComboBox4.Location = New System.Drawing.Point(96, 187)
        Me.ComboBox4.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox4.TabIndex = 19
        'ComboBox3
        Me.ComboBox3.DropDownHeight = 400
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.DropDownWidth = 200
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.IntegralHeight = False
        Me.ComboBox3.Location = New System.Drawing.Point(96, 150)
        Me.ComboBox3.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox3.TabIndex = 14
        'ComboBox2
        Me.ComboBox2.DropDownHeight = 400
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.DropDownWidth = 200
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.IntegralHeight = False
        Me.ComboBox2.Location = New System.Drawing.Point(96, 113)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox2.TabIndex = 9
        'ComboBox1
        Me.ComboBox1.DropDownHeight = 400
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.DropDownWidth = 200
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.IntegralHeight = False
        Me.ComboBox1.Location = New System.Drawing.Point(96, 76)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox1.TabIndex = 4
        'TextBox1
        Me.TextBox1.Location = New System.Drawing.Point(80, 8)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(276, 34)
        Me.TextBox1.TabIndex = 0
        'Button3
        Me.Button3.Location = New System.Drawing.Point(1473, 831)
        Me.Button3.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(150, 37)
        Me.Button3.TabIndex = 199
        Me.Button3.Text = "閉じる(&C)"
        Me.Button3.UseVisualStyleBackColor = True
        'TextBox25
        Me.TextBox25.Location = New System.Drawing.Point(195, 831)
        Me.TextBox25.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(101, 34)
        Me.TextBox25.TabIndex = 171
        'Label8
        Me.Label8.Location = New System.Drawing.Point(13, 834)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(181, 26)
        Me.Label8.TabIndex = 102
        Me.Label8.Text = "販売価格(税抜き)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        'TextBox26
        Me.TextBox26.Location = New System.Drawing.Point(920, 76)
        Me.TextBox26.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox26.MaxLength = 11
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(60, 34)
        Me.TextBox26.TabIndex = 108
        'TextBox27
        Me.TextBox27.Location = New System.Drawing.Point(1004, 76)
        Me.TextBox27.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox27.MaxLength = 11
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(60, 34)
        Me.TextBox27.TabIndex = 110
        'TextBox28
        Me.TextBox28.Location = New System.Drawing.Point(920, 113)
        Me.TextBox28.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox28.MaxLength = 11
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(60, 34)
        Me.TextBox28.TabIndex = 114
        'TextBox29
        Me.TextBox29.Location = New System.Drawing.Point(1004, 113)
        Me.TextBox29.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox29.MaxLength = 11
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(60, 34)
        Me.TextBox29.TabIndex = 115
        'TextBox30
        Me.TextBox30.Location = New System.Drawing.Point(920, 150)
        Me.TextBox30.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox30.MaxLength = 11
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(60, 34)
        Me.TextBox30.TabIndex = 119
        'TextBox31
        Me.TextBox31.Location = New System.Drawing.Point(1004, 150)
        Me.TextBox31.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox31.MaxLength = 11
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New System.Drawing.Size(60, 34)
        Me.TextBox31.TabIndex = 120
        'TextBox32
        Me.TextBox32.Location = New System.Drawing.Point(920, 187)
        Me.TextBox32.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox32.MaxLength = 11
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(60, 34)
        Me.TextBox32.TabIndex = 124
        'ComboBox16
        Me.ComboBox16.DropDownHeight = 400
        Me.ComboBox16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox16.DropDownWidth = 200
        Me.ComboBox16.FormattingEnabled = True
        Me.ComboBox16.IntegralHeight = False
        Me.ComboBox16.Location = New System.Drawing.Point(606, 76)
        Me.ComboBox16.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox16.TabIndex = 105
        'ComboBox17
        Me.ComboBox17.DropDownHeight = 400
        Me.ComboBox17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox17.DropDownWidth = 200
        Me.ComboBox17.FormattingEnabled = True
        Me.ComboBox17.IntegralHeight = False
        Me.ComboBox17.Location = New System.Drawing.Point(606, 113)
        Me.ComboBox17.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox17.Name = "ComboBox17"
        Me.ComboBox17.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox17.TabIndex = 111
        'ComboBox18
        Me.ComboBox18.DropDownHeight = 400
        Me.ComboBox18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox18.DropDownWidth = 200
        Me.ComboBox18.FormattingEnabled = True
        Me.ComboBox18.IntegralHeight = False
        Me.ComboBox18.Location = New System.Drawing.Point(606, 150)
        Me.ComboBox18.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox18.Name = "ComboBox18"
        Me.ComboBox18.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox18.TabIndex = 116
        'ComboBox19
        Me.ComboBox19.DropDownHeight = 400
        Me.ComboBox19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox19.DropDownWidth = 200
        Me.ComboBox19.FormattingEnabled = True
        Me.ComboBox19.IntegralHeight = False
        Me.ComboBox19.Location = New System.Drawing.Point(606, 187)
        Me.ComboBox19.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox19.Name = "ComboBox19"
        Me.ComboBox19.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox19.TabIndex = 121
        'ComboBox20
        Me.ComboBox20.DropDownHeight = 400
        Me.ComboBox20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox20.DropDownWidth = 200
        Me.ComboBox20.FormattingEnabled = True
        Me.ComboBox20.IntegralHeight = False
        Me.ComboBox20.Location = New System.Drawing.Point(606, 224)
        Me.ComboBox20.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox20.Name = "ComboBox20"
        Me.ComboBox20.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox20.TabIndex = 126
        'ComboBox21
        Me.ComboBox21.DropDownHeight = 400
        Me.ComboBox21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox21.DropDownWidth = 200
        Me.ComboBox21.FormattingEnabled = True
        Me.ComboBox21.IntegralHeight = False
        Me.ComboBox21.Location = New System.Drawing.Point(606, 261)
        Me.ComboBox21.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox21.Name = "ComboBox21"
        Me.ComboBox21.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox21.TabIndex = 131
        'ComboBox22
        Me.ComboBox22.DropDownHeight = 400
        Me.ComboBox22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox22.DropDownWidth = 200
        Me.ComboBox22.FormattingEnabled = True
        Me.ComboBox22.IntegralHeight = False
        Me.ComboBox22.Location = New System.Drawing.Point(606, 298)
        Me.ComboBox22.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox22.Name = "ComboBox22"
        Me.ComboBox22.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox22.TabIndex = 136
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(602, 46)
        Me.Label11.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(176, 26)
        Me.Label11.TabIndex = 118
        Me.Label11.Text = "配合g(フィリング等)"
        'TextBox33
        Me.TextBox33.Location = New System.Drawing.Point(1004, 187)
        Me.TextBox33.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox33.MaxLength = 11
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.Size = New System.Drawing.Size(60, 34)
        Me.TextBox33.TabIndex = 125
        'TextBox34
        Me.TextBox34.Location = New System.Drawing.Point(920, 224)
        Me.TextBox34.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox34.MaxLength = 11
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New System.Drawing.Size(60, 34)
        Me.TextBox34.TabIndex = 129
        'TextBox35
        Me.TextBox35.Location = New System.Drawing.Point(1004, 224)
        Me.TextBox35.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox35.MaxLength = 11
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.Size = New System.Drawing.Size(60, 34)
        Me.TextBox35.TabIndex = 130
        'TextBox36
        Me.TextBox36.Location = New System.Drawing.Point(920, 261)
        Me.TextBox36.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox36.MaxLength = 11
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.Size = New System.Drawing.Size(60, 34)
        Me.TextBox36.TabIndex = 134
        'TextBox37
        Me.TextBox37.Location = New System.Drawing.Point(1004, 261)
        Me.TextBox37.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox37.MaxLength = 11
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.Size = New System.Drawing.Size(60, 34)
        Me.TextBox37.TabIndex = 135
        'TextBox38
        Me.TextBox38.Location = New System.Drawing.Point(920, 298)
        Me.TextBox38.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox38.MaxLength = 11
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.Size = New System.Drawing.Size(60, 34)
        Me.TextBox38.TabIndex = 139
        'TextBox39
        Me.TextBox39.Location = New System.Drawing.Point(1004, 298)
        Me.TextBox39.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox39.MaxLength = 11
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.Size = New System.Drawing.Size(60, 34)
        Me.TextBox39.TabIndex = 140
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(982, 46)
        Me.Label12.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(21, 26)
        Me.Label12.TabIndex = 127
        Me.Label12.Text = "/"
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(982, 116)
        Me.Label13.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(21, 26)
        Me.Label13.TabIndex = 115
        Me.Label13.Text = "/"
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(982, 190)
        Me.Label14.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(21, 26)
        Me.Label14.TabIndex = 130
        Me.Label14.Text = "/"
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(982, 153)
        Me.Label15.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(21, 26)
        Me.Label15.TabIndex = 129
        Me.Label15.Text = "/"
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(982, 301)
        Me.Label16.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(21, 26)
        Me.Label16.TabIndex = 133
        Me.Label16.Text = "/"
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(982, 264)
        Me.Label17.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(21, 26)
        Me.Label17.TabIndex = 132
        Me.Label17.Text = "/"
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(982, 227)
        Me.Label18.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(21, 26)
        Me.Label18.TabIndex = 131
        Me.Label18.Text = "/"
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(955, 46)
        Me.Label20.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(25, 26)
        Me.Label20.TabIndex = 135
        Me.Label20.Text = "g"
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(1005, 46)
        Me.Label21.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(67, 26)
        Me.Label21.TabIndex = 136
        Me.Label21.Text = "生地g"
        'Button4
        Me.Button4.Location = New System.Drawing.Point(1352, 340)
        Me.Button4.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(181, 37)
        Me.Button4.TabIndex = 104
        Me.Button4.Text = "画像の削除(&N)"
        Me.Button4.UseVisualStyleBackColor = True
        'HaigoKind15
        Me.HaigoKind15.Location = New System.Drawing.Point(24, 594)
        Me.HaigoKind15.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind15.Name = "HaigoKind15"
        Me.HaigoKind15.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind15.TabIndex = 73
        'HaigoKind14
        Me.HaigoKind14.Location = New System.Drawing.Point(24, 557)
        Me.HaigoKind14.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind14.Name = "HaigoKind14"
        Me.HaigoKind14.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind14.TabIndex = 68
        'HaigoKind13
        Me.HaigoKind13.Location = New System.Drawing.Point(24, 520)
        Me.HaigoKind13.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind13.Name = "HaigoKind13"
        Me.HaigoKind13.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind13.TabIndex = 63
        'HaigoKind12
        Me.HaigoKind12.Location = New System.Drawing.Point(24, 483)
        Me.HaigoKind12.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind12.Name = "HaigoKind12"
        Me.HaigoKind12.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind12.TabIndex = 58
        'HaigoKind11
        Me.HaigoKind11.Location = New System.Drawing.Point(24, 446)
        Me.HaigoKind11.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind11.Name = "HaigoKind11"
        Me.HaigoKind11.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind11.TabIndex = 53
        'HaigoKind10
        Me.HaigoKind10.Location = New System.Drawing.Point(24, 409)
        Me.HaigoKind10.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind10.Name = "HaigoKind10"
        Me.HaigoKind10.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind10.TabIndex = 48
        'HaigoKind9
        Me.HaigoKind9.Location = New System.Drawing.Point(24, 372)
        Me.HaigoKind9.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind9.Name = "HaigoKind9"
        Me.HaigoKind9.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind9.TabIndex = 43
        'HaigoKind8
        Me.HaigoKind8.Location = New System.Drawing.Point(24, 335)
        Me.HaigoKind8.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind8.Name = "HaigoKind8"
        Me.HaigoKind8.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind8.TabIndex = 38
        'HaigoKind7
        Me.HaigoKind7.Location = New System.Drawing.Point(24, 298)
        Me.HaigoKind7.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind7.Name = "HaigoKind7"
        Me.HaigoKind7.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind7.TabIndex = 33
        'HaigoKind6
        Me.HaigoKind6.Location = New System.Drawing.Point(24, 261)
        Me.HaigoKind6.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind6.Name = "HaigoKind6"
        Me.HaigoKind6.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind6.TabIndex = 28
        'HaigoKind5
        Me.HaigoKind5.Location = New System.Drawing.Point(24, 224)
        Me.HaigoKind5.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind5.Name = "HaigoKind5"
        Me.HaigoKind5.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind5.TabIndex = 23
        'HaigoKind4
        Me.HaigoKind4.Location = New System.Drawing.Point(24, 187)
        Me.HaigoKind4.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind4.Name = "HaigoKind4"
        Me.HaigoKind4.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind4.TabIndex = 18
        'HaigoKind3
        Me.HaigoKind3.Location = New System.Drawing.Point(24, 150)
        Me.HaigoKind3.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind3.Name = "HaigoKind3"
        Me.HaigoKind3.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind3.TabIndex = 13
        'HaigoKind2
        Me.HaigoKind2.Location = New System.Drawing.Point(24, 113)
        Me.HaigoKind2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind2.Name = "HaigoKind2"
        Me.HaigoKind2.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind2.TabIndex = 8
        'HaigoKind1
        Me.HaigoKind1.Location = New System.Drawing.Point(24, 76)
        Me.HaigoKind1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind1.Name = "HaigoKind1"
        Me.HaigoKind1.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind1.TabIndex = 3
        'Label23
        Me.Label23.Location = New System.Drawing.Point(0, 46)
        Me.Label23.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(96, 26)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "配合種別"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(982, 79)
        Me.Label24.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(21, 26)
        Me.Label24.TabIndex = 109
        Me.Label24.Text = "/"
        'Button5
        Me.Button5.Location = New System.Drawing.Point(1315, 831)
        Me.Button5.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(150, 37)
        Me.Button5.TabIndex = 198
        Me.Button5.Text = "リセット(&R)"
        Me.Button5.UseVisualStyleBackColor = True
        'ListBox1
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 26
        Me.ListBox1.Location = New System.Drawing.Point(466, 123)
        Me.ListBox1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(115, 30)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 216
        Me.ListBox1.TabStop = False
        Me.ListBox1.Visible = False
        'HaigoKind20
        Me.HaigoKind20.Location = New System.Drawing.Point(24, 779)
        Me.HaigoKind20.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind20.Name = "HaigoKind20"
        Me.HaigoKind20.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind20.TabIndex = 98
        'HaigoKind19
        Me.HaigoKind19.Location = New System.Drawing.Point(24, 742)
        Me.HaigoKind19.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind19.Name = "HaigoKind19"
        Me.HaigoKind19.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind19.TabIndex = 93
        'HaigoKind18
        Me.HaigoKind18.Location = New System.Drawing.Point(24, 705)
        Me.HaigoKind18.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind18.Name = "HaigoKind18"
        Me.HaigoKind18.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind18.TabIndex = 88
        'HaigoKind17
        Me.HaigoKind17.Location = New System.Drawing.Point(24, 668)
        Me.HaigoKind17.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind17.Name = "HaigoKind17"
        Me.HaigoKind17.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind17.TabIndex = 83
        'HaigoKind16
        Me.HaigoKind16.Location = New System.Drawing.Point(24, 631)
        Me.HaigoKind16.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.HaigoKind16.Name = "HaigoKind16"
        Me.HaigoKind16.Size = New System.Drawing.Size(66, 34)
        Me.HaigoKind16.TabIndex = 78
        'TextBox19_5
        Me.TextBox19_5.Location = New System.Drawing.Point(413, 779)
        Me.TextBox19_5.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox19_5.MaxLength = 11
        Me.TextBox19_5.Name = "TextBox19_5"
        Me.TextBox19_5.Size = New System.Drawing.Size(60, 34)
        Me.TextBox19_5.TabIndex = 102
        'TextBox19_4
        Me.TextBox19_4.Location = New System.Drawing.Point(413, 742)
        Me.TextBox19_4.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox19_4.MaxLength = 11
        Me.TextBox19_4.Name = "TextBox19_4"
        Me.TextBox19_4.Size = New System.Drawing.Size(60, 34)
        Me.TextBox19_4.TabIndex = 97
        'TextBox19_3
        Me.TextBox19_3.Location = New System.Drawing.Point(413, 705)
        Me.TextBox19_3.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox19_3.MaxLength = 11
        Me.TextBox19_3.Name = "TextBox19_3"
        Me.TextBox19_3.Size = New System.Drawing.Size(60, 34)
        Me.TextBox19_3.TabIndex = 92
        'TextBox19_2
        Me.TextBox19_2.Location = New System.Drawing.Point(413, 668)
        Me.TextBox19_2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox19_2.MaxLength = 11
        Me.TextBox19_2.Name = "TextBox19_2"
        Me.TextBox19_2.Size = New System.Drawing.Size(60, 34)
        Me.TextBox19_2.TabIndex = 87
        'TextBox19_1
        Me.TextBox19_1.Location = New System.Drawing.Point(413, 631)
        Me.TextBox19_1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox19_1.MaxLength = 11
        Me.TextBox19_1.Name = "TextBox19_1"
        Me.TextBox19_1.Size = New System.Drawing.Size(60, 34)
        Me.TextBox19_1.TabIndex = 82
        'ComboBox15_5
        Me.ComboBox15_5.DropDownHeight = 400
        Me.ComboBox15_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15_5.DropDownWidth = 200
        Me.ComboBox15_5.FormattingEnabled = True
        Me.ComboBox15_5.IntegralHeight = False
        Me.ComboBox15_5.Location = New System.Drawing.Point(96, 779)
        Me.ComboBox15_5.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox15_5.Name = "ComboBox15_5"
        Me.ComboBox15_5.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox15_5.TabIndex = 99
        'ComboBox15_4
        Me.ComboBox15_4.DropDownHeight = 400
        Me.ComboBox15_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15_4.DropDownWidth = 200
        Me.ComboBox15_4.FormattingEnabled = True
        Me.ComboBox15_4.IntegralHeight = False
        Me.ComboBox15_4.Location = New System.Drawing.Point(96, 742)
        Me.ComboBox15_4.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox15_4.Name = "ComboBox15_4"
        Me.ComboBox15_4.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox15_4.TabIndex = 94
        'ComboBox15_3
        Me.ComboBox15_3.DropDownHeight = 400
        Me.ComboBox15_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15_3.DropDownWidth = 200
        Me.ComboBox15_3.FormattingEnabled = True
        Me.ComboBox15_3.IntegralHeight = False
        Me.ComboBox15_3.Location = New System.Drawing.Point(96, 705)
        Me.ComboBox15_3.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox15_3.Name = "ComboBox15_3"
        Me.ComboBox15_3.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox15_3.TabIndex = 89
        'ComboBox15_2
        Me.ComboBox15_2.DropDownHeight = 400
        Me.ComboBox15_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15_2.DropDownWidth = 200
        Me.ComboBox15_2.FormattingEnabled = True
        Me.ComboBox15_2.IntegralHeight = False
        Me.ComboBox15_2.Location = New System.Drawing.Point(96, 668)
        Me.ComboBox15_2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox15_2.Name = "ComboBox15_2"
        Me.ComboBox15_2.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox15_2.TabIndex = 84
        'ComboBox15_1
        Me.ComboBox15_1.DropDownHeight = 400
        Me.ComboBox15_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15_1.DropDownWidth = 200
        Me.ComboBox15_1.FormattingEnabled = True
        Me.ComboBox15_1.IntegralHeight = False
        Me.ComboBox15_1.Location = New System.Drawing.Point(96, 631)
        Me.ComboBox15_1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox15_1.Name = "ComboBox15_1"
        Me.ComboBox15_1.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox15_1.TabIndex = 79
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(982, 485)
        Me.Label9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(21, 26)
        Me.Label9.TabIndex = 251
        Me.Label9.Text = "/"
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(982, 449)
        Me.Label10.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 26)
        Me.Label10.TabIndex = 250
        Me.Label10.Text = "/"
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(982, 412)
        Me.Label25.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(21, 26)
        Me.Label25.TabIndex = 249
        Me.Label25.Text = "/"
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(982, 375)
        Me.Label26.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(21, 26)
        Me.Label26.TabIndex = 248
        Me.Label26.Text = "/"
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(982, 338)
        Me.Label27.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(21, 26)
        Me.Label27.TabIndex = 247
        Me.Label27.Text = "/"
        'TextBox43
        Me.TextBox43.Location = New System.Drawing.Point(1004, 372)
        Me.TextBox43.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox43.MaxLength = 11
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.Size = New System.Drawing.Size(60, 34)
        Me.TextBox43.TabIndex = 150
        'TextBox44
        Me.TextBox44.Location = New System.Drawing.Point(920, 409)
        Me.TextBox44.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox44.MaxLength = 11
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.Size = New System.Drawing.Size(60, 34)
        Me.TextBox44.TabIndex = 154
        'TextBox45
        Me.TextBox45.Location = New System.Drawing.Point(1004, 409)
        Me.TextBox45.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox45.MaxLength = 11
        Me.TextBox45.Name = "TextBox45"
        Me.TextBox45.Size = New System.Drawing.Size(60, 34)
        Me.TextBox45.TabIndex = 155
        'TextBox46
        Me.TextBox46.Location = New System.Drawing.Point(920, 446)
        Me.TextBox46.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox46.MaxLength = 11
        Me.TextBox46.Name = "TextBox46"
        Me.TextBox46.Size = New System.Drawing.Size(60, 34)
        Me.TextBox46.TabIndex = 159
        'TextBox47
        Me.TextBox47.Location = New System.Drawing.Point(1004, 446)
        Me.TextBox47.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox47.MaxLength = 11
        Me.TextBox47.Name = "TextBox47"
        Me.TextBox47.Size = New System.Drawing.Size(60, 34)
        Me.TextBox47.TabIndex = 160
        'TextBox48
        Me.TextBox48.Location = New System.Drawing.Point(920, 483)
        Me.TextBox48.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox48.MaxLength = 11
        Me.TextBox48.Name = "TextBox48"
        Me.TextBox48.Size = New System.Drawing.Size(60, 34)
        Me.TextBox48.TabIndex = 164
        'TextBox49
        Me.TextBox49.Location = New System.Drawing.Point(1004, 483)
        Me.TextBox49.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox49.MaxLength = 11
        Me.TextBox49.Name = "TextBox49"
        Me.TextBox49.Size = New System.Drawing.Size(60, 34)
        Me.TextBox49.TabIndex = 165
        'TextBox40
        Me.TextBox40.Location = New System.Drawing.Point(920, 335)
        Me.TextBox40.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox40.MaxLength = 11
        Me.TextBox40.Name = "TextBox40"
        Me.TextBox40.Size = New System.Drawing.Size(60, 34)
        Me.TextBox40.TabIndex = 144
        'TextBox41
        Me.TextBox41.Location = New System.Drawing.Point(1004, 335)
        Me.TextBox41.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox41.MaxLength = 11
        Me.TextBox41.Name = "TextBox41"
        Me.TextBox41.Size = New System.Drawing.Size(60, 34)
        Me.TextBox41.TabIndex = 145
        'TextBox42
        Me.TextBox42.Location = New System.Drawing.Point(920, 372)
        Me.TextBox42.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox42.MaxLength = 11
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.Size = New System.Drawing.Size(60, 34)
        Me.TextBox42.TabIndex = 149
        'ComboBox23
        Me.ComboBox23.DropDownHeight = 400
        Me.ComboBox23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox23.DropDownWidth = 200
        Me.ComboBox23.FormattingEnabled = True
        Me.ComboBox23.IntegralHeight = False
        Me.ComboBox23.Location = New System.Drawing.Point(606, 335)
        Me.ComboBox23.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox23.Name = "ComboBox23"
        Me.ComboBox23.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox23.TabIndex = 141
        'ComboBox24
        Me.ComboBox24.DropDownHeight = 400
        Me.ComboBox24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox24.DropDownWidth = 200
        Me.ComboBox24.FormattingEnabled = True
        Me.ComboBox24.IntegralHeight = False
        Me.ComboBox24.Location = New System.Drawing.Point(606, 372)
        Me.ComboBox24.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox24.Name = "ComboBox24"
        Me.ComboBox24.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox24.TabIndex = 146
        'ComboBox25
        Me.ComboBox25.DropDownHeight = 400
        Me.ComboBox25.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox25.DropDownWidth = 200
        Me.ComboBox25.FormattingEnabled = True
        Me.ComboBox25.IntegralHeight = False
        Me.ComboBox25.Location = New System.Drawing.Point(606, 409)
        Me.ComboBox25.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox25.Name = "ComboBox25"
        Me.ComboBox25.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox25.TabIndex = 151
        'ComboBox26
        Me.ComboBox26.DropDownHeight = 400
        Me.ComboBox26.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox26.DropDownWidth = 200
        Me.ComboBox26.FormattingEnabled = True
        Me.ComboBox26.IntegralHeight = False
        Me.ComboBox26.Location = New System.Drawing.Point(606, 446)
        Me.ComboBox26.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox26.Name = "ComboBox26"
        Me.ComboBox26.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox26.TabIndex = 156
        'ComboBox27
        Me.ComboBox27.DropDownHeight = 400
        Me.ComboBox27.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox27.DropDownWidth = 200
        Me.ComboBox27.FormattingEnabled = True
        Me.ComboBox27.IntegralHeight = False
        Me.ComboBox27.Location = New System.Drawing.Point(606, 483)
        Me.ComboBox27.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox27.Name = "ComboBox27"
        Me.ComboBox27.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox27.TabIndex = 161
        'Label28
        Me.Label28.Location = New System.Drawing.Point(1230, 11)
        Me.Label28.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(27, 26)
        Me.Label28.TabIndex = 252
        Me.Label28.Text = "g"
        'Label29
        Me.Label29.Location = New System.Drawing.Point(303, 834)
        Me.Label29.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(37, 26)
        Me.Label29.TabIndex = 253
        Me.Label29.Text = "円"
        'RadioButton1
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(453, 46)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(59, 30)
        Me.RadioButton1.TabIndex = 200
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "%"
        Me.RadioButton1.UseVisualStyleBackColor = True
        'RadioButton2
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(510, 46)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(50, 30)
        Me.RadioButton2.TabIndex = 201
        Me.RadioButton2.Text = "g"
        Me.RadioButton2.UseVisualStyleBackColor = True
        'Button6
        Me.Button6.Location = New System.Drawing.Point(380, 76)
        Me.Button6.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(28, 31)
        Me.Button6.TabIndex = 6
        Me.Button6.Text = "T"
        Me.Button6.UseVisualStyleBackColor = True
        'Button7
        Me.Button7.Location = New System.Drawing.Point(380, 113)
        Me.Button7.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(28, 31)
        Me.Button7.TabIndex = 11
        Me.Button7.Text = "T"
        Me.Button7.UseVisualStyleBackColor = True
        'Button8
        Me.Button8.Location = New System.Drawing.Point(380, 150)
        Me.Button8.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(28, 31)
        Me.Button8.TabIndex = 16
        Me.Button8.Text = "T"
        Me.Button8.UseVisualStyleBackColor = True
        'Button9
        Me.Button9.Location = New System.Drawing.Point(380, 187)
        Me.Button9.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(28, 31)
        Me.Button9.TabIndex = 21
        Me.Button9.Text = "T"
        Me.Button9.UseVisualStyleBackColor = True
        'Button10
        Me.Button10.Location = New System.Drawing.Point(380, 224)
        Me.Button10.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(28, 31)
        Me.Button10.TabIndex = 26
        Me.Button10.Text = "T"
        Me.Button10.UseVisualStyleBackColor = True
        'Button11
        Me.Button11.Location = New System.Drawing.Point(380, 261)
        Me.Button11.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(28, 31)
        Me.Button11.TabIndex = 31
        Me.Button11.Text = "T"
        Me.Button11.UseVisualStyleBackColor = True
        'Button12
        Me.Button12.Location = New System.Drawing.Point(380, 298)
        Me.Button12.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(28, 31)
        Me.Button12.TabIndex = 36
        Me.Button12.Text = "T"
        Me.Button12.UseVisualStyleBackColor = True
        'Button13
        Me.Button13.Location = New System.Drawing.Point(380, 335)
        Me.Button13.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(28, 31)
        Me.Button13.TabIndex = 41
        Me.Button13.Text = "T"
        Me.Button13.UseVisualStyleBackColor = True
        'Button14
        Me.Button14.Location = New System.Drawing.Point(380, 372)
        Me.Button14.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(28, 31)
        Me.Button14.TabIndex = 46
        Me.Button14.Text = "T"
        Me.Button14.UseVisualStyleBackColor = True
        'Button15
        Me.Button15.Location = New System.Drawing.Point(380, 409)
        Me.Button15.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(28, 31)
        Me.Button15.TabIndex = 51
        Me.Button15.Text = "T"
        Me.Button15.UseVisualStyleBackColor = True
        'Button16
        Me.Button16.Location = New System.Drawing.Point(380, 446)
        Me.Button16.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(28, 31)
        Me.Button16.TabIndex = 56
        Me.Button16.Text = "T"
        Me.Button16.UseVisualStyleBackColor = True
        'Button17
        Me.Button17.Location = New System.Drawing.Point(380, 483)
        Me.Button17.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(28, 31)
        Me.Button17.TabIndex = 61
        Me.Button17.Text = "T"
        Me.Button17.UseVisualStyleBackColor = True
        'Button18
        Me.Button18.Location = New System.Drawing.Point(380, 520)
        Me.Button18.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(28, 31)
        Me.Button18.TabIndex = 66
        Me.Button18.Text = "T"
        Me.Button18.UseVisualStyleBackColor = True
        'Button19
        Me.Button19.Location = New System.Drawing.Point(380, 557)
        Me.Button19.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(28, 31)
        Me.Button19.TabIndex = 71
        Me.Button19.Text = "T"
        Me.Button19.UseVisualStyleBackColor = True
        'Button20
        Me.Button20.Location = New System.Drawing.Point(380, 594)
        Me.Button20.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(28, 31)
        Me.Button20.TabIndex = 76
        Me.Button20.Text = "T"
        Me.Button20.UseVisualStyleBackColor = True
        'Button21
        Me.Button21.Location = New System.Drawing.Point(380, 631)
        Me.Button21.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(28, 31)
        Me.Button21.TabIndex = 81
        Me.Button21.Text = "T"
        Me.Button21.UseVisualStyleBackColor = True
        'Button22
        Me.Button22.Location = New System.Drawing.Point(380, 668)
        Me.Button22.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(28, 31)
        Me.Button22.TabIndex = 86
        Me.Button22.Text = "T"
        Me.Button22.UseVisualStyleBackColor = True
        'Button23
        Me.Button23.Location = New System.Drawing.Point(380, 705)
        Me.Button23.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(28, 31)
        Me.Button23.TabIndex = 91
        Me.Button23.Text = "T"
        Me.Button23.UseVisualStyleBackColor = True
        'Button24
        Me.Button24.Location = New System.Drawing.Point(380, 742)
        Me.Button24.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(28, 31)
        Me.Button24.TabIndex = 96
        Me.Button24.Text = "T"
        Me.Button24.UseVisualStyleBackColor = True
        'Button25
        Me.Button25.Location = New System.Drawing.Point(380, 779)
        Me.Button25.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(28, 31)
        Me.Button25.TabIndex = 101
        Me.Button25.Text = "T"
        Me.Button25.UseVisualStyleBackColor = True
        'Button26
        Me.Button26.Location = New System.Drawing.Point(887, 76)
        Me.Button26.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(28, 31)
        Me.Button26.TabIndex = 107
        Me.Button26.Text = "T"
        Me.Button26.UseVisualStyleBackColor = True
        'Button27
        Me.Button27.Location = New System.Drawing.Point(887, 113)
        Me.Button27.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(28, 31)
        Me.Button27.TabIndex = 113
        Me.Button27.Text = "T"
        Me.Button27.UseVisualStyleBackColor = True
        'Button28
        Me.Button28.Location = New System.Drawing.Point(887, 150)
        Me.Button28.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(28, 31)
        Me.Button28.TabIndex = 118
        Me.Button28.Text = "T"
        Me.Button28.UseVisualStyleBackColor = True
        'Button29
        Me.Button29.Location = New System.Drawing.Point(887, 187)
        Me.Button29.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(28, 31)
        Me.Button29.TabIndex = 123
        Me.Button29.Text = "T"
        Me.Button29.UseVisualStyleBackColor = True
        'Button30
        Me.Button30.Location = New System.Drawing.Point(887, 224)
        Me.Button30.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(28, 31)
        Me.Button30.TabIndex = 128
        Me.Button30.Text = "T"
        Me.Button30.UseVisualStyleBackColor = True
        'Button31
        Me.Button31.Location = New System.Drawing.Point(887, 261)
        Me.Button31.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(28, 31)
        Me.Button31.TabIndex = 133
        Me.Button31.Text = "T"
        Me.Button31.UseVisualStyleBackColor = True
        'Button32
        Me.Button32.Location = New System.Drawing.Point(887, 298)
        Me.Button32.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(28, 31)
        Me.Button32.TabIndex = 138
        Me.Button32.Text = "T"
        Me.Button32.UseVisualStyleBackColor = True
        'Button33
        Me.Button33.Location = New System.Drawing.Point(887, 335)
        Me.Button33.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(28, 31)
        Me.Button33.TabIndex = 143
        Me.Button33.Text = "T"
        Me.Button33.UseVisualStyleBackColor = True
        'Button34
        Me.Button34.Location = New System.Drawing.Point(887, 372)
        Me.Button34.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(28, 31)
        Me.Button34.TabIndex = 148
        Me.Button34.Text = "T"
        Me.Button34.UseVisualStyleBackColor = True
        'Button35
        Me.Button35.Location = New System.Drawing.Point(887, 409)
        Me.Button35.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(28, 31)
        Me.Button35.TabIndex = 153
        Me.Button35.Text = "T"
        Me.Button35.UseVisualStyleBackColor = True
        'Button36
        Me.Button36.Location = New System.Drawing.Point(887, 446)
        Me.Button36.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(28, 31)
        Me.Button36.TabIndex = 158
        Me.Button36.Text = "T"
        Me.Button36.UseVisualStyleBackColor = True
        'Button37
        Me.Button37.Location = New System.Drawing.Point(887, 483)
        Me.Button37.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(28, 31)
        Me.Button37.TabIndex = 163
        Me.Button37.Text = "T"
        Me.Button37.UseVisualStyleBackColor = True
        'TreeView1
        Me.TreeView1.Location = New System.Drawing.Point(125, 69)
        Me.TreeView1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(170, 325)
        Me.TreeView1.TabIndex = 1288
        Me.TreeView1.Visible = False
        'TreeView2
        Me.TreeView2.Location = New System.Drawing.Point(111, 374)
        Me.TreeView2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView2.Name = "TreeView2"
        Me.TreeView2.Size = New System.Drawing.Size(200, 325)
        Me.TreeView2.TabIndex = 1289
        Me.TreeView2.Visible = False
        'TreeView3
        Me.TreeView3.Location = New System.Drawing.Point(124, 81)
        Me.TreeView3.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView3.Name = "TreeView3"
        Me.TreeView3.Size = New System.Drawing.Size(170, 325)
        Me.TreeView3.TabIndex = 1290
        Me.TreeView3.Visible = False
        'TreeView4
        Me.TreeView4.Location = New System.Drawing.Point(125, 97)
        Me.TreeView4.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView4.Name = "TreeView4"
        Me.TreeView4.Size = New System.Drawing.Size(170, 325)
        Me.TreeView4.TabIndex = 1291
        Me.TreeView4.Visible = False
        'TreeView5
        Me.TreeView5.Location = New System.Drawing.Point(124, 109)
        Me.TreeView5.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView5.Name = "TreeView5"
        Me.TreeView5.Size = New System.Drawing.Size(170, 325)
        Me.TreeView5.TabIndex = 1292
        Me.TreeView5.Visible = False
        'TreeView6
        Me.TreeView6.Location = New System.Drawing.Point(125, 127)
        Me.TreeView6.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView6.Name = "TreeView6"
        Me.TreeView6.Size = New System.Drawing.Size(170, 325)
        Me.TreeView6.TabIndex = 1293
        Me.TreeView6.Visible = False
        'TreeView7
        Me.TreeView7.Location = New System.Drawing.Point(124, 143)
        Me.TreeView7.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView7.Name = "TreeView7"
        Me.TreeView7.Size = New System.Drawing.Size(170, 325)
        Me.TreeView7.TabIndex = 1294
        Me.TreeView7.Visible = False
        'TreeView8
        Me.TreeView8.Location = New System.Drawing.Point(125, 161)
        Me.TreeView8.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView8.Name = "TreeView8"
        Me.TreeView8.Size = New System.Drawing.Size(170, 325)
        Me.TreeView8.TabIndex = 1295
        Me.TreeView8.Visible = False
        'TreeView9
        Me.TreeView9.Location = New System.Drawing.Point(125, 176)
        Me.TreeView9.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView9.Name = "TreeView9"
        Me.TreeView9.Size = New System.Drawing.Size(170, 325)
        Me.TreeView9.TabIndex = 1296
        Me.TreeView9.Visible = False
        'TreeView10
        Me.TreeView10.Location = New System.Drawing.Point(125, 191)
        Me.TreeView10.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView10.Name = "TreeView10"
        Me.TreeView10.Size = New System.Drawing.Size(170, 325)
        Me.TreeView10.TabIndex = 1297
        Me.TreeView10.Visible = False
        'TreeView11
        Me.TreeView11.Location = New System.Drawing.Point(125, 208)
        Me.TreeView11.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView11.Name = "TreeView11"
        Me.TreeView11.Size = New System.Drawing.Size(170, 325)
        Me.TreeView11.TabIndex = 1298
        Me.TreeView11.Visible = False
        'TreeView12
        Me.TreeView12.Location = New System.Drawing.Point(111, 284)
        Me.TreeView12.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView12.Name = "TreeView12"
        Me.TreeView12.Size = New System.Drawing.Size(200, 325)
        Me.TreeView12.TabIndex = 1299
        Me.TreeView12.Visible = False
        'TreeView13
        Me.TreeView13.Location = New System.Drawing.Point(111, 304)
        Me.TreeView13.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView13.Name = "TreeView13"
        Me.TreeView13.Size = New System.Drawing.Size(200, 325)
        Me.TreeView13.TabIndex = 1300
        Me.TreeView13.Visible = False
        'TreeView14
        Me.TreeView14.Location = New System.Drawing.Point(112, 313)
        Me.TreeView14.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView14.Name = "TreeView14"
        Me.TreeView14.Size = New System.Drawing.Size(200, 325)
        Me.TreeView14.TabIndex = 1301
        Me.TreeView14.Visible = False
        'TreeView15
        Me.TreeView15.Location = New System.Drawing.Point(111, 334)
        Me.TreeView15.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView15.Name = "TreeView15"
        Me.TreeView15.Size = New System.Drawing.Size(200, 325)
        Me.TreeView15.TabIndex = 1302
        Me.TreeView15.Visible = False
        'TreeView16
        Me.TreeView16.Location = New System.Drawing.Point(111, 356)
        Me.TreeView16.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView16.Name = "TreeView16"
        Me.TreeView16.Size = New System.Drawing.Size(200, 325)
        Me.TreeView16.TabIndex = 1303
        Me.TreeView16.Visible = False
        'TreeView17
        Me.TreeView17.Location = New System.Drawing.Point(111, 220)
        Me.TreeView17.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView17.Name = "TreeView17"
        Me.TreeView17.Size = New System.Drawing.Size(201, 325)
        Me.TreeView17.TabIndex = 1304
        Me.TreeView17.Visible = False
        'TreeView18
        Me.TreeView18.Location = New System.Drawing.Point(111, 236)
        Me.TreeView18.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView18.Name = "TreeView18"
        Me.TreeView18.Size = New System.Drawing.Size(201, 325)
        Me.TreeView18.TabIndex = 1305
        Me.TreeView18.Visible = False
        'TreeView19
        Me.TreeView19.Location = New System.Drawing.Point(111, 248)
        Me.TreeView19.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView19.Name = "TreeView19"
        Me.TreeView19.Size = New System.Drawing.Size(201, 325)
        Me.TreeView19.TabIndex = 1306
        Me.TreeView19.Visible = False
        'TreeView20
        Me.TreeView20.Location = New System.Drawing.Point(111, 266)
        Me.TreeView20.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView20.Name = "TreeView20"
        Me.TreeView20.Size = New System.Drawing.Size(201, 325)
        Me.TreeView20.TabIndex = 1307
        Me.TreeView20.Visible = False
        'TreeView21
        Me.TreeView21.Location = New System.Drawing.Point(690, 75)
        Me.TreeView21.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView21.Name = "TreeView21"
        Me.TreeView21.Size = New System.Drawing.Size(155, 325)
        Me.TreeView21.TabIndex = 1308
        Me.TreeView21.Visible = False
        'TreeView22
        Me.TreeView22.Location = New System.Drawing.Point(690, 93)
        Me.TreeView22.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView22.Name = "TreeView22"
        Me.TreeView22.Size = New System.Drawing.Size(155, 325)
        Me.TreeView22.TabIndex = 1309
        Me.TreeView22.Visible = False
        'TreeView23
        Me.TreeView23.Location = New System.Drawing.Point(690, 115)
        Me.TreeView23.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView23.Name = "TreeView23"
        Me.TreeView23.Size = New System.Drawing.Size(155, 325)
        Me.TreeView23.TabIndex = 1310
        Me.TreeView23.Visible = False
        'TreeView24
        Me.TreeView24.Location = New System.Drawing.Point(690, 140)
        Me.TreeView24.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView24.Name = "TreeView24"
        Me.TreeView24.Size = New System.Drawing.Size(155, 325)
        Me.TreeView24.TabIndex = 1311
        Me.TreeView24.Visible = False
        'TreeView25
        Me.TreeView25.Location = New System.Drawing.Point(690, 166)
        Me.TreeView25.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView25.Name = "TreeView25"
        Me.TreeView25.Size = New System.Drawing.Size(155, 325)
        Me.TreeView25.TabIndex = 1312
        Me.TreeView25.Visible = False
        'TreeView26
        Me.TreeView26.Location = New System.Drawing.Point(690, 191)
        Me.TreeView26.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView26.Name = "TreeView26"
        Me.TreeView26.Size = New System.Drawing.Size(155, 325)
        Me.TreeView26.TabIndex = 1313
        Me.TreeView26.Visible = False
        'TreeView27
        Me.TreeView27.Location = New System.Drawing.Point(690, 214)
        Me.TreeView27.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView27.Name = "TreeView27"
        Me.TreeView27.Size = New System.Drawing.Size(155, 325)
        Me.TreeView27.TabIndex = 1314
        Me.TreeView27.Visible = False
        'TreeView28
        Me.TreeView28.Location = New System.Drawing.Point(690, 239)
        Me.TreeView28.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView28.Name = "TreeView28"
        Me.TreeView28.Size = New System.Drawing.Size(155, 325)
        Me.TreeView28.TabIndex = 1315
        Me.TreeView28.Visible = False
        'TreeView29
        Me.TreeView29.Location = New System.Drawing.Point(690, 263)
        Me.TreeView29.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView29.Name = "TreeView29"
        Me.TreeView29.Size = New System.Drawing.Size(155, 325)
        Me.TreeView29.TabIndex = 1316
        Me.TreeView29.Visible = False
        'TreeView30
        Me.TreeView30.Location = New System.Drawing.Point(690, 289)
        Me.TreeView30.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView30.Name = "TreeView30"
        Me.TreeView30.Size = New System.Drawing.Size(155, 325)
        Me.TreeView30.TabIndex = 1317
        Me.TreeView30.Visible = False
        'TreeView31
        Me.TreeView31.Location = New System.Drawing.Point(690, 311)
        Me.TreeView31.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView31.Name = "TreeView31"
        Me.TreeView31.Size = New System.Drawing.Size(155, 325)
        Me.TreeView31.TabIndex = 1318
        Me.TreeView31.Visible = False
        'TreeView32
        Me.TreeView32.Location = New System.Drawing.Point(690, 329)
        Me.TreeView32.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView32.Name = "TreeView32"
        Me.TreeView32.Size = New System.Drawing.Size(155, 325)
        Me.TreeView32.TabIndex = 1319
        Me.TreeView32.Visible = False
        'ComboBox28
        Me.ComboBox28.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox28.FormattingEnabled = True
        Me.ComboBox28.Items.AddRange(New Object() {"分割重量で統一", "個別に入力"})
        Me.ComboBox28.Location = New System.Drawing.Point(1431, 8)
        Me.ComboBox28.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox28.Name = "ComboBox28"
        Me.ComboBox28.Size = New System.Drawing.Size(193, 34)
        Me.ComboBox28.TabIndex = 173
        Me.ComboBox28.Tag = ""
        'Label19
        Me.Label19.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(1280, 9)
        Me.Label19.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(152, 26)
        Me.Label19.TabIndex = 1321
        Me.Label19.Text = "単位生地重量"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Button38
        Me.Button38.Location = New System.Drawing.Point(346, 76)
        Me.Button38.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(28, 31)
        Me.Button38.TabIndex = 5
        Me.Button38.Text = "S"
        Me.Button38.UseVisualStyleBackColor = True
        'Button39
        Me.Button39.Location = New System.Drawing.Point(346, 113)
        Me.Button39.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(28, 31)
        Me.Button39.TabIndex = 10
        Me.Button39.Text = "S"
        Me.Button39.UseVisualStyleBackColor = True
        'Button40
        Me.Button40.Location = New System.Drawing.Point(346, 150)
        Me.Button40.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(28, 31)
        Me.Button40.TabIndex = 15
        Me.Button40.Text = "S"
        Me.Button40.UseVisualStyleBackColor = True
        'Button41
        Me.Button41.Location = New System.Drawing.Point(346, 187)
        Me.Button41.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(28, 31)
        Me.Button41.TabIndex = 20
        Me.Button41.Text = "S"
        Me.Button41.UseVisualStyleBackColor = True
        'Button42
        Me.Button42.Location = New System.Drawing.Point(346, 224)
        Me.Button42.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(28, 31)
        Me.Button42.TabIndex = 25
        Me.Button42.Text = "S"
        Me.Button42.UseVisualStyleBackColor = True
        'Button43
        Me.Button43.Location = New System.Drawing.Point(346, 261)
        Me.Button43.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(28, 31)
        Me.Button43.TabIndex = 30
        Me.Button43.Text = "S"
        Me.Button43.UseVisualStyleBackColor = True
        'Button44
        Me.Button44.Location = New System.Drawing.Point(346, 298)
        Me.Button44.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(28, 31)
        Me.Button44.TabIndex = 35
        Me.Button44.Text = "S"
        Me.Button44.UseVisualStyleBackColor = True
        'Button45
        Me.Button45.Location = New System.Drawing.Point(346, 335)
        Me.Button45.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(28, 31)
        Me.Button45.TabIndex = 40
        Me.Button45.Text = "S"
        Me.Button45.UseVisualStyleBackColor = True
        'Button46
        Me.Button46.Location = New System.Drawing.Point(346, 372)
        Me.Button46.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(28, 31)
        Me.Button46.TabIndex = 45
        Me.Button46.Text = "S"
        Me.Button46.UseVisualStyleBackColor = True
        'Button47
        Me.Button47.Location = New System.Drawing.Point(346, 409)
        Me.Button47.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(28, 31)
        Me.Button47.TabIndex = 50
        Me.Button47.Text = "S"
        Me.Button47.UseVisualStyleBackColor = True
        'Button48
        Me.Button48.Location = New System.Drawing.Point(346, 446)
        Me.Button48.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(28, 31)
        Me.Button48.TabIndex = 55
        Me.Button48.Text = "S"
        Me.Button48.UseVisualStyleBackColor = True
        'Button49
        Me.Button49.Location = New System.Drawing.Point(346, 483)
        Me.Button49.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(28, 31)
        Me.Button49.TabIndex = 60
        Me.Button49.Text = "S"
        Me.Button49.UseVisualStyleBackColor = True
        'Button50
        Me.Button50.Location = New System.Drawing.Point(346, 520)
        Me.Button50.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(28, 31)
        Me.Button50.TabIndex = 65
        Me.Button50.Text = "S"
        Me.Button50.UseVisualStyleBackColor = True
        'Button51
        Me.Button51.Location = New System.Drawing.Point(346, 557)
        Me.Button51.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(28, 31)
        Me.Button51.TabIndex = 70
        Me.Button51.Text = "S"
        Me.Button51.UseVisualStyleBackColor = True
        'Button52
        Me.Button52.Location = New System.Drawing.Point(346, 594)
        Me.Button52.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(28, 31)
        Me.Button52.TabIndex = 75
        Me.Button52.Text = "S"
        Me.Button52.UseVisualStyleBackColor = True
        'Button53
        Me.Button53.Location = New System.Drawing.Point(346, 631)
        Me.Button53.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(28, 31)
        Me.Button53.TabIndex = 80
        Me.Button53.Text = "S"
        Me.Button53.UseVisualStyleBackColor = True
        'Button54
        Me.Button54.Location = New System.Drawing.Point(346, 668)
        Me.Button54.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(28, 31)
        Me.Button54.TabIndex = 85
        Me.Button54.Text = "S"
        Me.Button54.UseVisualStyleBackColor = True
        'Button55
        Me.Button55.Location = New System.Drawing.Point(346, 705)
        Me.Button55.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(28, 31)
        Me.Button55.TabIndex = 90
        Me.Button55.Text = "S"
        Me.Button55.UseVisualStyleBackColor = True
        'Button56
        Me.Button56.Location = New System.Drawing.Point(346, 742)
        Me.Button56.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button56.Name = "Button56"
        Me.Button56.Size = New System.Drawing.Size(28, 31)
        Me.Button56.TabIndex = 95
        Me.Button56.Text = "S"
        Me.Button56.UseVisualStyleBackColor = True
        'Button57
        Me.Button57.Location = New System.Drawing.Point(346, 779)
        Me.Button57.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(28, 31)
        Me.Button57.TabIndex = 100
        Me.Button57.Text = "S"
        Me.Button57.UseVisualStyleBackColor = True
        'Button58
        Me.Button58.Location = New System.Drawing.Point(855, 76)
        Me.Button58.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(28, 31)
        Me.Button58.TabIndex = 106
        Me.Button58.Text = "S"
        Me.Button58.UseVisualStyleBackColor = True
        'Button59
        Me.Button59.Location = New System.Drawing.Point(855, 113)
        Me.Button59.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(28, 31)
        Me.Button59.TabIndex = 112
        Me.Button59.Text = "S"
        Me.Button59.UseVisualStyleBackColor = True
        'Button60
        Me.Button60.Location = New System.Drawing.Point(855, 150)
        Me.Button60.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(28, 31)
        Me.Button60.TabIndex = 117
        Me.Button60.Text = "S"
        Me.Button60.UseVisualStyleBackColor = True
        'Button61
        Me.Button61.Location = New System.Drawing.Point(855, 187)
        Me.Button61.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(28, 31)
        Me.Button61.TabIndex = 122
        Me.Button61.Text = "S"
        Me.Button61.UseVisualStyleBackColor = True
        'Button62
        Me.Button62.Location = New System.Drawing.Point(855, 224)
        Me.Button62.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(28, 31)
        Me.Button62.TabIndex = 127
        Me.Button62.Text = "S"
        Me.Button62.UseVisualStyleBackColor = True
        'Button63
        Me.Button63.Location = New System.Drawing.Point(855, 261)
        Me.Button63.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button63.Name = "Button63"
        Me.Button63.Size = New System.Drawing.Size(28, 31)
        Me.Button63.TabIndex = 132
        Me.Button63.Text = "S"
        Me.Button63.UseVisualStyleBackColor = True
        'Button64
        Me.Button64.Location = New System.Drawing.Point(855, 298)
        Me.Button64.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(28, 31)
        Me.Button64.TabIndex = 137
        Me.Button64.Text = "S"
        Me.Button64.UseVisualStyleBackColor = True
        'Button65
        Me.Button65.Location = New System.Drawing.Point(855, 335)
        Me.Button65.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(28, 31)
        Me.Button65.TabIndex = 142
        Me.Button65.Text = "S"
        Me.Button65.UseVisualStyleBackColor = True
        'Button66
        Me.Button66.Location = New System.Drawing.Point(855, 372)
        Me.Button66.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(28, 31)
        Me.Button66.TabIndex = 147
        Me.Button66.Text = "S"
        Me.Button66.UseVisualStyleBackColor = True
        'Button67
        Me.Button67.Location = New System.Drawing.Point(855, 409)
        Me.Button67.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(28, 31)
        Me.Button67.TabIndex = 152
        Me.Button67.Text = "S"
        Me.Button67.UseVisualStyleBackColor = True
        'Button68
        Me.Button68.Location = New System.Drawing.Point(855, 446)
        Me.Button68.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(28, 31)
        Me.Button68.TabIndex = 157
        Me.Button68.Text = "S"
        Me.Button68.UseVisualStyleBackColor = True
        'Button69
        Me.Button69.Location = New System.Drawing.Point(855, 483)
        Me.Button69.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(28, 31)
        Me.Button69.TabIndex = 162
        Me.Button69.Text = "S"
        Me.Button69.UseVisualStyleBackColor = True
        'ListBox2
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 26
        Me.ListBox2.Location = New System.Drawing.Point(466, 161)
        Me.ListBox2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(115, 30)
        Me.ListBox2.TabIndex = 1354
        Me.ListBox2.TabStop = False
        Me.ListBox2.Visible = False
        'ListBox3
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 26
        Me.ListBox3.Location = New System.Drawing.Point(466, 237)
        Me.ListBox3.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(113, 30)
        Me.ListBox3.TabIndex = 1355
        Me.ListBox3.TabStop = False
        Me.ListBox3.Visible = False
        'ComboBox29
        Me.ComboBox29.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox29.FormattingEnabled = True
        Me.ComboBox29.Location = New System.Drawing.Point(850, 8)
        Me.ComboBox29.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ComboBox29.Name = "ComboBox29"
        Me.ComboBox29.Size = New System.Drawing.Size(191, 34)
        Me.ComboBox29.TabIndex = 2
        'Label22
        Me.Label22.Location = New System.Drawing.Point(788, 9)
        Me.Label22.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(60, 26)
        Me.Label22.TabIndex = 1357
        Me.Label22.Text = "分類"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        'TextBox50
        Me.TextBox50.Location = New System.Drawing.Point(607, 671)
        Me.TextBox50.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox50.Multiline = True
        Me.TextBox50.Name = "TextBox50"
        Me.TextBox50.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox50.Size = New System.Drawing.Size(433, 70)
        Me.TextBox50.TabIndex = 168
        'Label30
        Me.Label30.Location = New System.Drawing.Point(474, 680)
        Me.Label30.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(130, 24)
        Me.Label30.TabIndex = 1359
        Me.Label30.Text = "製法の要点"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label31
        Me.Label31.Location = New System.Drawing.Point(474, 744)
        Me.Label31.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(130, 24)
        Me.Label31.TabIndex = 1361
        Me.Label31.Text = "備考"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
        'TextBox51
        Me.TextBox51.Location = New System.Drawing.Point(606, 744)
        Me.TextBox51.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox51.Multiline = True
        Me.TextBox51.Name = "TextBox51"
        Me.TextBox51.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox51.Size = New System.Drawing.Size(433, 70)
        Me.TextBox51.TabIndex = 169
        'ComboBox30
        Me.ComboBox30.FormattingEnabled = True
        Me.ComboBox30.Items.AddRange(New Object() {"", "8%", "10%"})
        Me.ComboBox30.Location = New System.Drawing.Point(428, 831)
        Me.ComboBox30.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox30.Name = "ComboBox30"
        Me.ComboBox30.Size = New System.Drawing.Size(86, 34)
        Me.ComboBox30.TabIndex = 174
        'Label32
        Me.Label32.Location = New System.Drawing.Point(367, 834)
        Me.Label32.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(60, 26)
        Me.Label32.TabIndex = 1664
        Me.Label32.Text = "税率"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label33
        Me.Label33.Location = New System.Drawing.Point(769, 834)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(33, 26)
        Me.Label33.TabIndex = 1668
        Me.Label33.Text = "%"
        'Label34
        Me.Label34.Location = New System.Drawing.Point(551, 834)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(143, 26)
        Me.Label34.TabIndex = 1667
        Me.Label34.Text = "仕上り重量比"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        'TextBox52
        Me.TextBox52.Location = New System.Drawing.Point(702, 831)
        Me.TextBox52.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox52.Name = "TextBox52"
        Me.TextBox52.Size = New System.Drawing.Size(59, 34)
        Me.TextBox52.TabIndex = 172
        Me.TextBox52.Text = "100"
        'TextBox53
        Me.TextBox53.Location = New System.Drawing.Point(1191, 412)
        Me.TextBox53.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBox53.Name = "TextBox53"
        Me.TextBox53.Size = New System.Drawing.Size(294, 34)
        Me.TextBox53.TabIndex = 190
        'TextBox54
        Me.TextBox54.Location = New System.Drawing.Point(1191, 450)
        Me.TextBox54.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox54.Multiline = True
        Me.TextBox54.Name = "TextBox54"
        Me.TextBox54.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox54.Size = New System.Drawing.Size(433, 58)
        Me.TextBox54.TabIndex = 191
        'TextBox55
        Me.TextBox55.Location = New System.Drawing.Point(1191, 511)
        Me.TextBox55.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox55.Multiline = True
        Me.TextBox55.Name = "TextBox55"
        Me.TextBox55.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox55.Size = New System.Drawing.Size(433, 58)
        Me.TextBox55.TabIndex = 192
        'TextBox56
        Me.TextBox56.Location = New System.Drawing.Point(1191, 694)
        Me.TextBox56.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox56.Multiline = True
        Me.TextBox56.Name = "TextBox56"
        Me.TextBox56.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox56.Size = New System.Drawing.Size(433, 58)
        Me.TextBox56.TabIndex = 195
        'TextBox57
        Me.TextBox57.Location = New System.Drawing.Point(1191, 755)
        Me.TextBox57.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox57.Multiline = True
        Me.TextBox57.Name = "TextBox57"
        Me.TextBox57.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox57.Size = New System.Drawing.Size(433, 58)
        Me.TextBox57.TabIndex = 196
        'Label37
        Me.Label37.Location = New System.Drawing.Point(1069, 412)
        Me.Label37.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(120, 24)
        Me.Label37.TabIndex = 1676
        Me.Label37.Text = "名称"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label38
        Me.Label38.Location = New System.Drawing.Point(1069, 451)
        Me.Label38.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(120, 24)
        Me.Label38.TabIndex = 1677
        Me.Label38.Text = "原材料名"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label39
        Me.Label39.Location = New System.Drawing.Point(1069, 511)
        Me.Label39.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(120, 24)
        Me.Label39.TabIndex = 1678
        Me.Label39.Text = "添加物"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label40
        Me.Label40.Location = New System.Drawing.Point(1069, 694)
        Me.Label40.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(120, 24)
        Me.Label40.TabIndex = 1679
        Me.Label40.Text = "保存方法"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label41
        Me.Label41.Location = New System.Drawing.Point(1069, 755)
        Me.Label41.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(120, 24)
        Me.Label41.TabIndex = 1680
        Me.Label41.Text = "製造者"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label42
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(1186, 383)
        Me.Label42.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(439, 26)
        Me.Label42.TabIndex = 1681
        Me.Label42.Text = "食品表示ラベル用―――――――――――――"
        'Label43
        Me.Label43.Location = New System.Drawing.Point(1069, 572)
        Me.Label43.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(120, 24)
        Me.Label43.TabIndex = 1683
        Me.Label43.Text = "内容量"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.TopRight
        'TextBox58
        Me.TextBox58.Location = New System.Drawing.Point(1191, 572)
        Me.TextBox58.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox58.Multiline = True
        Me.TextBox58.Name = "TextBox58"
        Me.TextBox58.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox58.Size = New System.Drawing.Size(433, 58)
        Me.TextBox58.TabIndex = 193
        'Label44
        Me.Label44.Location = New System.Drawing.Point(1069, 633)
        Me.Label44.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(120, 24)
        Me.Label44.TabIndex = 1685
        Me.Label44.Text = "消費期限"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopRight
        'TextBox59
        Me.TextBox59.Location = New System.Drawing.Point(1191, 633)
        Me.TextBox59.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox59.Multiline = True
        Me.TextBox59.Name = "TextBox59"
        Me.TextBox59.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox59.Size = New System.Drawing.Size(433, 58)
        Me.TextBox59.TabIndex = 194
        'ComboBox31
        Me.ComboBox31.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox31.DropDownWidth = 200
        Me.ComboBox31.FormattingEnabled = True
        Me.ComboBox31.Location = New System.Drawing.Point(1191, 76)
        Me.ComboBox31.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox31.Name = "ComboBox31"
        Me.ComboBox31.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox31.TabIndex = 175
        'ComboBox32
        Me.ComboBox32.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox32.DropDownWidth = 200
        Me.ComboBox32.FormattingEnabled = True
        Me.ComboBox32.Location = New System.Drawing.Point(1191, 113)
        Me.ComboBox32.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox32.Name = "ComboBox32"
        Me.ComboBox32.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox32.TabIndex = 178
        'ComboBox33
        Me.ComboBox33.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox33.DropDownWidth = 200
        Me.ComboBox33.FormattingEnabled = True
        Me.ComboBox33.Location = New System.Drawing.Point(1191, 150)
        Me.ComboBox33.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox33.Name = "ComboBox33"
        Me.ComboBox33.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox33.TabIndex = 181
        'ComboBox34
        Me.ComboBox34.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox34.DropDownWidth = 200
        Me.ComboBox34.FormattingEnabled = True
        Me.ComboBox34.Location = New System.Drawing.Point(1191, 187)
        Me.ComboBox34.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox34.Name = "ComboBox34"
        Me.ComboBox34.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox34.TabIndex = 184
        'ComboBox35
        Me.ComboBox35.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox35.DropDownWidth = 200
        Me.ComboBox35.FormattingEnabled = True
        Me.ComboBox35.Location = New System.Drawing.Point(1191, 224)
        Me.ComboBox35.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComboBox35.Name = "ComboBox35"
        Me.ComboBox35.Size = New System.Drawing.Size(244, 34)
        Me.ComboBox35.TabIndex = 187
        'TextBox60
        Me.TextBox60.Location = New System.Drawing.Point(1473, 76)
        Me.TextBox60.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox60.MaxLength = 11
        Me.TextBox60.Name = "TextBox60"
        Me.TextBox60.Size = New System.Drawing.Size(60, 34)
        Me.TextBox60.TabIndex = 177
        'TextBox61
        Me.TextBox61.Location = New System.Drawing.Point(1473, 113)
        Me.TextBox61.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox61.MaxLength = 11
        Me.TextBox61.Name = "TextBox61"
        Me.TextBox61.Size = New System.Drawing.Size(60, 34)
        Me.TextBox61.TabIndex = 180
        'TextBox62
        Me.TextBox62.Location = New System.Drawing.Point(1473, 150)
        Me.TextBox62.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox62.MaxLength = 11
        Me.TextBox62.Name = "TextBox62"
        Me.TextBox62.Size = New System.Drawing.Size(60, 34)
        Me.TextBox62.TabIndex = 183
        'TextBox63
        Me.TextBox63.Location = New System.Drawing.Point(1473, 187)
        Me.TextBox63.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox63.MaxLength = 11
        Me.TextBox63.Name = "TextBox63"
        Me.TextBox63.Size = New System.Drawing.Size(60, 34)
        Me.TextBox63.TabIndex = 186
        'TextBox64
        Me.TextBox64.Location = New System.Drawing.Point(1473, 224)
        Me.TextBox64.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox64.MaxLength = 11
        Me.TextBox64.Name = "TextBox64"
        Me.TextBox64.Size = New System.Drawing.Size(60, 34)
        Me.TextBox64.TabIndex = 189
        'Label45
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(1186, 49)
        Me.Label45.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(75, 26)
        Me.Label45.TabIndex = 1696
        Me.Label45.Text = "包材等"
        'Label46
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Meiryo UI", 7.0!)
        Me.Label46.Location = New System.Drawing.Point(1534, 81)
        Me.Label46.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(58, 22)
        Me.Label46.TabIndex = 1702
        Me.Label46.Text = "個(枚)"
        'Label48
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Meiryo UI", 7.0!)
        Me.Label48.Location = New System.Drawing.Point(1253, 51)
        Me.Label48.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(294, 22)
        Me.Label48.TabIndex = 1704
        Me.Label48.Text = "(製品1個分の包材等の個(枚)数を入力)"
        'ListBox4
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.ItemHeight = 26
        Me.ListBox4.Location = New System.Drawing.Point(466, 312)
        Me.ListBox4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(110, 30)
        Me.ListBox4.Sorted = True
        Me.ListBox4.TabIndex = 1705
        Me.ListBox4.Visible = False
        'ListBox5
        Me.ListBox5.FormattingEnabled = True
        Me.ListBox5.ItemHeight = 26
        Me.ListBox5.Location = New System.Drawing.Point(466, 369)
        Me.ListBox5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ListBox5.Name = "ListBox5"
        Me.ListBox5.Size = New System.Drawing.Size(109, 30)
        Me.ListBox5.Sorted = True
        Me.ListBox5.TabIndex = 1706
        Me.ListBox5.Visible = False
        'ListBox6
        Me.ListBox6.FormattingEnabled = True
        Me.ListBox6.ItemHeight = 26
        Me.ListBox6.Location = New System.Drawing.Point(466, 425)
        Me.ListBox6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ListBox6.Name = "ListBox6"
        Me.ListBox6.Size = New System.Drawing.Size(109, 30)
        Me.ListBox6.TabIndex = 1707
        Me.ListBox6.Visible = False
        'TreeView33
        Me.TreeView33.Location = New System.Drawing.Point(1278, 80)
        Me.TreeView33.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView33.Name = "TreeView33"
        Me.TreeView33.Size = New System.Drawing.Size(110, 217)
        Me.TreeView33.TabIndex = 1708
        Me.TreeView33.Visible = False
        'TreeView34
        Me.TreeView34.Location = New System.Drawing.Point(1278, 93)
        Me.TreeView34.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView34.Name = "TreeView34"
        Me.TreeView34.Size = New System.Drawing.Size(110, 217)
        Me.TreeView34.TabIndex = 1709
        Me.TreeView34.Visible = False
        'TreeView35
        Me.TreeView35.Location = New System.Drawing.Point(1278, 105)
        Me.TreeView35.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView35.Name = "TreeView35"
        Me.TreeView35.Size = New System.Drawing.Size(110, 217)
        Me.TreeView35.TabIndex = 1710
        Me.TreeView35.Visible = False
        'TreeView36
        Me.TreeView36.Location = New System.Drawing.Point(1225, 79)
        Me.TreeView36.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView36.Name = "TreeView36"
        Me.TreeView36.Size = New System.Drawing.Size(133, 217)
        Me.TreeView36.TabIndex = 1711
        Me.TreeView36.Visible = False
        'TreeView37
        Me.TreeView37.Location = New System.Drawing.Point(1225, 93)
        Me.TreeView37.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TreeView37.Name = "TreeView37"
        Me.TreeView37.Size = New System.Drawing.Size(133, 217)
        Me.TreeView37.TabIndex = 1712
        Me.TreeView37.Visible = False
        'Button70
        Me.Button70.Location = New System.Drawing.Point(1440, 76)
        Me.Button70.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button70.Name = "Button70"
        Me.Button70.Size = New System.Drawing.Size(28, 31)
        Me.Button70.TabIndex = 176
        Me.Button70.Text = "T"
        Me.Button70.UseVisualStyleBackColor = True
        'Button71
        Me.Button71.Location = New System.Drawing.Point(1440, 113)
        Me.Button71.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button71.Name = "Button71"
        Me.Button71.Size = New System.Drawing.Size(28, 31)
        Me.Button71.TabIndex = 179
        Me.Button71.Text = "T"
        Me.Button71.UseVisualStyleBackColor = True
        'Button72
        Me.Button72.Location = New System.Drawing.Point(1440, 150)
        Me.Button72.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button72.Name = "Button72"
        Me.Button72.Size = New System.Drawing.Size(28, 31)
        Me.Button72.TabIndex = 182
        Me.Button72.Text = "T"
        Me.Button72.UseVisualStyleBackColor = True
        'Button73
        Me.Button73.Location = New System.Drawing.Point(1440, 187)
        Me.Button73.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button73.Name = "Button73"
        Me.Button73.Size = New System.Drawing.Size(28, 31)
        Me.Button73.TabIndex = 185
        Me.Button73.Text = "T"
        Me.Button73.UseVisualStyleBackColor = True
        'Button74
        Me.Button74.Location = New System.Drawing.Point(1440, 224)
        Me.Button74.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(28, 31)
        Me.Button74.TabIndex = 188
        Me.Button74.Text = "T"
        Me.Button74.UseVisualStyleBackColor = True
        'Label47
        Me.Label47.Location = New System.Drawing.Point(364, 46)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(89, 26)
        Me.Label47.TabIndex = 1713
        Me.Label47.Text = "配合量"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label35
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(709, 763)
        Me.Label35.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(189, 26)
        Me.Label35.TabIndex = 1669
        Me.Label35.Text = "Lalel35>>broken"
        Me.Label35.Visible = False
        'Label36
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Meiryo UI", 7.0!)
        Me.Label36.Location = New System.Drawing.Point(1534, 121)
        Me.Label36.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(58, 22)
        Me.Label36.TabIndex = 1714
        Me.Label36.Text = "個(枚)"
        'Label49
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Meiryo UI", 7.0!)
        Me.Label49.Location = New System.Drawing.Point(1534, 158)
        Me.Label49.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(58, 22)
        Me.Label49.TabIndex = 1715
        Me.Label49.Text = "個(枚)"
        'Label50
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Meiryo UI", 7.0!)
        Me.Label50.Location = New System.Drawing.Point(1534, 195)
        Me.Label50.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(58, 22)
        Me.Label50.TabIndex = 1716
        Me.Label50.Text = "個(枚)"
        'Label51
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Meiryo UI", 7.0!)
        Me.Label51.Location = New System.Drawing.Point(1534, 232)
        Me.Label51.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(58, 22)
        Me.Label51.TabIndex = 1717
        Me.Label51.Text = "個(枚)"
        'Form3
        Me.AutoScaleDimensions = New System.Drawing.SizeF(13.0!, 26.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1666, 886)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.ComboBox28)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TreeView32)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.TreeView37)
        Me.Controls.Add(Me.TreeView36)
        Me.Controls.Add(Me.TreeView35)
        Me.Controls.Add(Me.TreeView34)
        Me.Controls.Add(Me.TreeView33)
        Me.Controls.Add(Me.ListBox6)
        Me.Controls.Add(Me.ListBox5)
        Me.Controls.Add(Me.ListBox4)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.TextBox60)
        Me.Controls.Add(Me.TextBox61)
        Me.Controls.Add(Me.TextBox62)
        Me.Controls.Add(Me.TextBox63)
        Me.Controls.Add(Me.TextBox64)
        Me.Controls.Add(Me.ComboBox35)
        Me.Controls.Add(Me.ComboBox33)
        Me.Controls.Add(Me.ComboBox34)
        Me.Controls.Add(Me.ComboBox32)
        Me.Controls.Add(Me.ComboBox31)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.TextBox59)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.TextBox58)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.TextBox57)
        Me.Controls.Add(Me.TextBox56)
        Me.Controls.Add(Me.TextBox55)
        Me.Controls.Add(Me.TextBox54)
        Me.Controls.Add(Me.TextBox53)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.ComboBox29)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.TextBox43)
        Me.Controls.Add(Me.TextBox44)
        Me.Controls.Add(Me.TextBox45)
        Me.Controls.Add(Me.TextBox46)
        Me.Controls.Add(Me.TextBox47)
        Me.Controls.Add(Me.TextBox48)
        Me.Controls.Add(Me.TextBox49)
        Me.Controls.Add(Me.TextBox40)
        Me.Controls.Add(Me.TextBox41)
        Me.Controls.Add(Me.TextBox42)
        Me.Controls.Add(Me.TextBox19_5)
        Me.Controls.Add(Me.TextBox19_4)
        Me.Controls.Add(Me.TextBox19_3)
        Me.Controls.Add(Me.TextBox19_2)
        Me.Controls.Add(Me.TextBox19_1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TextBox33)
        Me.Controls.Add(Me.TextBox34)
        Me.Controls.Add(Me.TextBox35)
        Me.Controls.Add(Me.TextBox36)
        Me.Controls.Add(Me.TextBox37)
        Me.Controls.Add(Me.TextBox38)
        Me.Controls.Add(Me.TextBox39)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextBox26)
        Me.Controls.Add(Me.TextBox27)
        Me.Controls.Add(Me.TextBox28)
        Me.Controls.Add(Me.TextBox29)
        Me.Controls.Add(Me.TextBox30)
        Me.Controls.Add(Me.TextBox31)
        Me.Controls.Add(Me.TextBox32)
        Me.Controls.Add(Me.Button3)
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
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox3)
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
        Me.Controls.Add(Me.TreeView16)
        Me.Controls.Add(Me.TreeView15)
        Me.Controls.Add(Me.TreeView14)
        Me.Controls.Add(Me.TreeView13)
        Me.Controls.Add(Me.TreeView12)
        Me.Controls.Add(Me.TreeView20)
        Me.Controls.Add(Me.TreeView19)
        Me.Controls.Add(Me.TreeView18)
        Me.Controls.Add(Me.TreeView17)
        Me.Controls.Add(Me.TreeView31)
        Me.Controls.Add(Me.TreeView30)
        Me.Controls.Add(Me.TreeView29)
        Me.Controls.Add(Me.TreeView28)
        Me.Controls.Add(Me.TreeView27)
        Me.Controls.Add(Me.TreeView26)
        Me.Controls.Add(Me.TreeView25)
        Me.Controls.Add(Me.TreeView24)
        Me.Controls.Add(Me.TreeView23)
        Me.Controls.Add(Me.TreeView22)
        Me.Controls.Add(Me.TreeView21)
        Me.Controls.Add(Me.HaigoKind20)
        Me.Controls.Add(Me.HaigoKind19)
        Me.Controls.Add(Me.HaigoKind18)
        Me.Controls.Add(Me.HaigoKind17)
        Me.Controls.Add(Me.HaigoKind16)
        Me.Controls.Add(Me.ComboBox15_5)
        Me.Controls.Add(Me.ComboBox15_4)
        Me.Controls.Add(Me.ComboBox15_3)
        Me.Controls.Add(Me.ComboBox15_2)
        Me.Controls.Add(Me.ComboBox15_1)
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
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBox21)
        Me.Controls.Add(Me.ComboBox23)
        Me.Controls.Add(Me.ComboBox24)
        Me.Controls.Add(Me.ComboBox25)
        Me.Controls.Add(Me.ComboBox26)
        Me.Controls.Add(Me.ComboBox17)
        Me.Controls.Add(Me.ComboBox18)
        Me.Controls.Add(Me.ComboBox19)
        Me.Controls.Add(Me.ComboBox20)
        Me.Controls.Add(Me.ComboBox21)
        Me.Controls.Add(Me.ComboBox22)
        Me.Controls.Add(Me.ComboBox27)
        Me.Controls.Add(Me.ComboBox16)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.TextBox50)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Button25)
        Me.Controls.Add(Me.Button24)
        Me.Controls.Add(Me.Button23)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Button21)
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
        Me.Controls.Add(Me.Button57)
        Me.Controls.Add(Me.Button56)
        Me.Controls.Add(Me.Button55)
        Me.Controls.Add(Me.Button54)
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
        Me.Controls.Add(Me.Button38)
        Me.Controls.Add(Me.Button37)
        Me.Controls.Add(Me.Button36)
        Me.Controls.Add(Me.Button35)
        Me.Controls.Add(Me.Button34)
        Me.Controls.Add(Me.Button33)
        Me.Controls.Add(Me.Button32)
        Me.Controls.Add(Me.Button31)
        Me.Controls.Add(Me.Button30)
        Me.Controls.Add(Me.Button29)
        Me.Controls.Add(Me.Button28)
        Me.Controls.Add(Me.Button27)
        Me.Controls.Add(Me.Button26)
        Me.Controls.Add(Me.Button68)
        Me.Controls.Add(Me.Button67)
        Me.Controls.Add(Me.Button66)
        Me.Controls.Add(Me.Button65)
        Me.Controls.Add(Me.Button64)
        Me.Controls.Add(Me.Button63)
        Me.Controls.Add(Me.Button62)
        Me.Controls.Add(Me.Button61)
        Me.Controls.Add(Me.Button60)
        Me.Controls.Add(Me.Button59)
        Me.Controls.Add(Me.Button58)
        Me.Controls.Add(Me.Button69)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBox52)
        Me.Controls.Add(Me.TextBox20)
        Me.Controls.Add(Me.TextBox25)
        Me.Controls.Add(Me.ComboBox30)
        Me.Controls.Add(Me.Button74)
        Me.Controls.Add(Me.Button70)
        Me.Controls.Add(Me.Button71)
        Me.Controls.Add(Me.Button72)
        Me.Controls.Add(Me.Button73)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.TextBox51)
        Me.Controls.Add(Me.Label19)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Name = "Form3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "製品の登録"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
