<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MouseGesture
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MouseGesture))
        Me.TimerGes = New System.Windows.Forms.Timer(Me.components)
        Me.MenuBlock = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CheckMG = New System.Windows.Forms.CheckBox()
        Me.CheckView = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextKey = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextGes = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NUDGrid = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckPlus = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboSP = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ButtonAd = New System.Windows.Forms.Button()
        Me.TimerCK = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.NUDGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TimerGes
        '
        Me.TimerGes.Interval = 10
        '
        'MenuBlock
        '
        Me.MenuBlock.Name = "MenuBlock"
        Me.MenuBlock.Size = New System.Drawing.Size(61, 4)
        '
        'CheckMG
        '
        Me.CheckMG.AutoSize = True
        Me.CheckMG.Location = New System.Drawing.Point(6, 6)
        Me.CheckMG.Name = "CheckMG"
        Me.CheckMG.Size = New System.Drawing.Size(189, 16)
        Me.CheckMG.TabIndex = 0
        Me.CheckMG.Text = "マウスジェスチャー機能を有効にする"
        Me.ToolTip1.SetToolTip(Me.CheckMG, "チェックを入れるとマウスジェスチャーが有効になります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ジェスチャーは右クリックしながら動かす事でジェスチ" & _
                "ャー入力出来ます。")
        Me.CheckMG.UseVisualStyleBackColor = True
        '
        'CheckView
        '
        Me.CheckView.AutoSize = True
        Me.CheckView.Location = New System.Drawing.Point(238, 6)
        Me.CheckView.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me.CheckView.Name = "CheckView"
        Me.CheckView.Size = New System.Drawing.Size(210, 16)
        Me.CheckView.TabIndex = 1
        Me.CheckView.Text = "入力した方向を検索ボックスで確認する"
        Me.ToolTip1.SetToolTip(Me.CheckView, "ジェスチャー入力した方向を、検索ボックスで確認する事が出来ます。")
        Me.CheckView.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(138, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 12)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "：感度の設定 [5-1000]"
        '
        'TextKey
        '
        Me.TextKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextKey.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextKey.ForeColor = System.Drawing.Color.SeaGreen
        Me.TextKey.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextKey.Location = New System.Drawing.Point(6, 3)
        Me.TextKey.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.TextKey.Name = "TextKey"
        Me.TextKey.Size = New System.Drawing.Size(363, 19)
        Me.TextKey.TabIndex = 4
        Me.TextKey.Text = "複数の場合は同時押しでキーを入力して下さい"
        Me.ToolTip1.SetToolTip(Me.TextKey, "ここに入力された順番通りにキーダウン送信され、その後キーアップ送信されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "なので、入力する順番は自由ですが、反面注意が必要" & _
                "です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(現在は、キーダウンとキーアップの複雑な組合せは非対応です)")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.削除ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(74, 26)
        '
        '削除ToolStripMenuItem
        '
        Me.削除ToolStripMenuItem.Name = "削除ToolStripMenuItem"
        Me.削除ToolStripMenuItem.Size = New System.Drawing.Size(73, 22)
        Me.削除ToolStripMenuItem.Text = "削除"
        '
        'TextGes
        '
        Me.TextGes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextGes.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextGes.ForeColor = System.Drawing.Color.SeaGreen
        Me.TextGes.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextGes.Location = New System.Drawing.Point(6, 3)
        Me.TextGes.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.TextGes.Name = "TextGes"
        Me.TextGes.Size = New System.Drawing.Size(132, 19)
        Me.TextGes.TabIndex = 3
        Me.TextGes.Text = "矢印キーを入力して下さい"
        Me.ToolTip1.SetToolTip(Me.TextGes, "矢印キーを入力してマウスジェスチャーの方向を決めます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "なお、同じ方向を連続して入力する事は出来ません。")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.FlowLayoutPanel3)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(462, 80)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ジェスチャーの設定"
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.CheckMG)
        Me.FlowLayoutPanel3.Controls.Add(Me.CheckView)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel1)
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(3, 15)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Padding = New System.Windows.Forms.Padding(3, 3, 3, 6)
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(456, 62)
        Me.FlowLayoutPanel3.TabIndex = 22
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.NUDGrid)
        Me.Panel1.Location = New System.Drawing.Point(6, 28)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(265, 27)
        Me.Panel1.TabIndex = 21
        '
        'NUDGrid
        '
        Me.NUDGrid.ContextMenuStrip = Me.MenuBlock
        Me.NUDGrid.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NUDGrid.Location = New System.Drawing.Point(0, 3)
        Me.NUDGrid.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUDGrid.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUDGrid.Name = "NUDGrid"
        Me.NUDGrid.Size = New System.Drawing.Size(132, 19)
        Me.NUDGrid.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.NUDGrid, "感度はピクセル単位で[5-1000]の間で設定出来ます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "例えば15の場合は、左に15px動けば←が入力される事になり" & _
                "ます。")
        Me.NUDGrid.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 83)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(462, 245)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "アクションの登録"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ListView1, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckPlus, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 15)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(456, 227)
        Me.TableLayoutPanel2.TabIndex = 16
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 84.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TextKey, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 29)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(456, 26)
        Me.TableLayoutPanel4.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(375, 6)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 12)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "：キーアクション"
        '
        'CheckPlus
        '
        Me.CheckPlus.AutoSize = True
        Me.CheckPlus.Location = New System.Drawing.Point(6, 58)
        Me.CheckPlus.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.CheckPlus.Name = "CheckPlus"
        Me.CheckPlus.Size = New System.Drawing.Size(178, 16)
        Me.CheckPlus.TabIndex = 5
        Me.CheckPlus.Text = "一つづつキーアクションを入力する"
        Me.ToolTip1.SetToolTip(Me.CheckPlus, "数多くのキーを入力したい場合は、こちらを有効にし、一つづつ入力して下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "入力を削除したい場合は右クリッ" & _
                "クのメニューから出来ます。")
        Me.CheckPlus.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.71943!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.28057!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboSP, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TextGes, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(456, 29)
        Me.TableLayoutPanel3.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(375, 6)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 12)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "：特殊アクション"
        '
        'ComboSP
        '
        Me.ComboSP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboSP.DisplayMember = "(なし)"
        Me.ComboSP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSP.Items.AddRange(New Object() {"ツールバー表示切替", "全画面キャプチャ", "アクティブ画面キャプチャ", ""})
        Me.ComboSP.Location = New System.Drawing.Point(238, 3)
        Me.ComboSP.Name = "ComboSP"
        Me.ComboSP.Size = New System.Drawing.Size(131, 20)
        Me.ComboSP.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.ComboSP, "キー送信以外のアクションとなっております。(今後種類を増やして行く予定です)")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(144, 6)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 12)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "：ジェスチャー方向"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 6)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(462, 351)
        Me.TableLayoutPanel1.TabIndex = 15
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonClose)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonAdd)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonAd)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 328)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(462, 23)
        Me.FlowLayoutPanel1.TabIndex = 16
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(359, 0)
        Me.ButtonClose.Margin = New System.Windows.Forms.Padding(8, 0, 3, 0)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(95, 23)
        Me.ButtonClose.TabIndex = 10
        Me.ButtonClose.Text = "閉じる"
        Me.ToolTip1.SetToolTip(Me.ButtonClose, "マウスジェスチャーを閉じます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "閉じても設定等は消えませんので、用が済んだら閉じて下さい。")
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Location = New System.Drawing.Point(258, 0)
        Me.ButtonAdd.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(95, 23)
        Me.ButtonAdd.TabIndex = 9
        Me.ButtonAdd.Text = "完全一括で登録"
        Me.ToolTip1.SetToolTip(Me.ButtonAdd, "ジェスチャー方向が完全に一致した場合に動作する形での登録になります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "完全一致は1から3方向の簡単" & _
                "なジェスチャー方向の登録に向いてます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "部分一致もそうですが、同一のジェスチャー方向は登録出来ません。")
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'ButtonAd
        '
        Me.ButtonAd.Location = New System.Drawing.Point(157, 0)
        Me.ButtonAd.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ButtonAd.Name = "ButtonAd"
        Me.ButtonAd.Size = New System.Drawing.Size(95, 23)
        Me.ButtonAd.TabIndex = 8
        Me.ButtonAd.Text = "部分一括で登録"
        Me.ToolTip1.SetToolTip(Me.ButtonAd, "ジェスチャー方向が部分的に一致した場合に動作する形での登録になります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "部分一致は複雑なジェスチャー方向を登録した" & _
                "い場合に向いてます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "簡単なジェスチャーの場合、誤作動が起きる恐れがあるのでご注意下さい。")
        Me.ButtonAd.UseVisualStyleBackColor = True
        '
        'TimerCK
        '
        Me.TimerCK.Interval = 200
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 20000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 100
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "ジェスチャー方向"
        Me.ColumnHeader1.Width = 132
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "アクション"
        Me.ColumnHeader2.Width = 254
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "一致"
        Me.ColumnHeader3.Width = 44
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(6, 83)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 3)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(444, 141)
        Me.ListView1.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.ListView1, "登録済のマウスジェスチャー設定の一覧です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "削除したい場合は右クリックのメニューから行って下さい。")
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'MouseGesture
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(474, 363)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "MouseGesture"
        Me.Padding = New System.Windows.Forms.Padding(6)
        Me.Text = "マウスジェスチャー"
        Me.TopMost = True
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NUDGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CheckMG As System.Windows.Forms.CheckBox
    Friend WithEvents CheckView As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents TimerGes As System.Windows.Forms.Timer
    Friend WithEvents TextKey As System.Windows.Forms.TextBox
    Friend WithEvents TextGes As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TimerCK As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuBlock As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CheckPlus As System.Windows.Forms.CheckBox
    Friend WithEvents ComboSP As System.Windows.Forms.ComboBox
    Friend WithEvents NUDGrid As System.Windows.Forms.NumericUpDown
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ButtonAd As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader

End Class
