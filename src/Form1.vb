' Holds the state of the main window class: private fields that hold the results of a product
' computation, and the designer-declared controls the window is built from. The Imports make
' component, cryptography, registry and OLE DB names usable without qualification in this file
' only, since Imports are file-scoped. The result fields come in parallel sets that mirror one
' another by suffix: rounded display strings, unrounded per-piece nutrient totals, weights, HTML
' fragments, not-found counters and per-depth HTML table lists. Every control is declared
' WithEvents, so methods of the class can bind to its events with Handles clauses. The Friend ones
' (ListBox1, 2, 3, 5, 8 and 15) are also reachable from other classes in the assembly, while the
' rest are Private.
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dim at class level makes the field Private to Form1 but shared by every method in all its
    ''' partial parts. With no initializer it starts as Nothing, which VB's &amp; and = operators
    ''' treat like an empty string.
    ''' </summary>
    Dim StrBuff As String               '文字列
    ''' <summary>
    ''' A second buffer of the same String kind. Because these buffers are form fields rather than
    ''' locals, a value left by one method is still there when another runs, so code that needs a
    ''' fresh buffer must assign it before reading it.
    ''' </summary>
    Dim StrBuff2 As String               '文字列
    ''' <summary>
    ''' Typed String like the two buffers above despite its prefix, and likewise Nothing until first
    ''' assigned. It keeps its content for the life of the form instance.
    ''' </summary>
    Dim IngStrBuff As String               '文字列

    '--- ItemKeisan's results (製品の計算値), read by the pages, lists and CSV files ---------------
    ''' <summary>
    ''' The plain rounded numbers of the StShow* display strings (Module1), which the CSV exports
    ''' write where the display string holds no 計算不可.
    ''' </summary>
    Dim ShowGenka1 As String = "", ShowGenka2 As String = "", ShowGenka22 As String = "", ShowDai2Genka1 As String = "", ShowDai2Genka2 As String = "", ShowDai2Genka22 As String = ""
    ''' <summary>
    ''' Continues the set of rounded display numbers. The summary above attaches only to the Dim
    ''' statement that carries it, so these later statements hold the same kind of value with no doc
    ''' comment of their own. Each name starts as "" rather than Nothing.
    ''' </summary>
    Dim ShowGenkaRitsu As String = "", ShowDai2GenkaRitsu As String = "", ShowItemJuryo As String = "", ShowPkgP As String = "", ShowPkgP2 As String = "", ShowPkgKomiGenka As String = ""
    ''' <summary>
    ''' ShowPkgKomi* pair the Komi figures with their Ritsu forms. From ShowCalory on, the names
    ''' come in triples ending 1, 2 and 22, the same shape as ShowGenka1, ShowGenka2 and ShowGenka22
    ''' on the first line of the set.
    ''' </summary>
    Dim ShowDai2PkgKomiGenka As String = "", ShowPkgKomiGenkaRitsu As String = "", ShowPkgKomiDai2GenkaRitsu As String = "", ShowCalory1 As String = "", ShowCalory2 As String = "", ShowCalory22 As String = ""
    ''' <summary>
    ''' Triples for Fat and Seni keep the 1/2/22 shape. Each triple's 2 member has an unrounded
    ''' counterpart among the PlusFill Decimals declared below (Fat2PlusFill, Seni2PlusFill), so
    ''' adding a nutrient means declaring three strings here and one Decimal there.
    ''' </summary>
    Dim ShowFat1 As String = "", ShowFat2 As String = "", ShowFat22 As String = "", ShowSeni1 As String = "", ShowSeni2 As String = "", ShowSeni22 As String = ""
    ''' <summary>
    ''' Triples for Shio and Tanpaku. Using the per-100 g scaling stated on the PlusFill fields, a
    ''' piece with ItemJuryo 80 and Shio2PlusFill 1.2 gives 1.2 × 100 / 80 = 1.5 per 100 g. That
    ''' scaled value, not the per-piece one, is the figure a per-100 g column holds.
    ''' </summary>
    Dim ShowShio1 As String = "", ShowShio2 As String = "", ShowShio22 As String = "", ShowTanpaku1 As String = "", ShowTanpaku2 As String = "", ShowTanpaku22 As String = ""
    ''' <summary>
    ''' Tansui, then the first reserve triple. For Yobi the stem includes its digit, so Yobi1 +
    ''' 1/2/22 gives Yobi11, Yobi12 and Yobi122. Read the names that way rather than as Yobi +
    ''' 11/12/122, and they follow the same pattern as the nutrient triples.
    ''' </summary>
    Dim ShowTansui1 As String = "", ShowTansui2 As String = "", ShowTansui22 As String = "", ShowYobi11 As String = "", ShowYobi12 As String = "", ShowYobi122 As String = ""
    ''' <summary>
    ''' The Yobi2 and Yobi3 triples close the set, giving nine 1/2/22 triples in all: Calory, Fat,
    ''' Seni, Shio, Tanpaku, Tansui, Yobi1, Yobi2 and Yobi3. That matches one-for-one the nine
    ''' PlusFill Decimals on the next declaration.
    ''' </summary>
    Dim ShowYobi21 As String = "", ShowYobi22 As String = "", ShowYobi222 As String = "", ShowYobi31 As String = "", ShowYobi32 As String = "", ShowYobi322 As String = ""
    ''' <summary>Per-piece nutrients (dough share and fillings), unrounded: the per-100 g columns scale them by 100 / ItemJuryo.</summary>
    Dim Calory2PlusFill As Decimal, Fat2PlusFill As Decimal, Seni2PlusFill As Decimal, Shio2PlusFill As Decimal, Tanpaku2PlusFill As Decimal, Tansui2PlusFill As Decimal, Yobi12PlusFill As Decimal, Yobi22PlusFill As Decimal, Yobi32PlusFill As Decimal
    ''' <summary>Finished weight of one piece in g ((分割重量 + fillings) × 仕上り重量比), 0 when not computable; packaging weight per piece in g.</summary>
    Dim ItemJuryo As Decimal, PkgJ As Decimal
    ''' <summary>"yes" when a packaging item used has no weight; the number of packaging items used that are deleted.</summary>
    Dim Public_J_nashi As String = "", Public_PkgDel As Integer
    ''' <summary>Sum of the dough amounts and of the filling amounts of the entries found.</summary>
    Dim HaigoAll As Double, FillHaigoAll As Double
    ''' <summary>HTML rows of the dough, filling and packaging recipe tables.</summary>
    Dim HaigoShow As String = "", Haigo2Show As String = "", PkgShow As String = ""
    ''' <summary>HTML rows of the packaging in the cost breakdown, their sum row, rows of deleted packaging there, and the deleted-packaging notice.</summary>
    Dim PkgShowPUchiwake As String = "", PkgShowPUchiwakeGoukei As String = "", PkgDelTell As String = "", PkgDelTell2 As String = ""
    ''' <summary>Recipe entries not found, at the top level and at nesting depths 2-7; per-entry match counters of the recipe walk.</summary>
    Dim IngCheck, IngCheck_2, IngCheck_3, IngCheck_4, IngCheck_5, IngCheck_6, IngCheck_7 As Integer
    ''' <summary>
    ''' In a VB.NET declaration list, one As clause types every name before it, so all seven
    ''' PreIngCheck fields, like the seven IngCheck fields above, are Integer and start at 0. Their
    ''' _2 to _7 suffixes match the depth suffixes of IngCheck_2 to IngCheck_7.
    ''' </summary>
    Dim PreIngCheck, PreIngCheck_2, PreIngCheck_3, PreIngCheck_4, PreIngCheck_5, PreIngCheck_6, PreIngCheck_7 As Integer
    ''' <summary>IDs of the top-level recipe entries not found.</summary>
    Dim List3 As New List(Of String)
    ''' <summary>HTML tables of the recipes of the home-made ingredients met at depth 2-7 of the dough (1_) and the fillings (2_).</summary>
    Dim List_jikagen_table1_2 As New List(Of String), List_jikagen_table1_3 As New List(Of String), List_jikagen_table1_4 As New List(Of String)
    ''' <summary>
    ''' The remaining 1_ lists, for depths 5 to 7. As fields initialized when the form is
    ''' constructed, each list lives as long as the form and is never Nothing, and anything added
    ''' stays in it until it is removed.
    ''' </summary>
    Dim List_jikagen_table1_5 As New List(Of String), List_jikagen_table1_6 As New List(Of String), List_jikagen_table1_7 As New List(Of String)
    ''' <summary>
    ''' The 2_ lists mirror the 1_ lists depth for depth, starting at depth 2 as the 1_ set does. No
    ''' list exists for depth 1 in either set, since the top-level entries are tracked by IngCheck
    ''' and List3 instead.
    ''' </summary>
    Dim List_jikagen_table2_2 As New List(Of String), List_jikagen_table2_3 As New List(Of String), List_jikagen_table2_4 As New List(Of String)
    ''' <summary>
    ''' Depths 5 to 7 of the 2_ set. The declared lists cover depths 2 through 7 only, six per
    ''' prefix and twelve in all, matching the six suffixed counters in each of the IngCheck and
    ''' PreIngCheck sets.
    ''' </summary>
    Dim List_jikagen_table2_5 As New List(Of String), List_jikagen_table2_6 As New List(Of String), List_jikagen_table2_7 As New List(Of String)

#Region " Windows フォーム デザイナで生成されたコード "


    'コンポーネント デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    '印刷ToolStripMenuItem1
    Private WithEvents 印刷ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    'ListBox2
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    'ContextMenuStrip2
    Private WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    '訂正削除ToolStripMenuItem1
    Private WithEvents 訂正削除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    '印刷ToolStripMenuItem
    Private WithEvents 印刷ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'ListBox1
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    'ContextMenuStrip1
    Private WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    '訂正削除ToolStripMenuItem
    Private WithEvents 訂正削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'WebBrowser1
    Private WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    'Button2
    Private WithEvents Button2 As System.Windows.Forms.Button
    'Button1
    Private WithEvents Button1 As System.Windows.Forms.Button
    'SplitContainer1
    Private WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    'MenuStrip1
    Private WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    'MenuItem1
    Private WithEvents MenuItem1 As System.Windows.Forms.ToolStripMenuItem
    'MenuItem3
    Private WithEvents MenuItem3 As System.Windows.Forms.ToolStripMenuItem
    'SplitContainer2
    Private WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    'SplitContainer3
    Private WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    '印刷ToolStripMenuItem2
    Private WithEvents 印刷ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    'ページ設定ToolStripMenuItem
    Private WithEvents ページ設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'プレヴューToolStripMenuItem
    Private WithEvents プレヴューToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '印刷ToolStripMenuItem3
    Private WithEvents 印刷ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    'ヘルプToolStripMenuItem
    Private WithEvents ヘルプToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'オンラインヘルプToolStripMenuItem
    Private WithEvents オンラインヘルプToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '削除ToolStripMenuItem
    Private WithEvents 削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '削除ToolStripMenuItem1
    Private WithEvents 削除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    'ツールToolStripMenuItem
    Private WithEvents ツールToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '商品一覧ToolStripMenuItem
    Private WithEvents 商品一覧ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '原材料一覧ToolStripMenuItem
    Private WithEvents 原材料一覧ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'ListBox3
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    'ListBox4
    Private WithEvents ListBox4 As System.Windows.Forms.ListBox
    'ComboBox1
    Private WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    '初期化ToolStripMenuItem
    Private WithEvents 初期化ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'すべての登録データを削除ToolStripMenuItem
    Private WithEvents すべての登録データを削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '登録データをバックアップToolStripMenuItem
    Private WithEvents 登録データをバックアップToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'StatusStrip1
    Private WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    'ToolStripStatusLabel1
    Private WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    'ToolStripProgressBar1
    Private WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    'バージョン情報ToolStripMenuItem
    Private WithEvents バージョン情報ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '編集EToolStripMenuItem
    Private WithEvents 編集EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '原材料の登録ToolStripMenuItem
    Private WithEvents 原材料の登録ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '製品の登録ToolStripMenuItem
    Private WithEvents 製品の登録ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '商品の登録ToolStripMenuItem1
    Private WithEvents 商品の登録ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    '商品の修正削除ToolStripMenuItem
    Private WithEvents 商品の修正削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'スタート画面RToolStripMenuItem
    Private WithEvents スタート画面RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'ComboBox2
    Private WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    'ComboBox4
    Private WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    'ComboBox3
    Private WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    'ComboBox5
    Private WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    '商品一覧原価のみToolStripMenuItem
    Private WithEvents 商品一覧原価のみToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '検索ToolStripMenuItem
    Private WithEvents 検索ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '検索ToolStripMenuItem1
    Private WithEvents 検索ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    '商品検索KToolStripMenuItem
    Private WithEvents 商品検索KToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '原材料検索RToolStripMenuItem
    Private WithEvents 原材料検索RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'ListBox6
    Private WithEvents ListBox6 As System.Windows.Forms.ListBox
    'ListBox5
    Friend WithEvents ListBox5 As System.Windows.Forms.ListBox
    'ComboBox6
    Private WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    'ComboBox7
    Private WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    '商品の分野BToolStripMenuItem
    Private WithEvents 商品の分野BToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '原材料の分野FToolStripMenuItem
    Private WithEvents 原材料の分野FToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '商品の分野BToolStripMenuItem1
    Private WithEvents 商品の分野BToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    '原材料の分野MToolStripMenuItem
    Private WithEvents 原材料の分野MToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'ライセンス登録ToolStripMenuItem
    Private WithEvents ライセンス登録ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '自家製原材料の登録ToolStripMenuItem
    Private WithEvents 自家製原材料の登録ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '自家製原材料の修正削除ToolStripMenuItem
    Private WithEvents 自家製原材料の修正削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '製品の計算値を出力ToolStripMenuItem
    Private WithEvents 製品の計算値を出力ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '自家製原材料の修正削除ToolStripMenuItem1
    Private WithEvents 自家製原材料の修正削除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    '自家製原材料の削除ToolStripMenuItem
    Private WithEvents 自家製原材料の削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '登録データのエクスポートToolStripMenuItem
    Private WithEvents 登録データのエクスポートToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '登録データインポートToolStripMenuItem
    Private WithEvents 登録データインポートToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'Button3
    Private WithEvents Button3 As System.Windows.Forms.Button
    'バージョン更新ToolStripMenuItem
    Private WithEvents バージョン更新ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '削除原材料使用製品ToolStripMenuItem
    Private WithEvents 削除原材料使用製品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '削除原材料使用自家原ToolStripMenuItem
    Private WithEvents 削除原材料使用自家原ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '自家製原材料一覧ToolStripMenuItem
    Private WithEvents 自家製原材料一覧ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '使用マニュアルMToolStripMenuItem
    Private WithEvents 使用マニュアルMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'ライセンス購入ToolStripMenuItem
    Private WithEvents ライセンス購入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'バックアップデータに復元ToolStripMenuItem
    Private WithEvents バックアップデータに復元ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '基本設定ToolStripMenuItem
    Private WithEvents 基本設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '税抜き税込みToolStripMenuItem
    Private WithEvents 税抜き税込みToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '製品ページToolStripMenuItem
    Private WithEvents 製品ページToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'レシピ原価栄養ToolStripMenuItem
    Private WithEvents レシピ原価栄養ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '原材料ページToolStripMenuItem
    Private WithEvents 原材料ページToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '原材料データToolStripMenuItem
    Private WithEvents 原材料データToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '自家製原材料ページToolStripMenuItem
    Private WithEvents 自家製原材料ページToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '自家製原材料データToolStripMenuItem
    Private WithEvents 自家製原材料データToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'レシピ原価内訳栄養ToolStripMenuItem
    Private WithEvents レシピ原価内訳栄養ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '食品表示ラベルToolStripMenuItem
    Private WithEvents 食品表示ラベルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '製造者情報ToolStripMenuItem
    Private WithEvents 製造者情報ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'ListBox8
    Friend WithEvents ListBox8 As System.Windows.Forms.ListBox
    'ListBox7
    Private WithEvents ListBox7 As System.Windows.Forms.ListBox
    'ListBox9
    Private WithEvents ListBox9 As System.Windows.Forms.ListBox
    'ListBox10
    Private WithEvents ListBox10 As System.Windows.Forms.ListBox
    'レシピ栄養内訳ToolStripMenuItem
    Private WithEvents レシピ栄養内訳ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '原価の内訳ToolStripMenuItem
    Private WithEvents 原価の内訳ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '栄養の内訳ToolStripMenuItem
    Private WithEvents 栄養の内訳ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '製品データ旧ToolStripMenuItem
    Private WithEvents 製品データ旧ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'ListBox11
    Private WithEvents ListBox11 As System.Windows.Forms.ListBox
    'ListBox12
    Private WithEvents ListBox12 As System.Windows.Forms.ListBox
    'SplitContainer4
    Private WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    'ListBox13
    Private WithEvents ListBox13 As System.Windows.Forms.ListBox
    '包材等の登録RToolStripMenuItem
    Private WithEvents 包材等の登録RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '包材等の修正削除UToolStripMenuItem
    Private WithEvents 包材等の修正削除UToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'ListBox14
    Private WithEvents ListBox14 As System.Windows.Forms.ListBox
    'ListBox15
    Friend WithEvents ListBox15 As System.Windows.Forms.ListBox
    'Button4
    Private WithEvents Button4 As System.Windows.Forms.Button
    'ContextMenuStrip3
    Private WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    '包材等の修正削除SToolStripMenuItem
    Private WithEvents 包材等の修正削除SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '包材等の削除DToolStripMenuItem
    Private WithEvents 包材等の削除DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '自家製原材料表示ToolStripMenuItem
    Private WithEvents 自家製原材料表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '原価等表示ToolStripMenuItem
    Private WithEvents 原価等表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '表示ToolStripMenuItem
    Private WithEvents 表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '非表示ToolStripMenuItem
    Private WithEvents 非表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '熱量等ToolStripMenuItem
    Private WithEvents 熱量等ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '表示ToolStripMenuItem1
    Private WithEvents 表示ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    '非表示ToolStripMenuItem1
    Private WithEvents 非表示ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    '表示ToolStripMenuItem2
    Private WithEvents 表示ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    '非表示ToolStripMenuItem2
    Private WithEvents 非表示ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    'すべて非表示ToolStripMenuItem
    Private WithEvents すべて非表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '包材等の分野ToolStripMenuItem
    Private WithEvents 包材等の分野ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '包材等の検索ToolStripMenuItem
    Private WithEvents 包材等の検索ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '原材料ToolStripMenuItem
    Private WithEvents 原材料ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '自家製原材料JToolStripMenuItem
    Private WithEvents 自家製原材料JToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '製品SToolStripMenuItem
    Private WithEvents 製品SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    'ラベル表示用LToolStripMenuItem
    Private WithEvents ラベル表示用LToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '包材等一覧PToolStripMenuItem
    Private WithEvents 包材等一覧PToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '製品の計算値KToolStripMenuItem
    Private WithEvents 製品の計算値KToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '包材等一覧HToolStripMenuItem
    Private WithEvents 包材等一覧HToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '製品表示ラベルToolStripMenuItem
    Private WithEvents 製品表示ラベルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '栄養表示製品1個ToolStripMenuItem
    Private WithEvents 栄養表示製品1個ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '栄養表示製品100gToolStripMenuItem
    Private WithEvents 栄養表示製品100gToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#End Region
End Class
