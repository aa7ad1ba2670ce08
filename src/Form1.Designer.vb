<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.オプションToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.バーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.スリムTSMI = New System.Windows.Forms.ToolStripMenuItem
        Me.スケスケTSMI = New System.Windows.Forms.ToolStripMenuItem
        Me.色変更ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.透明ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI100 = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI80 = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI60 = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI40 = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI20 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.移動ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.左上ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.左下ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.右上ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.右下ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.位置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.前面ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.マウスToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.キャプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.お読みToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TSSBrowser = New System.Windows.Forms.ToolStripSplitButton
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton
        Me.全商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.和書ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.洋書ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.クラシック音楽ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.家電カメラToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ホームキッチンToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ミュージックToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DVDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ビデオToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PCソフトToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TVゲームToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.おもちゃToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.スポーツアウトドアToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ヘルスビューティーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.コスメToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.食品飲料ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.時計ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ジュエリーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ベビーマタニティToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.アパレルファッション雑貨ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.JavarijpシューズハンドバッグToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.LabelHzyo = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSSBrowser, Me.ToolStripComboBox1, Me.ToolStripSplitButton1})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(1, 1, 1, 10)
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(377, 34)
        Me.ToolStrip1.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.設定ToolStripMenuItem, Me.オプションToolStripMenuItem, Me.バーToolStripMenuItem, Me.マウスToolStripMenuItem, Me.キャプToolStripMenuItem, Me.ToolStripSeparator1, Me.お読みToolStripMenuItem, Me.情報ToolStripMenuItem, Me.ToolStripSeparator2, Me.保存ToolStripMenuItem, Me.終了ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(137, 214)
        '
        '設定ToolStripMenuItem
        '
        Me.設定ToolStripMenuItem.Name = "設定ToolStripMenuItem"
        Me.設定ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.設定ToolStripMenuItem.Text = "検索ボタンの設定"
        '
        'オプションToolStripMenuItem
        '
        Me.オプションToolStripMenuItem.Name = "オプションToolStripMenuItem"
        Me.オプションToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.オプションToolStripMenuItem.Text = "オプションの設定"
        '
        'バーToolStripMenuItem
        '
        Me.バーToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.スリムTSMI, Me.スケスケTSMI, Me.色変更ToolStripMenuItem, Me.透明ToolStripMenuItem, Me.ToolStripSeparator3, Me.移動ToolStripMenuItem, Me.位置ToolStripMenuItem, Me.前面ToolStripMenuItem})
        Me.バーToolStripMenuItem.Name = "バーToolStripMenuItem"
        Me.バーToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.バーToolStripMenuItem.Text = "ツールバーの設定"
        '
        'スリムTSMI
        '
        Me.スリムTSMI.BackColor = System.Drawing.SystemColors.Control
        Me.スリムTSMI.CheckOnClick = True
        Me.スリムTSMI.Name = "スリムTSMI"
        Me.スリムTSMI.Size = New System.Drawing.Size(146, 22)
        Me.スリムTSMI.Text = "スリムモード"
        '
        'スケスケTSMI
        '
        Me.スケスケTSMI.CheckOnClick = True
        Me.スケスケTSMI.Name = "スケスケTSMI"
        Me.スケスケTSMI.Size = New System.Drawing.Size(146, 22)
        Me.スケスケTSMI.Text = "スケスケモード"
        '
        '色変更ToolStripMenuItem
        '
        Me.色変更ToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.色変更ToolStripMenuItem.Name = "色変更ToolStripMenuItem"
        Me.色変更ToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.色変更ToolStripMenuItem.Text = "色の変更"
        '
        '透明ToolStripMenuItem
        '
        Me.透明ToolStripMenuItem.AutoSize = False
        Me.透明ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI100, Me.TSMI80, Me.TSMI60, Me.TSMI40, Me.TSMI20})
        Me.透明ToolStripMenuItem.Name = "透明ToolStripMenuItem"
        Me.透明ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.透明ToolStripMenuItem.Text = "透明度設定"
        '
        'TSMI100
        '
        Me.TSMI100.Name = "TSMI100"
        Me.TSMI100.Size = New System.Drawing.Size(103, 22)
        Me.TSMI100.Text = "100%"
        '
        'TSMI80
        '
        Me.TSMI80.Name = "TSMI80"
        Me.TSMI80.Size = New System.Drawing.Size(103, 22)
        Me.TSMI80.Text = "80%"
        '
        'TSMI60
        '
        Me.TSMI60.Name = "TSMI60"
        Me.TSMI60.Size = New System.Drawing.Size(103, 22)
        Me.TSMI60.Text = "60%"
        '
        'TSMI40
        '
        Me.TSMI40.Name = "TSMI40"
        Me.TSMI40.Size = New System.Drawing.Size(103, 22)
        Me.TSMI40.Text = "40%"
        '
        'TSMI20
        '
        Me.TSMI20.Name = "TSMI20"
        Me.TSMI20.Size = New System.Drawing.Size(103, 22)
        Me.TSMI20.Text = "20%"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(143, 6)
        '
        '移動ToolStripMenuItem
        '
        Me.移動ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.左上ToolStripMenuItem, Me.左下ToolStripMenuItem, Me.右上ToolStripMenuItem, Me.右下ToolStripMenuItem})
        Me.移動ToolStripMenuItem.Name = "移動ToolStripMenuItem"
        Me.移動ToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.移動ToolStripMenuItem.Text = "左右上下移動"
        '
        '左上ToolStripMenuItem
        '
        Me.左上ToolStripMenuItem.Name = "左上ToolStripMenuItem"
        Me.左上ToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.左上ToolStripMenuItem.Text = "左上に移動"
        '
        '左下ToolStripMenuItem
        '
        Me.左下ToolStripMenuItem.Name = "左下ToolStripMenuItem"
        Me.左下ToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.左下ToolStripMenuItem.Text = "左下に移動"
        '
        '右上ToolStripMenuItem
        '
        Me.右上ToolStripMenuItem.Name = "右上ToolStripMenuItem"
        Me.右上ToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.右上ToolStripMenuItem.Text = "右上に移動"
        '
        '右下ToolStripMenuItem
        '
        Me.右下ToolStripMenuItem.Name = "右下ToolStripMenuItem"
        Me.右下ToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.右下ToolStripMenuItem.Text = "右下に移動"
        '
        '位置ToolStripMenuItem
        '
        Me.位置ToolStripMenuItem.CheckOnClick = True
        Me.位置ToolStripMenuItem.Name = "位置ToolStripMenuItem"
        Me.位置ToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.位置ToolStripMenuItem.Text = "位置を固定"
        '
        '前面ToolStripMenuItem
        '
        Me.前面ToolStripMenuItem.CheckOnClick = True
        Me.前面ToolStripMenuItem.Name = "前面ToolStripMenuItem"
        Me.前面ToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.前面ToolStripMenuItem.Text = "最前面表示"
        '
        'マウスToolStripMenuItem
        '
        Me.マウスToolStripMenuItem.Name = "マウスToolStripMenuItem"
        Me.マウスToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.マウスToolStripMenuItem.Text = "マウスジェスチャー"
        '
        'キャプToolStripMenuItem
        '
        Me.キャプToolStripMenuItem.Name = "キャプToolStripMenuItem"
        Me.キャプToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.キャプToolStripMenuItem.Text = "スクリーンキャプチャ"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(133, 6)
        '
        'お読みToolStripMenuItem
        '
        Me.お読みToolStripMenuItem.Name = "お読みToolStripMenuItem"
        Me.お読みToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.お読みToolStripMenuItem.Text = "お読み下さい"
        '
        '情報ToolStripMenuItem
        '
        Me.情報ToolStripMenuItem.Name = "情報ToolStripMenuItem"
        Me.情報ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.情報ToolStripMenuItem.Text = "バージョン情報"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(133, 6)
        '
        '保存ToolStripMenuItem
        '
        Me.保存ToolStripMenuItem.Name = "保存ToolStripMenuItem"
        Me.保存ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.保存ToolStripMenuItem.Text = "現在の設定保存"
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.終了ToolStripMenuItem.Text = "終了"
        '
        'TSSBrowser
        '
        Me.TSSBrowser.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSSBrowser.Image = My.Resources.Icon1
        Me.TSSBrowser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSBrowser.Name = "TSSBrowser"
        Me.TSSBrowser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TSSBrowser.Size = New System.Drawing.Size(32, 20)
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ToolStripComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ToolStripComboBox1.AutoSize = False
        Me.ToolStripComboBox1.DropDownWidth = 120
        Me.ToolStripComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ToolStripComboBox1.IntegralHeight = False
        Me.ToolStripComboBox1.MaxDropDownItems = 12
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(130, 21)
        Me.ToolStripComboBox1.Tag = ""
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.全商品ToolStripMenuItem, Me.和書ToolStripMenuItem, Me.洋書ToolStripMenuItem, Me.クラシック音楽ToolStripMenuItem, Me.家電カメラToolStripMenuItem, Me.ホームキッチンToolStripMenuItem, Me.ミュージックToolStripMenuItem, Me.DVDToolStripMenuItem, Me.ビデオToolStripMenuItem, Me.PCソフトToolStripMenuItem, Me.TVゲームToolStripMenuItem, Me.おもちゃToolStripMenuItem, Me.スポーツアウトドアToolStripMenuItem, Me.ヘルスビューティーToolStripMenuItem, Me.コスメToolStripMenuItem, Me.食品飲料ToolStripMenuItem, Me.時計ToolStripMenuItem, Me.ジュエリーToolStripMenuItem, Me.ベビーマタニティToolStripMenuItem, Me.アパレルファッション雑貨ToolStripMenuItem, Me.JavarijpシューズハンドバッグToolStripMenuItem})
        Me.ToolStripSplitButton1.Image = My.Resources.Amazon
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(32, 20)
        Me.ToolStripSplitButton1.Text = "ToolStripSplitButton1"
        '
        '全商品ToolStripMenuItem
        '
        Me.全商品ToolStripMenuItem.CheckOnClick = True
        Me.全商品ToolStripMenuItem.Name = "全商品ToolStripMenuItem"
        Me.全商品ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.全商品ToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=ble" & _
            "nded&linkCode=ur2&camp=247&creative=1211"
        Me.全商品ToolStripMenuItem.Text = "全商品"
        '
        '和書ToolStripMenuItem
        '
        Me.和書ToolStripMenuItem.CheckOnClick = True
        Me.和書ToolStripMenuItem.Name = "和書ToolStripMenuItem"
        Me.和書ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.和書ToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=boo" & _
            "ks&linkCode=ur2&camp=247&creative=1211"
        Me.和書ToolStripMenuItem.Text = "和書"
        '
        '洋書ToolStripMenuItem
        '
        Me.洋書ToolStripMenuItem.CheckOnClick = True
        Me.洋書ToolStripMenuItem.Name = "洋書ToolStripMenuItem"
        Me.洋書ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.洋書ToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=eng" & _
            "lish-books&linkCode=ur2&camp=247&creative=1211"
        Me.洋書ToolStripMenuItem.Text = "洋書"
        '
        'クラシック音楽ToolStripMenuItem
        '
        Me.クラシック音楽ToolStripMenuItem.CheckOnClick = True
        Me.クラシック音楽ToolStripMenuItem.Name = "クラシック音楽ToolStripMenuItem"
        Me.クラシック音楽ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.クラシック音楽ToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=cla" & _
            "ssical&linkCode=ur2&camp=247&creative=1211"
        Me.クラシック音楽ToolStripMenuItem.Text = "クラシック音楽"
        '
        '家電カメラToolStripMenuItem
        '
        Me.家電カメラToolStripMenuItem.CheckOnClick = True
        Me.家電カメラToolStripMenuItem.Name = "家電カメラToolStripMenuItem"
        Me.家電カメラToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.家電カメラToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=ele" & _
            "ctronics&linkCode=ur2&camp=247&creative=1211"
        Me.家電カメラToolStripMenuItem.Text = "家電＆カメラ"
        '
        'ホームキッチンToolStripMenuItem
        '
        Me.ホームキッチンToolStripMenuItem.CheckOnClick = True
        Me.ホームキッチンToolStripMenuItem.Name = "ホームキッチンToolStripMenuItem"
        Me.ホームキッチンToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ホームキッチンToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=kit" & _
            "chen&linkCode=ur2&camp=247&creative=1211"
        Me.ホームキッチンToolStripMenuItem.Text = "ホーム＆キッチン"
        '
        'ミュージックToolStripMenuItem
        '
        Me.ミュージックToolStripMenuItem.CheckOnClick = True
        Me.ミュージックToolStripMenuItem.Name = "ミュージックToolStripMenuItem"
        Me.ミュージックToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ミュージックToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=mus" & _
            "ic&linkCode=ur2&camp=247&creative=1211"
        Me.ミュージックToolStripMenuItem.Text = "ミュージック"
        '
        'DVDToolStripMenuItem
        '
        Me.DVDToolStripMenuItem.CheckOnClick = True
        Me.DVDToolStripMenuItem.Name = "DVDToolStripMenuItem"
        Me.DVDToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.DVDToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=dvd" & _
            "&linkCode=ur2&camp=247&creative=1211"
        Me.DVDToolStripMenuItem.Text = "DVD"
        '
        'ビデオToolStripMenuItem
        '
        Me.ビデオToolStripMenuItem.CheckOnClick = True
        Me.ビデオToolStripMenuItem.Name = "ビデオToolStripMenuItem"
        Me.ビデオToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ビデオToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=vhs&" & _
            "linkCode=ur2&camp=247&creative=1211"
        Me.ビデオToolStripMenuItem.Text = "ビデオ"
        '
        'PCソフトToolStripMenuItem
        '
        Me.PCソフトToolStripMenuItem.CheckOnClick = True
        Me.PCソフトToolStripMenuItem.Name = "PCソフトToolStripMenuItem"
        Me.PCソフトToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.PCソフトToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=sof" & _
            "tware&linkCode=ur2&camp=247&creative=1211"
        Me.PCソフトToolStripMenuItem.Text = "PCソフト"
        '
        'TVゲームToolStripMenuItem
        '
        Me.TVゲームToolStripMenuItem.CheckOnClick = True
        Me.TVゲームToolStripMenuItem.Name = "TVゲームToolStripMenuItem"
        Me.TVゲームToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.TVゲームToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=vid" & _
            "eogames&linkCode=ur2&camp=247&creative=1211"
        Me.TVゲームToolStripMenuItem.Text = "TVゲーム"
        '
        'おもちゃToolStripMenuItem
        '
        Me.おもちゃToolStripMenuItem.CheckOnClick = True
        Me.おもちゃToolStripMenuItem.Name = "おもちゃToolStripMenuItem"
        Me.おもちゃToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.おもちゃToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=toy" & _
            "s&linkCode=ur2&camp=247&creative=1211"
        Me.おもちゃToolStripMenuItem.Text = "おもちゃ"
        '
        'スポーツアウトドアToolStripMenuItem
        '
        Me.スポーツアウトドアToolStripMenuItem.CheckOnClick = True
        Me.スポーツアウトドアToolStripMenuItem.Name = "スポーツアウトドアToolStripMenuItem"
        Me.スポーツアウトドアToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.スポーツアウトドアToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=spo" & _
            "rting&linkCode=ur2&camp=247&creative=1211"
        Me.スポーツアウトドアToolStripMenuItem.Text = "スポーツ＆アウトドア"
        '
        'ヘルスビューティーToolStripMenuItem
        '
        Me.ヘルスビューティーToolStripMenuItem.CheckOnClick = True
        Me.ヘルスビューティーToolStripMenuItem.Name = "ヘルスビューティーToolStripMenuItem"
        Me.ヘルスビューティーToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ヘルスビューティーToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=hpc&" & _
            "linkCode=ur2&camp=247&creative=1211"
        Me.ヘルスビューティーToolStripMenuItem.Text = "ヘルス＆ビューティー"
        '
        'コスメToolStripMenuItem
        '
        Me.コスメToolStripMenuItem.CheckOnClick = True
        Me.コスメToolStripMenuItem.Name = "コスメToolStripMenuItem"
        Me.コスメToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.コスメToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=bea" & _
            "uty&linkCode=ur2&camp=247&creative=1211"
        Me.コスメToolStripMenuItem.Text = "コスメ"
        '
        '食品飲料ToolStripMenuItem
        '
        Me.食品飲料ToolStripMenuItem.CheckOnClick = True
        Me.食品飲料ToolStripMenuItem.Name = "食品飲料ToolStripMenuItem"
        Me.食品飲料ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.食品飲料ToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=foo" & _
            "d-beverage&linkCode=ur2&camp=247&creative=1211"
        Me.食品飲料ToolStripMenuItem.Text = "食品＆飲料"
        '
        '時計ToolStripMenuItem
        '
        Me.時計ToolStripMenuItem.CheckOnClick = True
        Me.時計ToolStripMenuItem.Name = "時計ToolStripMenuItem"
        Me.時計ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.時計ToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=wat" & _
            "ches&linkCode=ur2&camp=247&creative=1211"
        Me.時計ToolStripMenuItem.Text = "時計"
        '
        'ジュエリーToolStripMenuItem
        '
        Me.ジュエリーToolStripMenuItem.CheckOnClick = True
        Me.ジュエリーToolStripMenuItem.Name = "ジュエリーToolStripMenuItem"
        Me.ジュエリーToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ジュエリーToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=jew" & _
            "elry&linkCode=ur2&camp=247&creative=1211"
        Me.ジュエリーToolStripMenuItem.Text = "ジュエリー"
        '
        'ベビーマタニティToolStripMenuItem
        '
        Me.ベビーマタニティToolStripMenuItem.CheckOnClick = True
        Me.ベビーマタニティToolStripMenuItem.Name = "ベビーマタニティToolStripMenuItem"
        Me.ベビーマタニティToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ベビーマタニティToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=bab" & _
            "y&linkCode=ur2&camp=247&creative=1211"
        Me.ベビーマタニティToolStripMenuItem.Text = "ベビー＆マタニティ"
        '
        'アパレルファッション雑貨ToolStripMenuItem
        '
        Me.アパレルファッション雑貨ToolStripMenuItem.CheckOnClick = True
        Me.アパレルファッション雑貨ToolStripMenuItem.Name = "アパレルファッション雑貨ToolStripMenuItem"
        Me.アパレルファッション雑貨ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.アパレルファッション雑貨ToolStripMenuItem.Tag = "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&index=app" & _
            "arel&linkCode=ur2&camp=247&creative=1211"
        Me.アパレルファッション雑貨ToolStripMenuItem.Text = "アパレル＆ファッション雑貨 "
        '
        'JavarijpシューズハンドバッグToolStripMenuItem
        '
        Me.JavarijpシューズハンドバッグToolStripMenuItem.CheckOnClick = True
        Me.JavarijpシューズハンドバッグToolStripMenuItem.Name = "JavarijpシューズハンドバッグToolStripMenuItem"
        Me.JavarijpシューズハンドバッグToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.JavarijpシューズハンドバッグToolStripMenuItem.Tag = "http://www.javari.jp/s?%5Fencoding=UTF8&keywords=%s&tag=YOUR_ASSOCIATE_TAG&linkCode=ur2&" & _
            "camp=247&creative=1211"
        Me.JavarijpシューズハンドバッグToolStripMenuItem.Text = "Javari.jpシューズ＆ハンドバッグ"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "万能ウェブサーチャー Ver0.7"
        Me.NotifyIcon1.Visible = True
        '
        'LabelHzyo
        '
        Me.LabelHzyo.AutoSize = True
        Me.LabelHzyo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHzyo.Location = New System.Drawing.Point(-2, 34)
        Me.LabelHzyo.Name = "LabelHzyo"
        Me.LabelHzyo.Size = New System.Drawing.Size(38, 13)
        Me.LabelHzyo.TabIndex = 2
        Me.LabelHzyo.Text = "Label1"
        Me.LabelHzyo.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(377, 31)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.LabelHzyo)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Name = "Form1"
        Me.ShowInTaskbar = False
        Me.Tag = ""
        Me.TopMost = True
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents バーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents オプションToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents 全商品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 和書ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 洋書ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents クラシック音楽ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 家電カメラToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ホームキッチンToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ミュージックToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DVDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ビデオToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PCソフトToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TVゲームToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents おもちゃToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents スポーツアウトドアToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルスビューティーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents コスメToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 食品飲料ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 時計ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ジュエリーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ベビーマタニティToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents アパレルファッション雑貨ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JavarijpシューズハンドバッグToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 情報ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 位置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents マウスToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents スリムTSMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 色変更ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents お読みToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents キャプToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelHzyo As System.Windows.Forms.Label
    Friend WithEvents TSSBrowser As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents 前面ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 透明ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移動ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 左下ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 左上ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 右上ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 右下ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents スケスケTSMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI80 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI60 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI40 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI20 As System.Windows.Forms.ToolStripMenuItem

End Class
