' Provides a screen-capture options form and the capture routine itself. On load it copies capture
' settings and hotkey strings from Form1's CapInfo and HotInfo into the controls. The apply button
' writes them back and re-registers hotkeys through Form1.myHotKey.NewHotKey. ScreenCap builds a
' target path, sends a PrintScreen keystroke, reads the bitmap from the clipboard, saves it in the
' chosen format and can play a shutter sound. The hotkey boxes start and stop a keyboard hook on
' the shared Methods instance as they gain and lose focus.
Imports System.Windows.Forms.Form
Imports System.IO

Public Class ScreenCapture
    ''' <summary>
    ''' Tick count recorded when ScreenCap finishes, used to ignore calls that come within 100 ms of
    ''' it.
    ''' </summary>
    Dim EndTime As Long
    Dim instance As Methods = New Methods()

#Region "スクリーンキャプチャオプション"
    Private Sub ScreenCapture_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'フォームの読込に合わせ、設定を取得して反映
        With Form1
            Me.CheckDay.Checked = .CapInfo.Mode
            Me.TextName.Text = .CapInfo.fName
            Me.ComboExs.Text = .CapInfo.Exs
            Me.TextPath.Text = .CapInfo.Path
            Me.CheckShutter.Checked = .CapInfo.Shutter
            Me.TextFull.Text = Form1.HotInfo.CapFull
            Me.TextActi.Text = Form1.HotInfo.CapActi
            ' "None" is the stored value for no hotkey; blanking the box fires TextChanged, which
            ' shows the green placeholder instead.
            If Me.TextFull.Text = "None" Then Me.TextFull.Text = ""
            If Me.TextActi.Text = "None" Then Me.TextActi.Text = ""
        End With
    End Sub

    '適応ボタンで設定変更の反映
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        With Form1
            .CapInfo.Mode = Me.CheckDay.Checked
            .CapInfo.fName = Me.TextName.Text
            .CapInfo.Exs = Me.ComboExs.Text
            .CapInfo.Path = Me.TextPath.Text
            .CapInfo.Shutter = Me.CheckShutter.Checked
            Form1.HotInfo.CapFull = Me.TextFull.Text
            Form1.HotInfo.CapActi = Me.TextActi.Text

            ' SeaGreen text marks the placeholder set by the TextChanged handlers, so a
            ' placeholder is stored as "None" rather than as a key string; this must follow the
            ' plain copies above.
            If Me.TextFull.ForeColor = Color.SeaGreen Then Form1.HotInfo.CapFull = "None"
            If Me.TextActi.ForeColor = Color.SeaGreen Then Form1.HotInfo.CapActi = "None"
            Form1.myHotKey.NewHotKey(Form1.HotInfo)
        End With
    End Sub

    'スクリーンキャプチャオプションを閉じる
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    'スクリーンキャプチャを.Form1側の処理として作成
    Public Sub ScreenCap(ByVal cInfo As Form1.CaptureInfo, ByVal FullScreen As Boolean)
        '前回の実行から100ミリ秒以内に再度実行するのは避ける
        Dim NowTime As Long = Environment.TickCount
        ' For example, with EndTime 5000 a call at 5080 returns at once, while one at 5100
        ' proceeds.
        If NowTime < (Me.EndTime + 100) Then Exit Sub

#Region "ファイル名とパスを指定"
        Dim Full As String = String.Empty

        '設定されたパスが不在の場合は初期化を行う
        If IO.Directory.Exists(cInfo.Path) = False Then
            ' Fallback folder under the startup path; the trailing separator lets a file name be
            ' appended directly.
            Full = IO.Path.Combine(Application.StartupPath, "ScreenCapture") & IO.Path.DirectorySeparatorChar
            IO.Directory.CreateDirectory(Full)
        Else
            Full = cInfo.Path & IO.Path.DirectorySeparatorChar
        End If

        ' Date mode names the file from year, month, day, hour, minute and second with Japanese
        ' unit characters, then the lowercased extension, such as ".PNG" becoming ".png".
        If cInfo.Mode = True Then
            'YYYY年MM月DD日HH時MM分SS秒に設定
            Dim FileName As String = _
            String.Format("{0}年{1}月{2}日{3}時{4}分{5}秒", _
        Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)

            Full &= FileName & cInfo.Exs.ToLower
        Else
            Full &= cInfo.fName

            ' Sequential mode takes the first unused number from 1 to 10000; with fName "cap", if
            ' cap1.png and cap2.png exist the file is cap3.png. If all are taken, Full stays as
            ' folder plus fName with no number or extension.
            For i = 1 To 10000
                If IO.File.Exists(Full & i & cInfo.Exs.ToLower) = False Then
                    Full &= i & cInfo.Exs.ToLower
                    Exit For
                End If
            Next
        End If
#End Region

        ' FullScreen True sends Ctrl+PrintScreen for the full screen; False sends Alt+PrintScreen
        ' for the active window. DoEvents lets the clipboard receive the image before it is read.
        SendKeys.SendWait(IIf(FullScreen = True, "^{PRTSC}", "%{PRTSC}"))
        System.Windows.Forms.Application.DoEvents()

        Try
            ' A clipboard without data gives no data object on some hosts.
            Dim mData As IDataObject = Clipboard.GetDataObject
            Dim cimg As Image = CType(mData.GetData(DataFormats.Bitmap), Image)

            ' Matching uses Exs as stored in upper case, while the path uses the lowercase form; a
            ' value outside these five saves nothing.
            Select Case cInfo.Exs
                Case ".PNG"
                    cimg.Save(Full, System.Drawing.Imaging.ImageFormat.Png)
                Case ".JPG"
                    cimg.Save(Full, System.Drawing.Imaging.ImageFormat.Jpeg)
                Case ".BMP"
                    cimg.Save(Full, System.Drawing.Imaging.ImageFormat.Bmp)
                Case ".GIF"
                    cimg.Save(Full, System.Drawing.Imaging.ImageFormat.Gif)
                Case ".TIF"
                    cimg.Save(Full, System.Drawing.Imaging.ImageFormat.Tiff)
            End Select

            'スクリーンキャプチャ音の再生
            If cimg Is Nothing = False Then
                If cInfo.Shutter = True Then
                    Dim Shutter As IO.Stream = My.Resources.Shutter
                    Dim player As New System.Media.SoundPlayer(Shutter)
                    player.PlaySync()
                    player.Dispose()
                End If
            End If

            cimg.Dispose()

        Catch ex As Exception
            ' Any failure in reading the clipboard, saving or playing the sound ends up here; no
            ' file is written and EndTime is still updated below.
            Console.WriteLine(ex.Message)
        End Try

        'スクリーンキャプチャの終了時刻を記録
        Me.EndTime = Environment.TickCount
    End Sub

    '日付で保存なら連番保存は無効
    Private Sub CheckDay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckDay.CheckedChanged
        ' Each check box sets the other to its opposite; the second handler then assigns CheckDay
        ' the value it already has, so no further change event fires. The name box matters only in
        ' sequential mode.
        Me.CheckRen.Checked = Not Me.CheckDay.Checked
        Me.TextName.Enabled = Not CheckDay.Checked
    End Sub

    '連番保存なら日付で保存は無効
    Private Sub CheckRen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckRen.CheckedChanged
        Me.CheckDay.Checked = Not Me.CheckRen.Checked
    End Sub

    'キャプチャの保存先を指定出来ます
    Private Sub ButtonPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPath.Click
        Dim dlg As New FolderBrowserDialog()

        'フォルダを指定する説明
        dlg.Description = "保存先フォルダを指定して下さい"
        ' Only the dialog's starting folder; the chosen path goes to TextPath and is saved only on
        ' apply.
        dlg.SelectedPath = "C:\Windows"
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            Me.TextPath.Text = dlg.SelectedPath
        End If
    End Sub

    'ドラッグ&ドロップ機能の実装
    Private Sub TextPath_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextPath.DragDrop
        '配列に取得する
        Dim Files As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())

        ' Only the first dropped item is used; a file gives its containing folder.
        If System.IO.Directory.Exists(Files(0)) = True Then
            Me.TextPath.Text = Files(0)
        Else
            Me.TextPath.Text = System.IO.Path.GetDirectoryName(Files(0))
        End If
    End Sub

    'ドラッグイベントの実装 (フォルダかファイルにのみ反応)
    Private Sub TextPath_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextPath.DragEnter
        ' Any file-drop data is accepted here; the folder-or-file check happens in DragDrop.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    'ホットキーの初期化、フォーカスイベント
    Private Sub TextFull_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextFull.GotFocus
        ' The hook runs only while a hotkey box has focus.
        Me.instance.KeyboardHookStart()
    End Sub

    Private Sub TextFull_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextFull.LostFocus
        Me.instance.KeyboardHookStop()
    End Sub

    Private Sub TextActi_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextActi.GotFocus
        Me.instance.KeyboardHookStart()
    End Sub

    Private Sub TextActi_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextActi.LostFocus
        Me.instance.KeyboardHookStop()
    End Sub

    'テキストを元に戻す手法
    Private Sub TextFull_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextFull.TextChanged
        If Me.TextFull.Text = "" Then
            Me.TextFull.ForeColor = Color.SeaGreen
            Me.TextFull.Text = "組合せたキーを押して下さい"
        End If
    End Sub

    Private Sub TextActi_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextActi.TextChanged
        If Me.TextActi.Text = "" Then
            Me.TextActi.ForeColor = Color.SeaGreen
            Me.TextActi.Text = "組合せたキーを押して下さい"
        End If
    End Sub

    ''' <summary>
    ''' Clears whichever hotkey box opened the menu, which brings back its placeholder, and resets
    ''' the Methods instance.
    ''' </summary>
    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        Me.ContextMenuStrip1.SourceControl.Text = ""
        Me.instance.Reset()
    End Sub
#End Region
End Class
