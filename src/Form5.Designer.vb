<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form5
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 24)
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Text = "原材料名"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(145, 12)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(300, 24)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 24)
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Text = "ゲンザイリョウメイ"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(145, 46)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(300, 24)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 24)
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Text = "原材料分類"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(145, 80)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(200, 24)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 24)
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Text = "価格"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(145, 114)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(90, 24)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(240, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.AutoSize = True
        Me.Label5.Text = "円 /"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(285, 114)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(70, 24)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(360, 117)
        Me.Label6.Name = "Label6"
        Me.Label6.AutoSize = True
        Me.Label6.Text = "g"
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(380, 117)
        Me.Label50.Name = "Label50"
        Me.Label50.AutoSize = True
        Me.Label50.Text = "(税抜き)"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 148)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(130, 24)
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Text = "税率"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Items.AddRange(New Object() {"8%", "10%"})
        Me.ComboBox2.Location = New System.Drawing.Point(145, 148)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(90, 24)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 182)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 24)
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Text = "歩留まり"
        '
        'TextBox29
        '
        Me.TextBox29.Location = New System.Drawing.Point(145, 182)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(70, 24)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(220, 185)
        Me.Label9.Name = "Label9"
        Me.Label9.AutoSize = True
        Me.Label9.Text = "%"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(10, 216)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(130, 24)
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Text = "説明文"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(145, 216)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(300, 90)
        Me.TextBox7.Multiline = True
        Me.TextBox7.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10, 316)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(130, 24)
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Text = "画像"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(145, 316)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(130, 120)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(470, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(130, 24)
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Text = "熱量"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(605, 12)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(70, 24)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(680, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.AutoSize = True
        Me.Label13.Text = "kcal /"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(730, 12)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(70, 24)
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(805, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.AutoSize = True
        Me.Label14.Text = "g"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(470, 46)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(130, 24)
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label15.Text = "脂質"
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(605, 46)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(70, 24)
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(680, 49)
        Me.Label16.Name = "Label16"
        Me.Label16.AutoSize = True
        Me.Label16.Text = "g /"
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(730, 46)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(70, 24)
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(805, 49)
        Me.Label17.Name = "Label17"
        Me.Label17.AutoSize = True
        Me.Label17.Text = "g"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(470, 80)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(130, 24)
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label18.Text = "食物繊維総量"
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(605, 80)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(70, 24)
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(680, 83)
        Me.Label19.Name = "Label19"
        Me.Label19.AutoSize = True
        Me.Label19.Text = "g /"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(730, 80)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(70, 24)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(805, 83)
        Me.Label20.Name = "Label20"
        Me.Label20.AutoSize = True
        Me.Label20.Text = "g"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(470, 114)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(130, 24)
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label21.Text = "食塩相当量"
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(605, 114)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(70, 24)
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(680, 117)
        Me.Label22.Name = "Label22"
        Me.Label22.AutoSize = True
        Me.Label22.Text = "g /"
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(730, 114)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(70, 24)
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(805, 117)
        Me.Label23.Name = "Label23"
        Me.Label23.AutoSize = True
        Me.Label23.Text = "g"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(470, 148)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(130, 24)
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label24.Text = "たんぱく質"
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(605, 148)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(70, 24)
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(680, 151)
        Me.Label25.Name = "Label25"
        Me.Label25.AutoSize = True
        Me.Label25.Text = "g /"
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(730, 148)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(70, 24)
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(805, 151)
        Me.Label26.Name = "Label26"
        Me.Label26.AutoSize = True
        Me.Label26.Text = "g"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(470, 182)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(130, 24)
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label27.Text = "炭水化物"
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(605, 182)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(70, 24)
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(680, 185)
        Me.Label28.Name = "Label28"
        Me.Label28.AutoSize = True
        Me.Label28.Text = "g /"
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(730, 182)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(70, 24)
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(805, 185)
        Me.Label29.Name = "Label29"
        Me.Label29.AutoSize = True
        Me.Label29.Text = "g"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(470, 216)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(130, 24)
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label30.Text = "予備項目1"
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(605, 216)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(70, 24)
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(680, 219)
        Me.Label31.Name = "Label31"
        Me.Label31.AutoSize = True
        Me.Label31.Text = "g /"
        '
        'TextBox28
        '
        Me.TextBox28.Location = New System.Drawing.Point(730, 216)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(70, 24)
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(805, 219)
        Me.Label32.Name = "Label32"
        Me.Label32.AutoSize = True
        Me.Label32.Text = "g"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(470, 250)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(130, 24)
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label33.Text = "予備項目2"
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(605, 250)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(70, 24)
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(680, 253)
        Me.Label34.Name = "Label34"
        Me.Label34.AutoSize = True
        Me.Label34.Text = "g /"
        '
        'TextBox26
        '
        Me.TextBox26.Location = New System.Drawing.Point(730, 250)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(70, 24)
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(805, 253)
        Me.Label35.Name = "Label35"
        Me.Label35.AutoSize = True
        Me.Label35.Text = "g"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(470, 284)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(130, 24)
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label36.Text = "予備項目3"
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(605, 284)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(70, 24)
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(680, 287)
        Me.Label37.Name = "Label37"
        Me.Label37.AutoSize = True
        Me.Label37.Text = "g /"
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(730, 284)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(70, 24)
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(805, 287)
        Me.Label38.Name = "Label38"
        Me.Label38.AutoSize = True
        Me.Label38.Text = "g"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(300, 316)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(150, 34)
        Me.Button3.Text = "画像の選択(&G)"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(300, 360)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(150, 34)
        Me.Button5.Text = "画像の削除(&N)"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(470, 402)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(105, 34)
        Me.Button1.Text = "修正(&S)"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(585, 402)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(105, 34)
        Me.Button2.Text = "削除(&D)"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(700, 402)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(105, 34)
        Me.Button4.Text = "閉じる(&C)"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(10, 346)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(60, 24)
        Me.TextBox8.Visible = False
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(75, 346)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(60, 24)
        Me.TextBox9.Visible = False
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(10, 376)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(60, 24)
        Me.TextBox10.Visible = False
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(75, 376)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(60, 24)
        Me.TextBox11.Visible = False
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(10, 406)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(60, 24)
        Me.TextBox20.Visible = False
        '
        'TextBox30
        '
        Me.TextBox30.Location = New System.Drawing.Point(75, 406)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(60, 24)
        Me.TextBox30.Visible = False
        '
        'TextBox31
        '
        Me.TextBox31.Location = New System.Drawing.Point(10, 436)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New System.Drawing.Size(60, 24)
        Me.TextBox31.Visible = False
        '
        'TextBox32
        '
        Me.TextBox32.Location = New System.Drawing.Point(75, 436)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(60, 24)
        Me.TextBox32.Visible = False
        '
        'TextBox33
        '
        Me.TextBox33.Location = New System.Drawing.Point(10, 466)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.Size = New System.Drawing.Size(60, 24)
        Me.TextBox33.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "画像ファイル|*.jpg;*.jpeg;*.png;*.gif;*.bmp"
        '
        'Form5
        '
        Me.ClientSize = New System.Drawing.Size(850, 456)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBox29)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TextBox12)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TextBox13)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TextBox14)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TextBox15)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.TextBox16)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.TextBox17)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.TextBox21)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.TextBox22)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.TextBox18)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.TextBox19)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.TextBox27)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.TextBox28)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.TextBox25)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.TextBox26)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.TextBox23)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.TextBox24)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.TextBox11)
        Me.Controls.Add(Me.TextBox20)
        Me.Controls.Add(Me.TextBox30)
        Me.Controls.Add(Me.TextBox31)
        Me.Controls.Add(Me.TextBox32)
        Me.Controls.Add(Me.TextBox33)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "Form5"
        Me.Text = "原材料の修正・削除"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
