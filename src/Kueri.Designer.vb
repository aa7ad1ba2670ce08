<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class kueri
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(kueri))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.アイコンToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.URL編集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.説明の変更ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.エンコToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.全削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ButtonClo = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.EditBox1 = New System.Windows.Forms.TextBox()
        Me.EditBox2 = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonAuto = New System.Windows.Forms.Button()
        Me.CheckFavi = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.BUp = New System.Windows.Forms.Button()
        Me.BDown = New System.Windows.Forms.Button()
        Me.BSide = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.EditCombo = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(2, 2)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(2, 2, 3, 3)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(494, 209)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.ListView1, "追加済の検索ボタンをリストアップしたものです。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリックのメニュ" & _
                "ーから各編集が出来ます。")
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "URL"
        Me.ColumnHeader1.Width = 260
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "説明"
        Me.ColumnHeader2.Width = 135
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "エンコード"
        Me.ColumnHeader3.Width = 80
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.アイコンToolStripMenuItem, Me.URL編集ToolStripMenuItem, Me.説明の変更ToolStripMenuItem, Me.エンコToolStripMenuItem, Me.ToolStripSeparator1, Me.全削除ToolStripMenuItem, Me.削除ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(129, 142)
        '
        'アイコンToolStripMenuItem
        '
        Me.アイコンToolStripMenuItem.Name = "アイコンToolStripMenuItem"
        Me.アイコンToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.アイコンToolStripMenuItem.Text = "アイコンの変更"
        '
        'URL編集ToolStripMenuItem
        '
        Me.URL編集ToolStripMenuItem.Name = "URL編集ToolStripMenuItem"
        Me.URL編集ToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.URL編集ToolStripMenuItem.Text = "URLの変更"
        '
        '説明の変更ToolStripMenuItem
        '
        Me.説明の変更ToolStripMenuItem.Name = "説明の変更ToolStripMenuItem"
        Me.説明の変更ToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.説明の変更ToolStripMenuItem.Text = "説明の変更"
        '
        'エンコToolStripMenuItem
        '
        Me.エンコToolStripMenuItem.Name = "エンコToolStripMenuItem"
        Me.エンコToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.エンコToolStripMenuItem.Text = "エンコードの変更"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(125, 6)
        '
        '全削除ToolStripMenuItem
        '
        Me.全削除ToolStripMenuItem.Name = "全削除ToolStripMenuItem"
        Me.全削除ToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.全削除ToolStripMenuItem.Text = "全て削除"
        '
        '削除ToolStripMenuItem
        '
        Me.削除ToolStripMenuItem.Name = "削除ToolStripMenuItem"
        Me.削除ToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.削除ToolStripMenuItem.Text = "削除"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAdd.Enabled = False
        Me.ButtonAdd.Location = New System.Drawing.Point(350, 2)
        Me.ButtonAdd.Margin = New System.Windows.Forms.Padding(3, 2, 2, 0)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(85, 23)
        Me.ButtonAdd.TabIndex = 6
        Me.ButtonAdd.Text = "追加"
        Me.ToolTip1.SetToolTip(Me.ButtonAdd, "検索ボタンを追加出来ます。(追加するにはURLを入力して下さい)")
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'ButtonClo
        '
        Me.ButtonClo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClo.Location = New System.Drawing.Point(440, 2)
        Me.ButtonClo.Margin = New System.Windows.Forms.Padding(3, 2, 2, 0)
        Me.ButtonClo.Name = "ButtonClo"
        Me.ButtonClo.Size = New System.Drawing.Size(85, 23)
        Me.ButtonClo.TabIndex = 7
        Me.ButtonClo.Text = "閉じる"
        Me.ToolTip1.SetToolTip(Me.ButtonClo, "検索ボタンの設定画面を閉じます。")
        Me.ButtonClo.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.Location = New System.Drawing.Point(38, 3)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(277, 19)
        Me.TextBox2.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.TextBox2, "説明またはツールチップ(現在表示中の物の事です)の設定になります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "必要がなければ未入力でも構いません。")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 6, 0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 12)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "URL："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 6)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 6, 0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "説明："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(321, 6)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 6, 0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 12)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "エンコード："
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(38, 3)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(486, 19)
        Me.TextBox1.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.TextBox1, "検索クリエと呼ばれるURLを入力して下さい。(普通のリンクとしての登録も可)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "検索クリエについては" & _
                " ReadMe の検索URLの作成方法についてをご覧下さい。")
        '
        'EditBox1
        '
        Me.EditBox1.Location = New System.Drawing.Point(5, 318)
        Me.EditBox1.Name = "EditBox1"
        Me.EditBox1.Size = New System.Drawing.Size(100, 19)
        Me.EditBox1.TabIndex = 9
        Me.EditBox1.Visible = False
        '
        'EditBox2
        '
        Me.EditBox2.Location = New System.Drawing.Point(111, 318)
        Me.EditBox2.Name = "EditBox2"
        Me.EditBox2.Size = New System.Drawing.Size(100, 19)
        Me.EditBox2.TabIndex = 10
        Me.EditBox2.Visible = False
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.Controls.Add(Me.TableLayoutPanel1, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ListView2, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(542, 308)
        Me.TableLayoutPanel6.TabIndex = 11
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel7, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(533, 308)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 4
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonClo, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonAdd, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonAuto, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.CheckFavi, 0, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 278)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(527, 30)
        Me.TableLayoutPanel7.TabIndex = 14
        '
        'ButtonAuto
        '
        Me.ButtonAuto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAuto.Location = New System.Drawing.Point(220, 3)
        Me.ButtonAuto.Name = "ButtonAuto"
        Me.ButtonAuto.Size = New System.Drawing.Size(124, 22)
        Me.ButtonAuto.TabIndex = 5
        Me.ButtonAuto.Text = "検索クエリ半自動生成"
        Me.ToolTip1.SetToolTip(Me.ButtonAuto, "半自動生成するには、検索機能のあるサイトで、万能 と検索して頂き" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "結果が表示された h" & _
                "ttp:// から始まるアドレスをURLに入力し、その後" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "こちらのボタンで生成し、追加すると言う手順で行っ" & _
                "て下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(サイトによっては生成出来ないサイトもありますのでご了承お願いし" & _
                "ます)")
        Me.ButtonAuto.UseVisualStyleBackColor = True
        '
        'CheckFavi
        '
        Me.CheckFavi.AutoSize = True
        Me.CheckFavi.Checked = True
        Me.CheckFavi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckFavi.Location = New System.Drawing.Point(5, 6)
        Me.CheckFavi.Margin = New System.Windows.Forms.Padding(5, 6, 3, 3)
        Me.CheckFavi.Name = "CheckFavi"
        Me.CheckFavi.Size = New System.Drawing.Size(207, 16)
        Me.CheckFavi.TabIndex = 4
        Me.CheckFavi.Text = "アイコン用のファビコンを自動で取得する"
        Me.ToolTip1.SetToolTip(Me.CheckFavi, "検索ボタン追加の際、エラーが出る場合は、恐らくファビコン取得のミスなので" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "お手数ですが、" & _
                "こちらのチェックを外してから追加お願いします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、オフラインでの追加やファビコンが不要な" & _
                "方は外して追加して下さい。")
        Me.CheckFavi.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.ListView1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel5, 1, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(3, 3, 2, 1)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 214.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(528, 214)
        Me.TableLayoutPanel4.TabIndex = 11
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.BUp, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.BDown, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.BSide, 0, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(502, 2)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(23, 209)
        Me.TableLayoutPanel5.TabIndex = 1
        '
        'BUp
        '
        Me.BUp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BUp.Enabled = False
        Me.BUp.Location = New System.Drawing.Point(0, 0)
        Me.BUp.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.BUp.Name = "BUp"
        Me.BUp.Size = New System.Drawing.Size(23, 80)
        Me.BUp.TabIndex = 8
        Me.BUp.Text = "↑"
        Me.ToolTip1.SetToolTip(Me.BUp, "ツールバーで言うと、検索ボタンを左に移動出来ます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "リストを選択中か移動出来る場合にのみクリック出来ます。")
        Me.BUp.UseVisualStyleBackColor = True
        '
        'BDown
        '
        Me.BDown.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BDown.Enabled = False
        Me.BDown.Location = New System.Drawing.Point(0, 127)
        Me.BDown.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.BDown.Name = "BDown"
        Me.BDown.Size = New System.Drawing.Size(23, 82)
        Me.BDown.TabIndex = 10
        Me.BDown.Text = "↓"
        Me.ToolTip1.SetToolTip(Me.BDown, "ツールバーで言うと、検索ボタンを右に移動出来ます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "リストを選択中か移動出来る場合にのみクリック出来ます。")
        Me.BDown.UseVisualStyleBackColor = True
        '
        'BSide
        '
        Me.BSide.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.BSide.Location = New System.Drawing.Point(0, 83)
        Me.BSide.Margin = New System.Windows.Forms.Padding(0)
        Me.BSide.Name = "BSide"
        Me.BSide.Size = New System.Drawing.Size(23, 41)
        Me.BSide.TabIndex = 9
        Me.BSide.Text = "≫"
        Me.ToolTip1.SetToolTip(Me.BSide, "こちらで登録済の、検索ボタンの一覧が表示されます。")
        Me.BSide.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 59.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBox1, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox2, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 248)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(527, 27)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'ComboBox1
        '
        Me.ComboBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"UTF-8", "EUC-JP", "SHIFT-JIS"})
        Me.ComboBox1.Location = New System.Drawing.Point(380, 3)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(144, 20)
        Me.ComboBox1.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.ComboBox1, "文字列のURLエンコードの設定です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "検索してみて、キーワード等が文字化けする場合は変更" & _
                "してみて下さい。")
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox1, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 221)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(527, 24)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'ListView2
        '
        Me.ListView2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4})
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(536, 5)
        Me.ListView2.Margin = New System.Windows.Forms.Padding(3, 5, 6, 7)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(0, 296)
        Me.ListView2.SmallImageList = Me.ImageList2
        Me.ListView2.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView2.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.ListView2, "追加する場合は、リストを選択してから追加ボタンを押します。")
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "検索ボタン一覧"
        Me.ColumnHeader4.Width = 137
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "Yahoo.png")
        Me.ImageList2.Images.SetKeyName(1, "Google.png")
        Me.ImageList2.Images.SetKeyName(2, "Wikipedia.png")
        Me.ImageList2.Images.SetKeyName(3, "Excite.png")
        Me.ImageList2.Images.SetKeyName(4, "goo.png")
        Me.ImageList2.Images.SetKeyName(5, "FreshEye.png")
        Me.ImageList2.Images.SetKeyName(6, "Rakuten.png")
        Me.ImageList2.Images.SetKeyName(7, "NAMAAN.png")
        Me.ImageList2.Images.SetKeyName(8, "MapFan.png")
        Me.ImageList2.Images.SetKeyName(9, "find2ch.png")
        Me.ImageList2.Images.SetKeyName(10, "LiveSearch.png")
        Me.ImageList2.Images.SetKeyName(11, "gnavi.png")
        Me.ImageList2.Images.SetKeyName(12, "Blank.png")
        Me.ImageList2.Images.SetKeyName(13, "codenanigasi.png")
        Me.ImageList2.Images.SetKeyName(14, "Delicious.png")
        Me.ImageList2.Images.SetKeyName(15, "Flickr.png")
        Me.ImageList2.Images.SetKeyName(16, "Vector.png")
        Me.ImageList2.Images.SetKeyName(17, "YouTube.png")
        Me.ImageList2.Images.SetKeyName(18, "slashdot.png")
        Me.ImageList2.Images.SetKeyName(19, "nicovideo.png")
        Me.ImageList2.Images.SetKeyName(20, "hatena.png")
        Me.ImageList2.Images.SetKeyName(21, "flog.png")
        Me.ImageList2.Images.SetKeyName(22, "asahi.png")
        Me.ImageList2.Images.SetKeyName(23, "baidu.png")
        Me.ImageList2.Images.SetKeyName(24, "ECnavi.png")
        Me.ImageList2.Images.SetKeyName(25, "Goo-net.png")
        '
        'EditCombo
        '
        Me.EditCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EditCombo.FormattingEnabled = True
        Me.EditCombo.Items.AddRange(New Object() {"UTF-8", "EUC-JP", "SHIFT-JIS"})
        Me.EditCombo.Location = New System.Drawing.Point(217, 318)
        Me.EditCombo.Name = "EditCombo"
        Me.EditCombo.Size = New System.Drawing.Size(78, 20)
        Me.EditCombo.TabIndex = 13
        Me.EditCombo.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 20000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 100
        '
        'kueri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(542, 308)
        Me.Controls.Add(Me.EditCombo)
        Me.Controls.Add(Me.TableLayoutPanel6)
        Me.Controls.Add(Me.EditBox1)
        Me.Controls.Add(Me.EditBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "kueri"
        Me.Text = "検索ボタンの設定"
        Me.TopMost = True
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ButtonClo As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents URL編集ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditBox1 As System.Windows.Forms.TextBox
    Friend WithEvents 説明の変更ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents エンコToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents EditCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 全削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents アイコンToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BUp As System.Windows.Forms.Button
    Friend WithEvents BDown As System.Windows.Forms.Button
    Friend WithEvents BSide As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CheckFavi As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonAuto As System.Windows.Forms.Button
End Class
