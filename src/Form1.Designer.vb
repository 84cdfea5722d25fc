Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.印刷ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.訂正削除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.削除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.自家製原材料の修正削除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.自家製原材料の削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.印刷ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原材料の分野MToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.検索ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.訂正削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品の分野BToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.検索ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ListBox14 = New System.Windows.Forms.ListBox()
        Me.ListBox13 = New System.Windows.Forms.ListBox()
        Me.ListBox12 = New System.Windows.Forms.ListBox()
        Me.ListBox11 = New System.Windows.Forms.ListBox()
        Me.ListBox9 = New System.Windows.Forms.ListBox()
        Me.ListBox10 = New System.Windows.Forms.ListBox()
        Me.ListBox8 = New System.Windows.Forms.ListBox()
        Me.ListBox7 = New System.Windows.Forms.ListBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.ListBox6 = New System.Windows.Forms.ListBox()
        Me.ListBox5 = New System.Windows.Forms.ListBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.スタート画面RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.印刷ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ページ設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.プレヴューToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.印刷ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.編集EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原材料の登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.製品の登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.自家製原材料の登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.自家製原材料の修正削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品の登録ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品の修正削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.包材等の登録RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.包材等の修正削除UToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ツールToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原材料の分野FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原材料検索RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品の分野BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品検索KToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.包材等の分野ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.包材等の検索ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原材料一覧ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.自家製原材料一覧ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品一覧ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品一覧原価のみToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.包材等一覧PToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.削除原材料使用自家原ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.削除原材料使用製品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.初期化ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.登録データをバックアップToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バックアップデータに復元ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.登録データのエクスポートToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.登録データインポートToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.製品の計算値を出力ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原材料ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.自家製原材料JToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.製品SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.製品の計算値KToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.包材等一覧HToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ラベル表示用LToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.製品表示ラベルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.栄養表示製品1個ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.栄養表示製品100gToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.すべての登録データを削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.基本設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.税抜き税込みToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.製造者情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原材料ページToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原材料データToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.自家製原材料ページToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.自家製原材料データToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原価の内訳ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.栄養の内訳ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.製品ページToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.レシピ原価栄養ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.自家製原材料表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.表示ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.非表示ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.すべて非表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.製品データ旧ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原価等表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.非表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.熱量等ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.表示ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.非表示ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.レシピ原価内訳栄養ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.レシピ栄養内訳ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.食品表示ラベルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.オンラインヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.使用マニュアルMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ライセンス登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ライセンス購入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョン情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョン更新ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.ListBox15 = New System.Windows.Forms.ListBox()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.包材等の修正削除SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.包材等の削除DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        '印刷ToolStripMenuItem1
        '
        Me.印刷ToolStripMenuItem1.Name = "印刷ToolStripMenuItem1"
        Me.印刷ToolStripMenuItem1.Size = New System.Drawing.Size(209, 24)
        Me.印刷ToolStripMenuItem1.Text = "印刷(&P)"
        '
        'ListBox2
        '
        Me.ListBox2.ContextMenuStrip = Me.ContextMenuStrip2
        Me.ListBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.HorizontalScrollbar = True
        Me.ListBox2.ItemHeight = 19
        Me.ListBox2.Location = New System.Drawing.Point(0, 0)
        Me.ListBox2.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(233, 168)
        Me.ListBox2.TabIndex = 6
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.訂正削除ToolStripMenuItem1, Me.削除ToolStripMenuItem1, Me.自家製原材料の修正削除ToolStripMenuItem1, Me.自家製原材料の削除ToolStripMenuItem, Me.印刷ToolStripMenuItem, Me.原材料の分野MToolStripMenuItem, Me.検索ToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(281, 172)
        '
        '訂正削除ToolStripMenuItem1
        '
        Me.訂正削除ToolStripMenuItem1.Name = "訂正削除ToolStripMenuItem1"
        Me.訂正削除ToolStripMenuItem1.Size = New System.Drawing.Size(280, 24)
        Me.訂正削除ToolStripMenuItem1.Text = "原材料の修正・削除(&D)"
        '
        '削除ToolStripMenuItem1
        '
        Me.削除ToolStripMenuItem1.Name = "削除ToolStripMenuItem1"
        Me.削除ToolStripMenuItem1.Size = New System.Drawing.Size(280, 24)
        Me.削除ToolStripMenuItem1.Text = "原材料の削除(&S)"
        '
        '自家製原材料の修正削除ToolStripMenuItem1
        '
        Me.自家製原材料の修正削除ToolStripMenuItem1.Name = "自家製原材料の修正削除ToolStripMenuItem1"
        Me.自家製原材料の修正削除ToolStripMenuItem1.Size = New System.Drawing.Size(280, 24)
        Me.自家製原材料の修正削除ToolStripMenuItem1.Text = "自家製原材料の修正・削除"
        '
        '自家製原材料の削除ToolStripMenuItem
        '
        Me.自家製原材料の削除ToolStripMenuItem.Name = "自家製原材料の削除ToolStripMenuItem"
        Me.自家製原材料の削除ToolStripMenuItem.Size = New System.Drawing.Size(280, 24)
        Me.自家製原材料の削除ToolStripMenuItem.Text = "自家製原材料の削除"
        '
        '印刷ToolStripMenuItem
        '
        Me.印刷ToolStripMenuItem.Name = "印刷ToolStripMenuItem"
        Me.印刷ToolStripMenuItem.Size = New System.Drawing.Size(280, 24)
        Me.印刷ToolStripMenuItem.Text = "印刷(&P)"
        '
        '原材料の分野MToolStripMenuItem
        '
        Me.原材料の分野MToolStripMenuItem.Name = "原材料の分野MToolStripMenuItem"
        Me.原材料の分野MToolStripMenuItem.Size = New System.Drawing.Size(280, 24)
        Me.原材料の分野MToolStripMenuItem.Text = "原材料・自家製原材料の分野(&F)"
        '
        '検索ToolStripMenuItem1
        '
        Me.検索ToolStripMenuItem1.Name = "検索ToolStripMenuItem1"
        Me.検索ToolStripMenuItem1.Size = New System.Drawing.Size(280, 24)
        Me.検索ToolStripMenuItem1.Text = "原材料・自家製原材料検索(&R)"
        '
        'ListBox1
        '
        Me.ListBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.ItemHeight = 19
        Me.ListBox1.Location = New System.Drawing.Point(0, 0)
        Me.ListBox1.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(233, 177)
        Me.ListBox1.TabIndex = 5
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.訂正削除ToolStripMenuItem, Me.削除ToolStripMenuItem, Me.印刷ToolStripMenuItem1, Me.商品の分野BToolStripMenuItem1, Me.検索ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(210, 124)
        '
        '訂正削除ToolStripMenuItem
        '
        Me.訂正削除ToolStripMenuItem.Name = "訂正削除ToolStripMenuItem"
        Me.訂正削除ToolStripMenuItem.Size = New System.Drawing.Size(209, 24)
        Me.訂正削除ToolStripMenuItem.Text = "製品の修正・削除(&D)"
        '
        '削除ToolStripMenuItem
        '
        Me.削除ToolStripMenuItem.Name = "削除ToolStripMenuItem"
        Me.削除ToolStripMenuItem.Size = New System.Drawing.Size(209, 24)
        Me.削除ToolStripMenuItem.Text = "製品の削除(&S)"
        '
        '商品の分野BToolStripMenuItem1
        '
        Me.商品の分野BToolStripMenuItem1.Name = "商品の分野BToolStripMenuItem1"
        Me.商品の分野BToolStripMenuItem1.Size = New System.Drawing.Size(209, 24)
        Me.商品の分野BToolStripMenuItem1.Text = "製品の分野(&B)"
        '
        '検索ToolStripMenuItem
        '
        Me.検索ToolStripMenuItem.Name = "検索ToolStripMenuItem"
        Me.検索ToolStripMenuItem.Size = New System.Drawing.Size(209, 24)
        Me.検索ToolStripMenuItem.Text = "製品の検索(&K)"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.AllowWebBrowserDrop = False
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.Margin = New System.Windows.Forms.Padding(14, 11, 14, 11)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(41, 30)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(1195, 467)
        Me.WebBrowser1.TabIndex = 7
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(7, 42)
        Me.Button2.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(260, 37)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "原材料登録(&G)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(549, 42)
        Me.Button1.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(260, 37)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "製品登録(&S)"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AutoScroll = True
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox14)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox13)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox12)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox11)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox9)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox10)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox8)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox7)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox7)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.MenuStrip1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1436, 812)
        Me.SplitContainer1.SplitterDistance = 339
        Me.SplitContainer1.SplitterWidth = 6
        Me.SplitContainer1.TabIndex = 104
        Me.SplitContainer1.TabStop = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(820, 42)
        Me.Button4.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(260, 37)
        Me.Button4.TabIndex = 120
        Me.Button4.Text = "包材等登録(&R)"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'ListBox14
        '
        Me.ListBox14.FormattingEnabled = True
        Me.ListBox14.ItemHeight = 19
        Me.ListBox14.Location = New System.Drawing.Point(749, 121)
        Me.ListBox14.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ListBox14.Name = "ListBox14"
        Me.ListBox14.Size = New System.Drawing.Size(172, 4)
        Me.ListBox14.TabIndex = 119
        Me.ListBox14.Visible = False
        '
        'ListBox13
        '
        Me.ListBox13.FormattingEnabled = True
        Me.ListBox13.ItemHeight = 19
        Me.ListBox13.Location = New System.Drawing.Point(747, 85)
        Me.ListBox13.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ListBox13.Name = "ListBox13"
        Me.ListBox13.Size = New System.Drawing.Size(174, 4)
        Me.ListBox13.TabIndex = 118
        Me.ListBox13.Visible = False
        '
        'ListBox12
        '
        Me.ListBox12.FormattingEnabled = True
        Me.ListBox12.ItemHeight = 19
        Me.ListBox12.Location = New System.Drawing.Point(929, 122)
        Me.ListBox12.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ListBox12.Name = "ListBox12"
        Me.ListBox12.Size = New System.Drawing.Size(144, 23)
        Me.ListBox12.TabIndex = 117
        Me.ListBox12.Visible = False
        '
        'ListBox11
        '
        Me.ListBox11.FormattingEnabled = True
        Me.ListBox11.ItemHeight = 19
        Me.ListBox11.Location = New System.Drawing.Point(929, 86)
        Me.ListBox11.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ListBox11.Name = "ListBox11"
        Me.ListBox11.Size = New System.Drawing.Size(151, 23)
        Me.ListBox11.TabIndex = 116
        Me.ListBox11.Visible = False
        '
        'ListBox9
        '
        Me.ListBox9.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListBox9.FormattingEnabled = True
        Me.ListBox9.ItemHeight = 25
        Me.ListBox9.Location = New System.Drawing.Point(664, 166)
        Me.ListBox9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ListBox9.Name = "ListBox9"
        Me.ListBox9.Size = New System.Drawing.Size(335, 54)
        Me.ListBox9.TabIndex = 115
        Me.ListBox9.Visible = False
        '
        'ListBox10
        '
        Me.ListBox10.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListBox10.FormattingEnabled = True
        Me.ListBox10.ItemHeight = 25
        Me.ListBox10.Location = New System.Drawing.Point(1007, 166)
        Me.ListBox10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ListBox10.Name = "ListBox10"
        Me.ListBox10.Size = New System.Drawing.Size(319, 54)
        Me.ListBox10.TabIndex = 114
        Me.ListBox10.Visible = False
        '
        'ListBox8
        '
        Me.ListBox8.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListBox8.FormattingEnabled = True
        Me.ListBox8.ItemHeight = 25
        Me.ListBox8.Location = New System.Drawing.Point(321, 166)
        Me.ListBox8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ListBox8.Name = "ListBox8"
        Me.ListBox8.Size = New System.Drawing.Size(335, 54)
        Me.ListBox8.TabIndex = 113
        Me.ListBox8.Visible = False
        '
        'ListBox7
        '
        Me.ListBox7.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListBox7.FormattingEnabled = True
        Me.ListBox7.ItemHeight = 25
        Me.ListBox7.Location = New System.Drawing.Point(7, 164)
        Me.ListBox7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ListBox7.Name = "ListBox7"
        Me.ListBox7.Size = New System.Drawing.Size(306, 54)
        Me.ListBox7.TabIndex = 112
        Me.ListBox7.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(278, 42)
        Me.Button3.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(260, 37)
        Me.Button3.TabIndex = 111
        Me.Button3.Text = "自家製原材料登録(&J)"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ComboBox7
        '
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(571, 80)
        Me.ComboBox7.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(174, 27)
        Me.ComboBox7.TabIndex = 110
        Me.ComboBox7.Visible = False
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(567, 118)
        Me.ComboBox6.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(174, 27)
        Me.ComboBox6.TabIndex = 109
        Me.ComboBox6.Visible = False
        '
        'ListBox6
        '
        Me.ListBox6.FormattingEnabled = True
        Me.ListBox6.ItemHeight = 19
        Me.ListBox6.Location = New System.Drawing.Point(194, 124)
        Me.ListBox6.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.ListBox6.Name = "ListBox6"
        Me.ListBox6.Size = New System.Drawing.Size(175, 4)
        Me.ListBox6.TabIndex = 108
        Me.ListBox6.Visible = False
        '
        'ListBox5
        '
        Me.ListBox5.FormattingEnabled = True
        Me.ListBox5.ItemHeight = 19
        Me.ListBox5.Location = New System.Drawing.Point(7, 121)
        Me.ListBox5.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.ListBox5.Name = "ListBox5"
        Me.ListBox5.Size = New System.Drawing.Size(174, 4)
        Me.ListBox5.TabIndex = 107
        Me.ListBox5.Visible = False
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(383, 116)
        Me.ComboBox5.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(170, 27)
        Me.ComboBox5.TabIndex = 106
        Me.ComboBox5.Visible = False
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"1-100", "101-200", "201-300", "301-400", "401-500", "501-600", "601-700", "701-800", "801-900", "901-1000", "1001-"})
        Me.ComboBox4.Location = New System.Drawing.Point(1092, 42)
        Me.ComboBox4.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(240, 27)
        Me.ComboBox4.TabIndex = 105
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"熱量等表示", "熱量等非表示"})
        Me.ComboBox3.Location = New System.Drawing.Point(1084, 124)
        Me.ComboBox3.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(163, 27)
        Me.ComboBox3.TabIndex = 104
        Me.ComboBox3.Visible = False
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"原価等表示", "原価等非表示"})
        Me.ComboBox2.Location = New System.Drawing.Point(1084, 86)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(163, 27)
        Me.ComboBox2.TabIndex = 103
        Me.ComboBox2.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(383, 80)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(174, 27)
        Me.ComboBox1.Sorted = True
        Me.ComboBox1.TabIndex = 102
        Me.ComboBox1.TabStop = False
        Me.ComboBox1.Visible = False
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.ItemHeight = 19
        Me.ListBox4.Location = New System.Drawing.Point(195, 85)
        Me.ListBox4.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(174, 4)
        Me.ListBox4.Sorted = True
        Me.ListBox4.TabIndex = 101
        Me.ListBox4.TabStop = False
        Me.ListBox4.Visible = False
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 19
        Me.ListBox3.Location = New System.Drawing.Point(7, 85)
        Me.ListBox3.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(174, 4)
        Me.ListBox3.Sorted = True
        Me.ListBox3.TabIndex = 100
        Me.ListBox3.TabStop = False
        Me.ListBox3.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem1, Me.印刷ToolStripMenuItem2, Me.編集EToolStripMenuItem, Me.ツールToolStripMenuItem, Me.初期化ToolStripMenuItem, Me.基本設定ToolStripMenuItem, Me.原材料ページToolStripMenuItem, Me.自家製原材料ページToolStripMenuItem, Me.製品ページToolStripMenuItem, Me.ヘルプToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1436, 28)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuItem1
        '
        Me.MenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.スタート画面RToolStripMenuItem, Me.MenuItem3})
        Me.MenuItem1.Name = "MenuItem1"
        Me.MenuItem1.ShowShortcutKeys = False
        Me.MenuItem1.Size = New System.Drawing.Size(82, 24)
        Me.MenuItem1.Text = "ファイル(&F)"
        '
        'スタート画面RToolStripMenuItem
        '
        Me.スタート画面RToolStripMenuItem.Name = "スタート画面RToolStripMenuItem"
        Me.スタート画面RToolStripMenuItem.Size = New System.Drawing.Size(173, 26)
        Me.スタート画面RToolStripMenuItem.Text = "初期画面(&R)"
        '
        'MenuItem3
        '
        Me.MenuItem3.Name = "MenuItem3"
        Me.MenuItem3.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.MenuItem3.Size = New System.Drawing.Size(173, 26)
        Me.MenuItem3.Text = "終了(&X)"
        '
        '印刷ToolStripMenuItem2
        '
        Me.印刷ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ページ設定ToolStripMenuItem, Me.プレヴューToolStripMenuItem, Me.印刷ToolStripMenuItem3})
        Me.印刷ToolStripMenuItem2.Name = "印刷ToolStripMenuItem2"
        Me.印刷ToolStripMenuItem2.Size = New System.Drawing.Size(71, 24)
        Me.印刷ToolStripMenuItem2.Text = "印刷(&P)"
        '
        'ページ設定ToolStripMenuItem
        '
        Me.ページ設定ToolStripMenuItem.Name = "ページ設定ToolStripMenuItem"
        Me.ページ設定ToolStripMenuItem.Size = New System.Drawing.Size(176, 26)
        Me.ページ設定ToolStripMenuItem.Text = "ページ設定(&U)"
        '
        'プレヴューToolStripMenuItem
        '
        Me.プレヴューToolStripMenuItem.Name = "プレヴューToolStripMenuItem"
        Me.プレヴューToolStripMenuItem.Size = New System.Drawing.Size(176, 26)
        Me.プレヴューToolStripMenuItem.Text = "プレヴュー(&V)"
        '
        '印刷ToolStripMenuItem3
        '
        Me.印刷ToolStripMenuItem3.Name = "印刷ToolStripMenuItem3"
        Me.印刷ToolStripMenuItem3.Size = New System.Drawing.Size(176, 26)
        Me.印刷ToolStripMenuItem3.Text = "印刷(&P)"
        '
        '編集EToolStripMenuItem
        '
        Me.編集EToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.原材料の登録ToolStripMenuItem, Me.製品の登録ToolStripMenuItem, Me.自家製原材料の登録ToolStripMenuItem, Me.自家製原材料の修正削除ToolStripMenuItem, Me.商品の登録ToolStripMenuItem1, Me.商品の修正削除ToolStripMenuItem, Me.包材等の登録RToolStripMenuItem, Me.包材等の修正削除UToolStripMenuItem})
        Me.編集EToolStripMenuItem.Name = "編集EToolStripMenuItem"
        Me.編集EToolStripMenuItem.Size = New System.Drawing.Size(71, 24)
        Me.編集EToolStripMenuItem.Text = "編集(&E)"
        '
        '原材料の登録ToolStripMenuItem
        '
        Me.原材料の登録ToolStripMenuItem.Name = "原材料の登録ToolStripMenuItem"
        Me.原材料の登録ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.原材料の登録ToolStripMenuItem.Text = "原材料の登録(&R)"
        '
        '製品の登録ToolStripMenuItem
        '
        Me.製品の登録ToolStripMenuItem.Name = "製品の登録ToolStripMenuItem"
        Me.製品の登録ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.製品の登録ToolStripMenuItem.Text = "原材料の修正・削除(&S)"
        '
        '自家製原材料の登録ToolStripMenuItem
        '
        Me.自家製原材料の登録ToolStripMenuItem.Name = "自家製原材料の登録ToolStripMenuItem"
        Me.自家製原材料の登録ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.自家製原材料の登録ToolStripMenuItem.Text = "自家製原材料の登録(&J)"
        '
        '自家製原材料の修正削除ToolStripMenuItem
        '
        Me.自家製原材料の修正削除ToolStripMenuItem.Name = "自家製原材料の修正削除ToolStripMenuItem"
        Me.自家製原材料の修正削除ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.自家製原材料の修正削除ToolStripMenuItem.Text = "自家製原材料の修正・削除(&G)"
        '
        '商品の登録ToolStripMenuItem1
        '
        Me.商品の登録ToolStripMenuItem1.Name = "商品の登録ToolStripMenuItem1"
        Me.商品の登録ToolStripMenuItem1.Size = New System.Drawing.Size(282, 26)
        Me.商品の登録ToolStripMenuItem1.Text = "製品の登録(&I)"
        '
        '商品の修正削除ToolStripMenuItem
        '
        Me.商品の修正削除ToolStripMenuItem.Name = "商品の修正削除ToolStripMenuItem"
        Me.商品の修正削除ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.商品の修正削除ToolStripMenuItem.Text = "製品の修正・削除(&D)"
        '
        '包材等の登録RToolStripMenuItem
        '
        Me.包材等の登録RToolStripMenuItem.Name = "包材等の登録RToolStripMenuItem"
        Me.包材等の登録RToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.包材等の登録RToolStripMenuItem.Text = "包材等の登録(&R)"
        '
        '包材等の修正削除UToolStripMenuItem
        '
        Me.包材等の修正削除UToolStripMenuItem.Name = "包材等の修正削除UToolStripMenuItem"
        Me.包材等の修正削除UToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.包材等の修正削除UToolStripMenuItem.Text = "包材等の修正・削除(&U)"
        '
        'ツールToolStripMenuItem
        '
        Me.ツールToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.原材料の分野FToolStripMenuItem, Me.原材料検索RToolStripMenuItem, Me.商品の分野BToolStripMenuItem, Me.商品検索KToolStripMenuItem, Me.包材等の分野ToolStripMenuItem, Me.包材等の検索ToolStripMenuItem, Me.原材料一覧ToolStripMenuItem, Me.自家製原材料一覧ToolStripMenuItem, Me.商品一覧ToolStripMenuItem, Me.商品一覧原価のみToolStripMenuItem, Me.包材等一覧PToolStripMenuItem, Me.削除原材料使用自家原ToolStripMenuItem, Me.削除原材料使用製品ToolStripMenuItem})
        Me.ツールToolStripMenuItem.Name = "ツールToolStripMenuItem"
        Me.ツールToolStripMenuItem.Size = New System.Drawing.Size(74, 24)
        Me.ツールToolStripMenuItem.Text = "ツール(&T)"
        '
        '原材料の分野FToolStripMenuItem
        '
        Me.原材料の分野FToolStripMenuItem.Name = "原材料の分野FToolStripMenuItem"
        Me.原材料の分野FToolStripMenuItem.Size = New System.Drawing.Size(403, 26)
        Me.原材料の分野FToolStripMenuItem.Text = "原材料・自家製原材料の分野(&F)"
        '
        '原材料検索RToolStripMenuItem
        '
        Me.原材料検索RToolStripMenuItem.Name = "原材料検索RToolStripMenuItem"
        Me.原材料検索RToolStripMenuItem.Size = New System.Drawing.Size(403, 26)
        Me.原材料検索RToolStripMenuItem.Text = "原材料・自家製原材料の検索(&S)"
        '
        '商品の分野BToolStripMenuItem
        '
        Me.商品の分野BToolStripMenuItem.Name = "商品の分野BToolStripMenuItem"
        Me.商品の分野BToolStripMenuItem.Size = New System.Drawing.Size(403, 26)
        Me.商品の分野BToolStripMenuItem.Text = "製品の分野(&B)"
        '
        '商品検索KToolStripMenuItem
        '
        Me.商品検索KToolStripMenuItem.Name = "商品検索KToolStripMenuItem"
        Me.商品検索KToolStripMenuItem.Size = New System.Drawing.Size(403, 26)
        Me.商品検索KToolStripMenuItem.Text = "製品の検索(&K)"
        '
        '包材等の分野ToolStripMenuItem
        '
        Me.包材等の分野ToolStripMenuItem.Name = "包材等の分野ToolStripMenuItem"
        Me.包材等の分野ToolStripMenuItem.Size = New System.Drawing.Size(403, 26)
        Me.包材等の分野ToolStripMenuItem.Text = "包材等の分野(&H)"
        '
        '包材等の検索ToolStripMenuItem
        '
        Me.包材等の検索ToolStripMenuItem.Name = "包材等の検索ToolStripMenuItem"
        Me.包材等の検索ToolStripMenuItem.Size = New System.Drawing.Size(403, 26)
        Me.包材等の検索ToolStripMenuItem.Text = "包材等の検索(&Z)"
        '
        '原材料一覧ToolStripMenuItem
        '
        Me.原材料一覧ToolStripMenuItem.Name = "原材料一覧ToolStripMenuItem"
        Me.原材料一覧ToolStripMenuItem.Size = New System.Drawing.Size(403, 26)
        Me.原材料一覧ToolStripMenuItem.Text = "原材料一覧(&I)"
        '
        '自家製原材料一覧ToolStripMenuItem
        '
        Me.自家製原材料一覧ToolStripMenuItem.Name = "自家製原材料一覧ToolStripMenuItem"
        Me.自家製原材料一覧ToolStripMenuItem.Size = New System.Drawing.Size(403, 26)
        Me.自家製原材料一覧ToolStripMenuItem.Text = "自家製原材料一覧(&J)"
        '
        '商品一覧ToolStripMenuItem
        '
        Me.商品一覧ToolStripMenuItem.Name = "商品一覧ToolStripMenuItem"
        Me.商品一覧ToolStripMenuItem.Size = New System.Drawing.Size(403, 26)
        Me.商品一覧ToolStripMenuItem.Text = "製品一覧(&M)"
        '
        '商品一覧原価のみToolStripMenuItem
        '
        Me.商品一覧原価のみToolStripMenuItem.Name = "商品一覧原価のみToolStripMenuItem"
        Me.商品一覧原価のみToolStripMenuItem.Size = New System.Drawing.Size(403, 26)
        Me.商品一覧原価のみToolStripMenuItem.Text = "製品一覧(原価のみ)(&G)"
        '
        '包材等一覧PToolStripMenuItem
        '
        Me.包材等一覧PToolStripMenuItem.Name = "包材等一覧PToolStripMenuItem"
        Me.包材等一覧PToolStripMenuItem.Size = New System.Drawing.Size(403, 26)
        Me.包材等一覧PToolStripMenuItem.Text = "包材等一覧(&P)"
        '
        '削除原材料使用自家原ToolStripMenuItem
        '
        Me.削除原材料使用自家原ToolStripMenuItem.Name = "削除原材料使用自家原ToolStripMenuItem"
        Me.削除原材料使用自家原ToolStripMenuItem.Size = New System.Drawing.Size(403, 26)
        Me.削除原材料使用自家原ToolStripMenuItem.Text = "削除原材料・自家製原材料使用自家製原材料(&Y)"
        '
        '削除原材料使用製品ToolStripMenuItem
        '
        Me.削除原材料使用製品ToolStripMenuItem.Name = "削除原材料使用製品ToolStripMenuItem"
        Me.削除原材料使用製品ToolStripMenuItem.Size = New System.Drawing.Size(403, 26)
        Me.削除原材料使用製品ToolStripMenuItem.Text = "削除原材料・自家製原材料使用製品(&X)"
        '
        '初期化ToolStripMenuItem
        '
        Me.初期化ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.登録データをバックアップToolStripMenuItem, Me.バックアップデータに復元ToolStripMenuItem, Me.登録データのエクスポートToolStripMenuItem, Me.登録データインポートToolStripMenuItem, Me.製品の計算値を出力ToolStripMenuItem, Me.すべての登録データを削除ToolStripMenuItem})
        Me.初期化ToolStripMenuItem.Name = "初期化ToolStripMenuItem"
        Me.初期化ToolStripMenuItem.Size = New System.Drawing.Size(77, 24)
        Me.初期化ToolStripMenuItem.Text = "データ(&D)"
        '
        '登録データをバックアップToolStripMenuItem
        '
        Me.登録データをバックアップToolStripMenuItem.Name = "登録データをバックアップToolStripMenuItem"
        Me.登録データをバックアップToolStripMenuItem.Size = New System.Drawing.Size(263, 26)
        Me.登録データをバックアップToolStripMenuItem.Text = "登録データをバックアップ(&B)"
        '
        'バックアップデータに復元ToolStripMenuItem
        '
        Me.バックアップデータに復元ToolStripMenuItem.Name = "バックアップデータに復元ToolStripMenuItem"
        Me.バックアップデータに復元ToolStripMenuItem.Size = New System.Drawing.Size(263, 26)
        Me.バックアップデータに復元ToolStripMenuItem.Text = "バックアップデータに復元(&R)"
        '
        '登録データのエクスポートToolStripMenuItem
        '
        Me.登録データのエクスポートToolStripMenuItem.Name = "登録データのエクスポートToolStripMenuItem"
        Me.登録データのエクスポートToolStripMenuItem.Size = New System.Drawing.Size(263, 26)
        Me.登録データのエクスポートToolStripMenuItem.Text = "登録データのエクスポート(&E)"
        '
        '登録データインポートToolStripMenuItem
        '
        Me.登録データインポートToolStripMenuItem.Name = "登録データインポートToolStripMenuItem"
        Me.登録データインポートToolStripMenuItem.Size = New System.Drawing.Size(263, 26)
        Me.登録データインポートToolStripMenuItem.Text = "登録データのインポート(&I)"
        '
        '製品の計算値を出力ToolStripMenuItem
        '
        Me.製品の計算値を出力ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.原材料ToolStripMenuItem, Me.自家製原材料JToolStripMenuItem, Me.製品SToolStripMenuItem, Me.製品の計算値KToolStripMenuItem, Me.包材等一覧HToolStripMenuItem, Me.ラベル表示用LToolStripMenuItem})
        Me.製品の計算値を出力ToolStripMenuItem.Name = "製品の計算値を出力ToolStripMenuItem"
        Me.製品の計算値を出力ToolStripMenuItem.Size = New System.Drawing.Size(263, 26)
        Me.製品の計算値を出力ToolStripMenuItem.Text = "CSVデータの出力(&C)"
        '
        '原材料ToolStripMenuItem
        '
        Me.原材料ToolStripMenuItem.Name = "原材料ToolStripMenuItem"
        Me.原材料ToolStripMenuItem.Size = New System.Drawing.Size(227, 26)
        Me.原材料ToolStripMenuItem.Text = "原材料一覧(&G)"
        '
        '自家製原材料JToolStripMenuItem
        '
        Me.自家製原材料JToolStripMenuItem.Name = "自家製原材料JToolStripMenuItem"
        Me.自家製原材料JToolStripMenuItem.Size = New System.Drawing.Size(227, 26)
        Me.自家製原材料JToolStripMenuItem.Text = "自家製原材料一覧(&J)"
        '
        '製品SToolStripMenuItem
        '
        Me.製品SToolStripMenuItem.Name = "製品SToolStripMenuItem"
        Me.製品SToolStripMenuItem.Size = New System.Drawing.Size(227, 26)
        Me.製品SToolStripMenuItem.Text = "製品一覧(&S)"
        '
        '製品の計算値KToolStripMenuItem
        '
        Me.製品の計算値KToolStripMenuItem.Name = "製品の計算値KToolStripMenuItem"
        Me.製品の計算値KToolStripMenuItem.Size = New System.Drawing.Size(227, 26)
        Me.製品の計算値KToolStripMenuItem.Text = "製品の計算値(&K)"
        '
        '包材等一覧HToolStripMenuItem
        '
        Me.包材等一覧HToolStripMenuItem.Name = "包材等一覧HToolStripMenuItem"
        Me.包材等一覧HToolStripMenuItem.Size = New System.Drawing.Size(227, 26)
        Me.包材等一覧HToolStripMenuItem.Text = "包材等一覧(&H)"
        '
        'ラベル表示用LToolStripMenuItem
        '
        Me.ラベル表示用LToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.製品表示ラベルToolStripMenuItem, Me.栄養表示製品1個ToolStripMenuItem, Me.栄養表示製品100gToolStripMenuItem})
        Me.ラベル表示用LToolStripMenuItem.Name = "ラベル表示用LToolStripMenuItem"
        Me.ラベル表示用LToolStripMenuItem.Size = New System.Drawing.Size(227, 26)
        Me.ラベル表示用LToolStripMenuItem.Text = "ラベル表示用(&L)"
        '
        '製品表示ラベルToolStripMenuItem
        '
        Me.製品表示ラベルToolStripMenuItem.Name = "製品表示ラベルToolStripMenuItem"
        Me.製品表示ラベルToolStripMenuItem.Size = New System.Drawing.Size(225, 26)
        Me.製品表示ラベルToolStripMenuItem.Text = "製品表示ラベル"
        '
        '栄養表示製品1個ToolStripMenuItem
        '
        Me.栄養表示製品1個ToolStripMenuItem.Name = "栄養表示製品1個ToolStripMenuItem"
        Me.栄養表示製品1個ToolStripMenuItem.Size = New System.Drawing.Size(225, 26)
        Me.栄養表示製品1個ToolStripMenuItem.Text = "栄養表示(製品1個)"
        '
        '栄養表示製品100gToolStripMenuItem
        '
        Me.栄養表示製品100gToolStripMenuItem.Name = "栄養表示製品100gToolStripMenuItem"
        Me.栄養表示製品100gToolStripMenuItem.Size = New System.Drawing.Size(225, 26)
        Me.栄養表示製品100gToolStripMenuItem.Text = "栄養表示(製品100g)"
        '
        'すべての登録データを削除ToolStripMenuItem
        '
        Me.すべての登録データを削除ToolStripMenuItem.Name = "すべての登録データを削除ToolStripMenuItem"
        Me.すべての登録データを削除ToolStripMenuItem.Size = New System.Drawing.Size(263, 26)
        Me.すべての登録データを削除ToolStripMenuItem.Text = "すべての登録データを削除(&A)"
        '
        '基本設定ToolStripMenuItem
        '
        Me.基本設定ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.税抜き税込みToolStripMenuItem, Me.製造者情報ToolStripMenuItem})
        Me.基本設定ToolStripMenuItem.Name = "基本設定ToolStripMenuItem"
        Me.基本設定ToolStripMenuItem.Size = New System.Drawing.Size(102, 24)
        Me.基本設定ToolStripMenuItem.Text = "基本設定(&B)"
        '
        '税抜き税込みToolStripMenuItem
        '
        Me.税抜き税込みToolStripMenuItem.Name = "税抜き税込みToolStripMenuItem"
        Me.税抜き税込みToolStripMenuItem.Size = New System.Drawing.Size(202, 26)
        Me.税抜き税込みToolStripMenuItem.Text = "税抜き・税込み(&T)"
        '
        '製造者情報ToolStripMenuItem
        '
        Me.製造者情報ToolStripMenuItem.Name = "製造者情報ToolStripMenuItem"
        Me.製造者情報ToolStripMenuItem.Size = New System.Drawing.Size(202, 26)
        Me.製造者情報ToolStripMenuItem.Text = "製造者情報(&M)"
        '
        '原材料ページToolStripMenuItem
        '
        Me.原材料ページToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.原材料データToolStripMenuItem})
        Me.原材料ページToolStripMenuItem.Name = "原材料ページToolStripMenuItem"
        Me.原材料ページToolStripMenuItem.Size = New System.Drawing.Size(116, 24)
        Me.原材料ページToolStripMenuItem.Text = "原材料ページ(&I)"
        '
        '原材料データToolStripMenuItem
        '
        Me.原材料データToolStripMenuItem.Checked = True
        Me.原材料データToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.原材料データToolStripMenuItem.Name = "原材料データToolStripMenuItem"
        Me.原材料データToolStripMenuItem.Size = New System.Drawing.Size(190, 26)
        Me.原材料データToolStripMenuItem.Text = "原材料データ(&G)"
        '
        '自家製原材料ページToolStripMenuItem
        '
        Me.自家製原材料ページToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.自家製原材料データToolStripMenuItem, Me.原価の内訳ToolStripMenuItem, Me.栄養の内訳ToolStripMenuItem})
        Me.自家製原材料ページToolStripMenuItem.Name = "自家製原材料ページToolStripMenuItem"
        Me.自家製原材料ページToolStripMenuItem.Size = New System.Drawing.Size(166, 24)
        Me.自家製原材料ページToolStripMenuItem.Text = "自家製原材料ページ(&K)"
        '
        '自家製原材料データToolStripMenuItem
        '
        Me.自家製原材料データToolStripMenuItem.Checked = True
        Me.自家製原材料データToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.自家製原材料データToolStripMenuItem.Name = "自家製原材料データToolStripMenuItem"
        Me.自家製原材料データToolStripMenuItem.Size = New System.Drawing.Size(233, 26)
        Me.自家製原材料データToolStripMenuItem.Text = "自家製原材料データ(&S)"
        '
        '原価の内訳ToolStripMenuItem
        '
        Me.原価の内訳ToolStripMenuItem.Name = "原価の内訳ToolStripMenuItem"
        Me.原価の内訳ToolStripMenuItem.Size = New System.Drawing.Size(233, 26)
        Me.原価の内訳ToolStripMenuItem.Text = "原価の内訳(&U)"
        '
        '栄養の内訳ToolStripMenuItem
        '
        Me.栄養の内訳ToolStripMenuItem.Name = "栄養の内訳ToolStripMenuItem"
        Me.栄養の内訳ToolStripMenuItem.Size = New System.Drawing.Size(233, 26)
        Me.栄養の内訳ToolStripMenuItem.Text = "栄養の内訳(&D)"
        '
        '製品ページToolStripMenuItem
        '
        Me.製品ページToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.レシピ原価栄養ToolStripMenuItem, Me.製品データ旧ToolStripMenuItem, Me.レシピ原価内訳栄養ToolStripMenuItem, Me.レシピ栄養内訳ToolStripMenuItem, Me.食品表示ラベルToolStripMenuItem})
        Me.製品ページToolStripMenuItem.Name = "製品ページToolStripMenuItem"
        Me.製品ページToolStripMenuItem.Size = New System.Drawing.Size(106, 24)
        Me.製品ページToolStripMenuItem.Text = "製品ページ(&C)"
        '
        'レシピ原価栄養ToolStripMenuItem
        '
        Me.レシピ原価栄養ToolStripMenuItem.Checked = True
        Me.レシピ原価栄養ToolStripMenuItem.CheckOnClick = True
        Me.レシピ原価栄養ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.レシピ原価栄養ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.自家製原材料表示ToolStripMenuItem})
        Me.レシピ原価栄養ToolStripMenuItem.Name = "レシピ原価栄養ToolStripMenuItem"
        Me.レシピ原価栄養ToolStripMenuItem.Size = New System.Drawing.Size(203, 26)
        Me.レシピ原価栄養ToolStripMenuItem.Text = "製品データ(&S)"
        '
        '自家製原材料表示ToolStripMenuItem
        '
        Me.自家製原材料表示ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.表示ToolStripMenuItem2, Me.非表示ToolStripMenuItem2, Me.すべて非表示ToolStripMenuItem})
        Me.自家製原材料表示ToolStripMenuItem.Name = "自家製原材料表示ToolStripMenuItem"
        Me.自家製原材料表示ToolStripMenuItem.Size = New System.Drawing.Size(212, 26)
        Me.自家製原材料表示ToolStripMenuItem.Text = "自家製原材料配合"
        '
        '表示ToolStripMenuItem2
        '
        Me.表示ToolStripMenuItem2.CheckOnClick = True
        Me.表示ToolStripMenuItem2.Name = "表示ToolStripMenuItem2"
        Me.表示ToolStripMenuItem2.Size = New System.Drawing.Size(207, 26)
        Me.表示ToolStripMenuItem2.Text = "すべて表示"
        '
        '非表示ToolStripMenuItem2
        '
        Me.非表示ToolStripMenuItem2.Checked = True
        Me.非表示ToolStripMenuItem2.CheckOnClick = True
        Me.非表示ToolStripMenuItem2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.非表示ToolStripMenuItem2.Name = "非表示ToolStripMenuItem2"
        Me.非表示ToolStripMenuItem2.Size = New System.Drawing.Size(207, 26)
        Me.非表示ToolStripMenuItem2.Text = "最上階層のみ表示"
        '
        'すべて非表示ToolStripMenuItem
        '
        Me.すべて非表示ToolStripMenuItem.CheckOnClick = True
        Me.すべて非表示ToolStripMenuItem.Name = "すべて非表示ToolStripMenuItem"
        Me.すべて非表示ToolStripMenuItem.Size = New System.Drawing.Size(207, 26)
        Me.すべて非表示ToolStripMenuItem.Text = "すべて非表示"
        '
        '製品データ旧ToolStripMenuItem
        '
        Me.製品データ旧ToolStripMenuItem.CheckOnClick = True
        Me.製品データ旧ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.原価等表示ToolStripMenuItem, Me.熱量等ToolStripMenuItem})
        Me.製品データ旧ToolStripMenuItem.Name = "製品データ旧ToolStripMenuItem"
        Me.製品データ旧ToolStripMenuItem.Size = New System.Drawing.Size(203, 26)
        Me.製品データ旧ToolStripMenuItem.Text = "製品データ(旧)(&O)"
        '
        '原価等表示ToolStripMenuItem
        '
        Me.原価等表示ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.表示ToolStripMenuItem, Me.非表示ToolStripMenuItem})
        Me.原価等表示ToolStripMenuItem.Name = "原価等表示ToolStripMenuItem"
        Me.原価等表示ToolStripMenuItem.Size = New System.Drawing.Size(137, 26)
        Me.原価等表示ToolStripMenuItem.Text = "原価等"
        '
        '表示ToolStripMenuItem
        '
        Me.表示ToolStripMenuItem.Checked = True
        Me.表示ToolStripMenuItem.CheckOnClick = True
        Me.表示ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.表示ToolStripMenuItem.Name = "表示ToolStripMenuItem"
        Me.表示ToolStripMenuItem.Size = New System.Drawing.Size(137, 26)
        Me.表示ToolStripMenuItem.Text = "表示"
        '
        '非表示ToolStripMenuItem
        '
        Me.非表示ToolStripMenuItem.CheckOnClick = True
        Me.非表示ToolStripMenuItem.Name = "非表示ToolStripMenuItem"
        Me.非表示ToolStripMenuItem.Size = New System.Drawing.Size(137, 26)
        Me.非表示ToolStripMenuItem.Text = "非表示"
        '
        '熱量等ToolStripMenuItem
        '
        Me.熱量等ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.表示ToolStripMenuItem1, Me.非表示ToolStripMenuItem1})
        Me.熱量等ToolStripMenuItem.Name = "熱量等ToolStripMenuItem"
        Me.熱量等ToolStripMenuItem.Size = New System.Drawing.Size(137, 26)
        Me.熱量等ToolStripMenuItem.Text = "熱量等"
        '
        '表示ToolStripMenuItem1
        '
        Me.表示ToolStripMenuItem1.Checked = True
        Me.表示ToolStripMenuItem1.CheckOnClick = True
        Me.表示ToolStripMenuItem1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.表示ToolStripMenuItem1.Name = "表示ToolStripMenuItem1"
        Me.表示ToolStripMenuItem1.Size = New System.Drawing.Size(137, 26)
        Me.表示ToolStripMenuItem1.Text = "表示"
        '
        '非表示ToolStripMenuItem1
        '
        Me.非表示ToolStripMenuItem1.CheckOnClick = True
        Me.非表示ToolStripMenuItem1.Name = "非表示ToolStripMenuItem1"
        Me.非表示ToolStripMenuItem1.Size = New System.Drawing.Size(137, 26)
        Me.非表示ToolStripMenuItem1.Text = "非表示"
        '
        'レシピ原価内訳栄養ToolStripMenuItem
        '
        Me.レシピ原価内訳栄養ToolStripMenuItem.CheckOnClick = True
        Me.レシピ原価内訳栄養ToolStripMenuItem.Name = "レシピ原価内訳栄養ToolStripMenuItem"
        Me.レシピ原価内訳栄養ToolStripMenuItem.Size = New System.Drawing.Size(203, 26)
        Me.レシピ原価内訳栄養ToolStripMenuItem.Text = "原価の内訳(&U)"
        '
        'レシピ栄養内訳ToolStripMenuItem
        '
        Me.レシピ栄養内訳ToolStripMenuItem.CheckOnClick = True
        Me.レシピ栄養内訳ToolStripMenuItem.Name = "レシピ栄養内訳ToolStripMenuItem"
        Me.レシピ栄養内訳ToolStripMenuItem.Size = New System.Drawing.Size(203, 26)
        Me.レシピ栄養内訳ToolStripMenuItem.Text = "栄養の内訳(&D)"
        '
        '食品表示ラベルToolStripMenuItem
        '
        Me.食品表示ラベルToolStripMenuItem.CheckOnClick = True
        Me.食品表示ラベルToolStripMenuItem.Name = "食品表示ラベルToolStripMenuItem"
        Me.食品表示ラベルToolStripMenuItem.Size = New System.Drawing.Size(203, 26)
        Me.食品表示ラベルToolStripMenuItem.Text = "食品表示ラベル(&L)"
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.オンラインヘルプToolStripMenuItem, Me.使用マニュアルMToolStripMenuItem, Me.ライセンス登録ToolStripMenuItem, Me.ライセンス購入ToolStripMenuItem, Me.バージョン情報ToolStripMenuItem, Me.バージョン更新ToolStripMenuItem})
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Size = New System.Drawing.Size(79, 24)
        Me.ヘルプToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'オンラインヘルプToolStripMenuItem
        '
        Me.オンラインヘルプToolStripMenuItem.Name = "オンラインヘルプToolStripMenuItem"
        Me.オンラインヘルプToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.オンラインヘルプToolStripMenuItem.Text = "公式サイト(&O)"
        '
        '使用マニュアルMToolStripMenuItem
        '
        Me.使用マニュアルMToolStripMenuItem.Name = "使用マニュアルMToolStripMenuItem"
        Me.使用マニュアルMToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.使用マニュアルMToolStripMenuItem.Text = "使用マニュアル(&M)"
        '
        'ライセンス登録ToolStripMenuItem
        '
        Me.ライセンス登録ToolStripMenuItem.Name = "ライセンス登録ToolStripMenuItem"
        Me.ライセンス登録ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.ライセンス登録ToolStripMenuItem.Text = "ライセンスの登録(&L)"
        '
        'ライセンス購入ToolStripMenuItem
        '
        Me.ライセンス購入ToolStripMenuItem.Name = "ライセンス購入ToolStripMenuItem"
        Me.ライセンス購入ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.ライセンス購入ToolStripMenuItem.Text = "ライセンスの購入(&B)"
        '
        'バージョン情報ToolStripMenuItem
        '
        Me.バージョン情報ToolStripMenuItem.Name = "バージョン情報ToolStripMenuItem"
        Me.バージョン情報ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.バージョン情報ToolStripMenuItem.Text = "バージョン情報(&V)"
        '
        'バージョン更新ToolStripMenuItem
        '
        Me.バージョン更新ToolStripMenuItem.Name = "バージョン更新ToolStripMenuItem"
        Me.バージョン更新ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.バージョン更新ToolStripMenuItem.Text = "バージョンとエディションの確認(&K)"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.WebBrowser1)
        Me.SplitContainer2.Size = New System.Drawing.Size(1436, 467)
        Me.SplitContainer2.SplitterDistance = 233
        Me.SplitContainer2.SplitterWidth = 8
        Me.SplitContainer2.TabIndex = 105
        Me.SplitContainer2.TabStop = False
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.ListBox1)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer3.Size = New System.Drawing.Size(233, 467)
        Me.SplitContainer3.SplitterDistance = 177
        Me.SplitContainer3.SplitterWidth = 6
        Me.SplitContainer3.TabIndex = 106
        Me.SplitContainer3.TabStop = False
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.ListBox2)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.ListBox15)
        Me.SplitContainer4.Size = New System.Drawing.Size(233, 284)
        Me.SplitContainer4.SplitterDistance = 168
        Me.SplitContainer4.SplitterWidth = 5
        Me.SplitContainer4.TabIndex = 0
        '
        'ListBox15
        '
        Me.ListBox15.ContextMenuStrip = Me.ContextMenuStrip3
        Me.ListBox15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox15.FormattingEnabled = True
        Me.ListBox15.HorizontalScrollbar = True
        Me.ListBox15.ItemHeight = 19
        Me.ListBox15.Location = New System.Drawing.Point(0, 0)
        Me.ListBox15.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ListBox15.Name = "ListBox15"
        Me.ListBox15.Size = New System.Drawing.Size(233, 111)
        Me.ListBox15.TabIndex = 120
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.包材等の修正削除SToolStripMenuItem, Me.包材等の削除DToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(222, 52)
        '
        '包材等の修正削除SToolStripMenuItem
        '
        Me.包材等の修正削除SToolStripMenuItem.Name = "包材等の修正削除SToolStripMenuItem"
        Me.包材等の修正削除SToolStripMenuItem.Size = New System.Drawing.Size(221, 24)
        Me.包材等の修正削除SToolStripMenuItem.Text = "包材等の修正・削除(&S)"
        '
        '包材等の削除DToolStripMenuItem
        '
        Me.包材等の削除DToolStripMenuItem.Name = "包材等の削除DToolStripMenuItem"
        Me.包材等の削除DToolStripMenuItem.Size = New System.Drawing.Size(221, 24)
        Me.包材等の削除DToolStripMenuItem.Text = "包材等の削除(&D)"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 812)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 29, 0)
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(1436, 30)
        Me.StatusStrip1.TabIndex = 106
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(313, 24)
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.AutoSize = False
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.RightToLeftLayout = True
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(223, 22)
        Me.ToolStripProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ToolStripProgressBar1.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1436, 842)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.Name = "Form1"
        Me.Text = "原価計算女王4.0"
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
