<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScreenCapture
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScreenCapture))
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ComboExs = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckRen = New System.Windows.Forms.CheckBox()
        Me.CheckDay = New System.Windows.Forms.CheckBox()
        Me.CheckShutter = New System.Windows.Forms.CheckBox()
        Me.ButtonPath = New System.Windows.Forms.Button()
        Me.TextPath = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.TextFull = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextActi = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(84, 3)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(95, 23)
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "適応"
        Me.ToolTip1.SetToolTip(Me.ButtonOK, "設定を反映させます。")
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ComboExs
        '
        Me.ComboExs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboExs.FormattingEnabled = True
        Me.ComboExs.Items.AddRange(New Object() {".PNG", ".JPG", ".BMP", ".GIF", ".TIF"})
        Me.ComboExs.Location = New System.Drawing.Point(6, 90)
        Me.ComboExs.Name = "ComboExs"
        Me.ComboExs.Size = New System.Drawing.Size(150, 20)
        Me.ComboExs.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.ComboExs, "保存する画像形式を選択出来ます。上から順にお勧め順になっております。")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(163, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "：保存する画像形式"
        '
        'TextName
        '
        Me.TextName.Location = New System.Drawing.Point(6, 65)
        Me.TextName.Name = "TextName"
        Me.TextName.Size = New System.Drawing.Size(150, 19)
        Me.TextName.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.TextName, "連番用のファイル名を指定します。")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(163, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "：保存するファイル名"
        '
        'CheckRen
        '
        Me.CheckRen.AutoSize = True
        Me.CheckRen.Checked = True
        Me.CheckRen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckRen.Location = New System.Drawing.Point(6, 43)
        Me.CheckRen.Name = "CheckRen"
        Me.CheckRen.Size = New System.Drawing.Size(186, 16)
        Me.CheckRen.TabIndex = 1
        Me.CheckRen.Text = "ファイル名に連番を付けて保存する"
        Me.ToolTip1.SetToolTip(Me.CheckRen, "[保存するファイル名]で指定したファイル名に連番を付けて保存します。")
        Me.CheckRen.UseVisualStyleBackColor = True
        '
        'CheckDay
        '
        Me.CheckDay.Location = New System.Drawing.Point(6, 21)
        Me.CheckDay.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.CheckDay.Name = "CheckDay"
        Me.CheckDay.Size = New System.Drawing.Size(189, 16)
        Me.CheckDay.TabIndex = 0
        Me.CheckDay.Text = "ファイル名は日付と時間で保存する"
        Me.ToolTip1.SetToolTip(Me.CheckDay, "ファイル名に日付と時間を付けて保存します。")
        Me.CheckDay.UseVisualStyleBackColor = True
        '
        'CheckShutter
        '
        Me.CheckShutter.AutoSize = True
        Me.CheckShutter.Location = New System.Drawing.Point(6, 160)
        Me.CheckShutter.Name = "CheckShutter"
        Me.CheckShutter.Size = New System.Drawing.Size(226, 16)
        Me.CheckShutter.TabIndex = 6
        Me.CheckShutter.Text = "スクリーンキャプチャ時にシャッター音を鳴らす"
        Me.ToolTip1.SetToolTip(Me.CheckShutter, "正常に保存された場合にシャッター音を鳴らします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "連続撮影は約1秒から3秒ほどの間隔が必要です。")
        Me.CheckShutter.UseVisualStyleBackColor = True
        '
        'ButtonPath
        '
        Me.ButtonPath.Location = New System.Drawing.Point(232, 133)
        Me.ButtonPath.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.ButtonPath.Name = "ButtonPath"
        Me.ButtonPath.Size = New System.Drawing.Size(52, 23)
        Me.ButtonPath.TabIndex = 5
        Me.ButtonPath.Text = "参照"
        Me.ToolTip1.SetToolTip(Me.ButtonPath, "ボタンを押した後、フォルダを指定して下さい。")
        Me.ButtonPath.UseVisualStyleBackColor = True
        '
        'TextPath
        '
        Me.TextPath.AllowDrop = True
        Me.TextPath.Location = New System.Drawing.Point(6, 135)
        Me.TextPath.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.TextPath.Name = "TextPath"
        Me.TextPath.ReadOnly = True
        Me.TextPath.Size = New System.Drawing.Size(220, 19)
        Me.TextPath.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.TextPath, "保存する場所を指定します。設定しない場合は「万能ウェブサーチャー」の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ディレクトリに ScreenCapture フォルダが作成され、そ" & _
                "の中に保存されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、指定先のパスが不正な場合等には" & _
                " ScreenCapture に保存されます。")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 117)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(257, 12)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "：保存先 (標準では ScreenCapture に保存されます)"
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(185, 3)
        Me.ButtonClose.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(95, 23)
        Me.ButtonClose.TabIndex = 12
        Me.ButtonClose.Text = "閉じる"
        Me.ToolTip1.SetToolTip(Me.ButtonClose, "設定を反映させずに閉じます。")
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'TextFull
        '
        Me.TextFull.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextFull.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextFull.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextFull.Location = New System.Drawing.Point(6, 21)
        Me.TextFull.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.TextFull.Name = "TextFull"
        Me.TextFull.Size = New System.Drawing.Size(150, 19)
        Me.TextFull.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.TextFull, "[Shift][Ctrl][Alt][Win]どれか一つ以上のキーと、それ以外のキーを同時押しし" & _
                "て下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ホットキーなので競合防止の為です、なお、" & _
                "PrintScreenのみ単体での許可をしてます。")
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
        'TextActi
        '
        Me.TextActi.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextActi.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextActi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextActi.Location = New System.Drawing.Point(6, 46)
        Me.TextActi.Name = "TextActi"
        Me.TextActi.Size = New System.Drawing.Size(150, 19)
        Me.TextActi.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.TextActi, "[Shift][Ctrl][Alt][Win]どれか一つ以上のキーと、それ以外のキーを同時押しし" & _
                "て下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ホットキーなので競合防止の為です、なお、" & _
                "PrintScreenのみ単体での許可をしてます。")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckShutter)
        Me.GroupBox1.Controls.Add(Me.ButtonPath)
        Me.GroupBox1.Controls.Add(Me.TextPath)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ComboExs)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TextName)
        Me.GroupBox1.Controls.Add(Me.CheckRen)
        Me.GroupBox1.Controls.Add(Me.CheckDay)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(288, 180)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "スクリーンキャプチャの設定"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(163, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "：画面全体をキャプチャ"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextFull)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.TextActi)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 189)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(288, 73)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ホットキーの設定"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(163, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 12)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "：アクティブな画面のみ"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 186.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 79.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(294, 303)
        Me.TableLayoutPanel1.TabIndex = 17
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonClose)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonOK)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 265)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(288, 35)
        Me.FlowLayoutPanel1.TabIndex = 18
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 20000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 100
        '
        'ScreenCapture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 298)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ScreenCapture"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Text = "スクリーンキャプチャ"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ComboExs As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckRen As System.Windows.Forms.CheckBox
    Friend WithEvents CheckDay As System.Windows.Forms.CheckBox
    Friend WithEvents CheckShutter As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonPath As System.Windows.Forms.Button
    Friend WithEvents TextPath As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents TextFull As System.Windows.Forms.TextBox
    Friend WithEvents TextActi As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
