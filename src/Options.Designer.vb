<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Options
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Options))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtClose = New System.Windows.Forms.Button()
        Me.ComboEnter = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckTray = New System.Windows.Forms.CheckBox()
        Me.CheckStart = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.CheckAuto = New System.Windows.Forms.CheckBox()
        Me.NDUWidth = New System.Windows.Forms.NumericUpDown()
        Me.ContextBlock = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NUDList = New System.Windows.Forms.NumericUpDown()
        Me.ComboBrowser = New System.Windows.Forms.ComboBox()
        Me.ButtBrowser = New System.Windows.Forms.Button()
        Me.CheckSeveEnd = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtHotClose = New System.Windows.Forms.Button()
        Me.ButtHotOK = New System.Windows.Forms.Button()
        Me.ImageBrowser = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextFocus = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextView = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextGes = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.NDUWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(131, 28)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 12)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "：検索ボックスの幅 [30-1000]"
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(108, 0)
        Me.ButtonOK.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(95, 23)
        Me.ButtonOK.TabIndex = 9
        Me.ButtonOK.Text = "設定適応"
        Me.ToolTip1.SetToolTip(Me.ButtonOK, "設定を反映します。(ホットキーの設定は反映されません)")
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtClose
        '
        Me.ButtClose.Location = New System.Drawing.Point(209, 0)
        Me.ButtClose.Margin = New System.Windows.Forms.Padding(8, 0, 3, 0)
        Me.ButtClose.Name = "ButtClose"
        Me.ButtClose.Size = New System.Drawing.Size(95, 23)
        Me.ButtClose.TabIndex = 10
        Me.ButtClose.Text = "閉じる"
        Me.ToolTip1.SetToolTip(Me.ButtClose, "設定を反映せずに閉じます。")
        Me.ButtClose.UseVisualStyleBackColor = True
        '
        'ComboEnter
        '
        Me.ComboEnter.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ComboEnter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboEnter.FormattingEnabled = True
        Me.ComboEnter.Items.AddRange(New Object() {"Amazon"})
        Me.ComboEnter.Location = New System.Drawing.Point(3, 75)
        Me.ComboEnter.Name = "ComboEnter"
        Me.ComboEnter.Size = New System.Drawing.Size(122, 20)
        Me.ComboEnter.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.ComboEnter, "検索ボックスで[Enter]キーを押した場合の検索先を指定出来ます。")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(131, 78)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(131, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "：Enter での検索先を指定"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Amazon.png")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(131, 53)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(171, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "：検索ボックスリスト表示数 [1-200]"
        '
        'CheckTray
        '
        Me.CheckTray.AutoSize = True
        Me.CheckTray.Location = New System.Drawing.Point(3, 127)
        Me.CheckTray.Name = "CheckTray"
        Me.CheckTray.Size = New System.Drawing.Size(165, 16)
        Me.CheckTray.TabIndex = 6
        Me.CheckTray.Text = "タスクバーにアイコンを表示する"
        Me.ToolTip1.SetToolTip(Me.CheckTray, "タスクバー(トレイ)にアイコンを表示します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "アイコンからは、ツールバー表示切替とメニュー操作が可能です。")
        Me.CheckTray.UseVisualStyleBackColor = True
        '
        'CheckStart
        '
        Me.CheckStart.AutoSize = True
        Me.CheckStart.Location = New System.Drawing.Point(3, 149)
        Me.CheckStart.Name = "CheckStart"
        Me.CheckStart.Size = New System.Drawing.Size(203, 16)
        Me.CheckStart.TabIndex = 7
        Me.CheckStart.Text = "スタートアップにショートカットを作成する"
        Me.ToolTip1.SetToolTip(Me.CheckStart, "ショートカットを作成すると、OS起動時に自動的にソフトが起動します。")
        Me.CheckStart.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckAuto)
        Me.FlowLayoutPanel1.Controls.Add(Me.NDUWidth)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel1.Controls.Add(Me.NUDList)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label4)
        Me.FlowLayoutPanel1.Controls.Add(Me.ComboEnter)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel1.Controls.Add(Me.ComboBrowser)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtBrowser)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckTray)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckStart)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckSeveEnd)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(312, 190)
        Me.FlowLayoutPanel1.TabIndex = 13
        '
        'CheckAuto
        '
        Me.CheckAuto.AutoSize = True
        Me.CheckAuto.Location = New System.Drawing.Point(3, 3)
        Me.CheckAuto.Name = "CheckAuto"
        Me.CheckAuto.Size = New System.Drawing.Size(284, 16)
        Me.CheckAuto.TabIndex = 0
        Me.CheckAuto.Text = "検索ボックスの幅を文字の長さに合わせて自動調整する"
        Me.ToolTip1.SetToolTip(Me.CheckAuto, "検索ボックスに文字を入力した際に文字が長い場合、自動で幅が調整されます。")
        Me.CheckAuto.UseVisualStyleBackColor = True
        '
        'NDUWidth
        '
        Me.NDUWidth.ContextMenuStrip = Me.ContextBlock
        Me.NDUWidth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NDUWidth.Location = New System.Drawing.Point(3, 25)
        Me.NDUWidth.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NDUWidth.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NDUWidth.Name = "NDUWidth"
        Me.NDUWidth.Size = New System.Drawing.Size(122, 19)
        Me.NDUWidth.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.NDUWidth, "検索ボックスの幅をピクセル単位で[30-1000]の間で設定出来ます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "幅自動調整が有効の場合は最低幅の設定となります。")
        Me.NDUWidth.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'ContextBlock
        '
        Me.ContextBlock.Name = "ContextBlock"
        Me.ContextBlock.Size = New System.Drawing.Size(61, 4)
        '
        'NUDList
        '
        Me.NUDList.ContextMenuStrip = Me.ContextBlock
        Me.NUDList.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NUDList.Location = New System.Drawing.Point(3, 50)
        Me.NUDList.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NUDList.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDList.Name = "NUDList"
        Me.NUDList.Size = New System.Drawing.Size(122, 19)
        Me.NUDList.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.NUDList, "検索ボックスの履歴リスト表示数を[1-200]個の間で設定出来ます。")
        Me.NUDList.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ComboBrowser
        '
        Me.ComboBrowser.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBrowser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBrowser.FormattingEnabled = True
        Me.ComboBrowser.Items.AddRange(New Object() {"既定ブラウザ"})
        Me.ComboBrowser.Location = New System.Drawing.Point(3, 101)
        Me.ComboBrowser.Name = "ComboBrowser"
        Me.ComboBrowser.Size = New System.Drawing.Size(122, 20)
        Me.ComboBrowser.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.ComboBrowser, "任意のブラウザを追加すれば、ツールバーの一番左にボタンが表示され" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "簡単にブラウザを切り替えが出来、任意のブ" & _
        "ラウザで検索出来ます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "追加したブラウザを削除したい場合は[Delete]キーで削除出来ます。")
        '
        'ButtBrowser
        '
        Me.ButtBrowser.Location = New System.Drawing.Point(131, 101)
        Me.ButtBrowser.Name = "ButtBrowser"
        Me.ButtBrowser.Size = New System.Drawing.Size(173, 20)
        Me.ButtBrowser.TabIndex = 5
        Me.ButtBrowser.Text = "任意のブラウザを追加する"
        Me.ToolTip1.SetToolTip(Me.ButtBrowser, "ボタンクリック後、ブラウザの実行ファイルを選択して下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ブラウザ以外を指定してランチャーにも出来ますが・・・")
        Me.ButtBrowser.UseVisualStyleBackColor = True
        '
        'CheckSeveEnd
        '
        Me.CheckSeveEnd.AutoSize = True
        Me.CheckSeveEnd.Location = New System.Drawing.Point(3, 171)
        Me.CheckSeveEnd.Name = "CheckSeveEnd"
        Me.CheckSeveEnd.Size = New System.Drawing.Size(198, 16)
        Me.CheckSeveEnd.TabIndex = 8
        Me.CheckSeveEnd.Text = "終了時に設定を保存するか確認する"
        Me.ToolTip1.SetToolTip(Me.CheckSeveEnd, "終了時に設定の保存確認をします。常に保存したい方は無効をお勧めします。")
        Me.CheckSeveEnd.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.Controls.Add(Me.ButtClose)
        Me.FlowLayoutPanel2.Controls.Add(Me.ButtonOK)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(3, 195)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(312, 23)
        Me.FlowLayoutPanel2.TabIndex = 14
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 20000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 100
        '
        'ButtHotClose
        '
        Me.ButtHotClose.Location = New System.Drawing.Point(209, 0)
        Me.ButtHotClose.Margin = New System.Windows.Forms.Padding(8, 0, 3, 0)
        Me.ButtHotClose.Name = "ButtHotClose"
        Me.ButtHotClose.Size = New System.Drawing.Size(95, 23)
        Me.ButtHotClose.TabIndex = 17
        Me.ButtHotClose.Text = "閉じる"
        Me.ToolTip1.SetToolTip(Me.ButtHotClose, "設定を反映させずに閉じます。")
        Me.ButtHotClose.UseVisualStyleBackColor = True
        '
        'ButtHotOK
        '
        Me.ButtHotOK.Location = New System.Drawing.Point(108, 0)
        Me.ButtHotOK.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ButtHotOK.Name = "ButtHotOK"
        Me.ButtHotOK.Size = New System.Drawing.Size(95, 23)
        Me.ButtHotOK.TabIndex = 16
        Me.ButtHotOK.Text = "ホットキー適応"
        Me.ToolTip1.SetToolTip(Me.ButtHotOK, "ホットキーの設定のみ反映します。")
        Me.ButtHotOK.UseVisualStyleBackColor = True
        '
        'ImageBrowser
        '
        Me.ImageBrowser.ImageStream = CType(resources.GetObject("ImageBrowser.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageBrowser.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageBrowser.Images.SetKeyName(0, "Icon1.ico")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(6, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(326, 246)
        Me.TabControl1.TabIndex = 12
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.FlowLayoutPanel1)
        Me.TabPage1.Controls.Add(Me.FlowLayoutPanel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(318, 221)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "設定"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.FlowLayoutPanel3)
        Me.TabPage2.Controls.Add(Me.FlowLayoutPanel4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(318, 221)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ホットキー"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.Label6)
        Me.FlowLayoutPanel3.Controls.Add(Me.TextFocus)
        Me.FlowLayoutPanel3.Controls.Add(Me.Label2)
        Me.FlowLayoutPanel3.Controls.Add(Me.TextView)
        Me.FlowLayoutPanel3.Controls.Add(Me.Label5)
        Me.FlowLayoutPanel3.Controls.Add(Me.TextGes)
        Me.FlowLayoutPanel3.Controls.Add(Me.Label7)
        Me.FlowLayoutPanel3.Controls.Add(Me.Label8)
        Me.FlowLayoutPanel3.Controls.Add(Me.Label9)
        Me.FlowLayoutPanel3.Controls.Add(Me.Label10)
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(312, 191)
        Me.FlowLayoutPanel3.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 6)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(284, 12)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "*OSに既存するホットキーとかぶらないように設定して下さい。"
        '
        'TextFocus
        '
        Me.TextFocus.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextFocus.Location = New System.Drawing.Point(3, 24)
        Me.TextFocus.Name = "TextFocus"
        Me.TextFocus.Size = New System.Drawing.Size(150, 19)
        Me.TextFocus.TabIndex = 13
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(159, 27)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "：検索ボックスをフォーカスにする"
        '
        'TextView
        '
        Me.TextView.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextView.Location = New System.Drawing.Point(3, 49)
        Me.TextView.Name = "TextView"
        Me.TextView.Size = New System.Drawing.Size(150, 19)
        Me.TextView.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(159, 52)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(145, 12)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "：ツールバーの表示を切替える"
        '
        'TextGes
        '
        Me.TextGes.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextGes.Location = New System.Drawing.Point(3, 74)
        Me.TextGes.Name = "TextGes"
        Me.TextGes.Size = New System.Drawing.Size(150, 19)
        Me.TextGes.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(159, 77)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(145, 12)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "：マウスジェスチャー有効/無効"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 116)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 20, 3, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(301, 12)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "ホットキーとして登録出来るのは[Shift][Ctrl][Alt][Win]のどれか"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 134)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(298, 12)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "一つ以上のキーと、それ以外の一つのキーの組合せとなります。"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 152)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(216, 12)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "例1) Shift + Z　　例2) Ctrl + Win + Delete"
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.AutoSize = True
        Me.FlowLayoutPanel4.Controls.Add(Me.ButtHotClose)
        Me.FlowLayoutPanel4.Controls.Add(Me.ButtHotOK)
        Me.FlowLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(3, 195)
        Me.FlowLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(312, 23)
        Me.FlowLayoutPanel4.TabIndex = 17
        '
        'Options
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(338, 258)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Options"
        Me.Padding = New System.Windows.Forms.Padding(6)
        Me.Text = "オプション"
        Me.TopMost = True
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.NDUWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtClose As System.Windows.Forms.Button
    Friend WithEvents ComboEnter As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckTray As System.Windows.Forms.CheckBox
    Friend WithEvents CheckStart As System.Windows.Forms.CheckBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CheckSeveEnd As System.Windows.Forms.CheckBox
    Friend WithEvents CheckAuto As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBrowser As System.Windows.Forms.ComboBox
    Friend WithEvents ImageBrowser As System.Windows.Forms.ImageList
    Friend WithEvents ButtBrowser As System.Windows.Forms.Button
    Friend WithEvents NDUWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDList As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TextFocus As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtHotOK As System.Windows.Forms.Button
    Friend WithEvents ButtHotClose As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextView As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextGes As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ContextBlock As System.Windows.Forms.ContextMenuStrip
End Class
