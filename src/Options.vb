' A settings dialog that loads values from Form1 into its controls and writes them back only when
' OK is pressed. Two Load handlers fill the general tab and the hotkey tab. Browsers are edited in
' a private path list. The dialog assumes combo index 0 is the default-browser entry, so combo
' index i matches ImageBrowser index i and Browser(i - 1). The settings OK button updates Form1's
' option object, toolbar combo, tray icon, startup shortcut and browser menu. The hotkey OK button
' updates HotInfo and passes it to myHotKey.NewHotKey.
Imports System, System.IO
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO
Public Class Options

    ''' <summary>
    ''' Working copy of browser executable paths. Element k pairs with ComboBrowser and ImageBrowser
    ''' index k + 1.
    ''' </summary>
    Dim Browser As New List(Of String)
    ''' <summary>
    ''' Used to start and stop the keyboard hook while a hotkey field has focus, and to call Reset
    ''' when a field is cleared.
    ''' </summary>
    Dim instance As New Methods

#Region "設定タブ"

#Region "フォームロード"
    ''' <summary>
    ''' Copies the current state from Form1 into the settings controls. Nothing is written back
    ''' here.
    ''' </summary>
    Private Sub Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckAuto.Checked = Form1.OInfo.AutoCB
        NDUWidth.Text = Form1.OInfo.WidthCB
        NUDList.Text = Form1.ToolStripComboBox1.MaxDropDownItems
        CheckTray.Checked = Form1.NotifyIcon1.Visible

        'スタートアップと実態があればtrue
        Dim path As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup)
        ' Must be the same path that StartUpAddDel builds, or the check box and the real shortcut
        ' stop agreeing.
        Dim strFilePath As String = path & "\" & "Web Searcher.lnk"
        CheckStart.Checked = File.Exists(strFilePath)

        ' The menu item's Tag holds the boolean shown by CheckSeveEnd. ButtonOK_Click writes it
        ' back.
        CheckSeveEnd.Checked = Form1.終了ToolStripMenuItem.Tag

        '検索エンジン項目とアイコンのリスト化
        For Each TS As ToolStripItem In Form1.ToolStrip1.Items
            ' Only unnamed toolbar items count as search engines. Each one adds exactly one image
            ' and one combo entry, keeping ImageList1 and ComboEnter indices aligned for
            ' ComboEnter_DrawItem.
            If TS.Name = "" Then
                Dim Str As String = TS.Image.Tag
                ' The image Tag is used as a file path and the bitmap is loaded from that file. The list
                ' gets a copy, so the file is not held open.
                Using Bmp As New Bitmap(Str)
                    ImageList1.Images.Add(New Bitmap(Bmp))
                End Using
                ComboEnter.Items.Add(TS.ToolTipText)
            End If
        Next

        'アクティブなインデックスを選択
        Try
            ' The Tag holds the index stored by ButtonOK_Click. If it is Nothing or out of range,
            ' the assignment throws and the first engine is selected instead.
            ComboEnter.SelectedIndex = Form1.ToolStripComboBox1.Tag
        Catch ex As Exception
            ComboEnter.SelectedIndex = 0
        End Try

        ' The dialog edits a copy; only 設定適応 (BrowserSet) hands it to the toolbar.
        If Form1.OInfo.Browser Is Nothing Then Exit Sub
        Browser = New List(Of String)(Form1.OInfo.Browser)
        Dim ii As Integer
        For Each st As String In Browser
            Dim ic As Image = Form1.BrowserImage(st)
            ImageBrowser.Images.Add(ic)
            Dim path1 As String = System.IO.Path.GetFileNameWithoutExtension(st)
            ComboBrowser.Items.Add(path1)
            ' Adds 1 because index 0 is the default entry. For example, if the menu's Tag equals
            ' the second path (ii = 1), index 2 is selected.
            If st = Form1.TSSBrowser.Tag Then ComboBrowser.SelectedIndex = ii + 1
            ii = ii + 1
        Next
        ' No stored path matched, so the default browser is selected.
        If ComboBrowser.SelectedIndex = -1 Then ComboBrowser.SelectedIndex = 0
    End Sub
#End Region

#Region "ボタンクリック"

    ''' <summary>
    ''' Applies the general-tab settings to Form1 and rebuilds the browser menu. The dialog stays
    ''' open.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Form1.OInfo.AutoCB = CheckAuto.Checked
        Form1.OInfo.WidthCB = CInt(NDUWidth.Value)

        Form1.ToolStripComboBox1.Width = CInt(NDUWidth.Value)
        Form1.ToolStripComboBox1.MaxDropDownItems = CInt(NUDList.Value)
        ' Remembers the chosen engine index so the next Options_Load can reselect it.
        Form1.ToolStripComboBox1.Tag = ComboEnter.SelectedIndex

        Form1.NotifyIcon1.Visible = CheckTray.Checked

        StartUpAddDel()
        Form1.終了ToolStripMenuItem.Tag = CheckSeveEnd.Checked

        Call BrowserSet()
    End Sub

    ''' <summary>
    ''' Rebuilds the TSSBrowser dropdown from scratch, using the same layout as the combo: default
    ''' entry first, then one entry per stored path.
    ''' </summary>
    Private Sub BrowserSet()
        With Form1.TSSBrowser
            ' Stores a new list, so later edits in this dialog do not change Form1's list until OK
            ' is pressed again.
            Form1.OInfo.Browser = New List(Of String)(Browser)

            '一旦クリア、アイコンセットアップ
            .DropDownItems.Clear()
            .DropDownItems.Add("既定ブラウザ")
            ' The default entry's Tag is its own caption, so it can be told apart from a real
            ' executable path.
            .DropDownItems(0).Tag = "既定ブラウザ"
            .DropDownItems(0).Image = ImageBrowser.Images(0)
            AddHandler .DropDownItems(0).MouseDown, AddressOf Form1.MenuItem_MouseDown

            'リストにしたブラウザ一覧を追加
            Dim ii As Integer
            For Each ST As String In Form1.OInfo.Browser
                ' Incremented before use, so browser entries start at index 1, after the default
                ' entry.
                ii = ii + 1
                Dim path1 As String = System.IO.Path.GetFileNameWithoutExtension(ST)
                .DropDownItems.Add(path1)
                .DropDownItems(ii).Tag = ST
                Dim ic As Image = Form1.BrowserImage(ST)
                .DropDownItems(ii).Image = ic
                AddHandler .DropDownItems(ii).MouseDown, AddressOf Form1.MenuItem_MouseDown
            Next

            '既定ブラウザをセットアップ
            Dim i As Integer = ComboBrowser.SelectedIndex
            ' Read from the rebuilt menu, which lines up with the combo: default browser at 0,
            ' then the Browser list in order.
            .Tag = .DropDownItems.Item(i).Tag
            .ToolTipText = .DropDownItems.Item(i).Text
            .Image = .DropDownItems.Item(i).Image
            ' With only the default entry there is nothing to choose, so the button is hidden.
            If ComboBrowser.Items.Count = 1 Then
                .Visible = False
            Else
                .Visible = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Acts only when the check box and the shortcut's existence disagree. Otherwise the file is
    ''' left as it is.
    ''' </summary>
    Private Sub StartUpAddDel()
        'スタートアップの項目を作成、もしくはある場合は削除
        Dim path As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup)
        Dim strFilePath As String = path & "\" & "Web Searcher.lnk"

        If CheckStart.Checked = True And File.Exists(strFilePath) = False Then

            ' Late-bound COM call to WScript.Shell, which writes the .lnk file when save is
            ' called.
            Dim oShell As Object = CreateObject("WScript.Shell")
            Dim oShortcut As Object
            oShortcut = oShell.CreateShortcut(path & "\" & "Web Searcher.lnk")
            With oShortcut
                .targetpath = Application.ExecutablePath
                .description = "万能ウェブサーチャー"
                .iconlocation = Application.ExecutablePath
                .workingdirectory = path
                .save()
            End With
        ElseIf CheckStart.Checked = False And File.Exists(strFilePath) = True Then
            File.Delete(strFilePath)
        End If
    End Sub

    Private Sub Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtClose.Click, ButtHotClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' An emptied field falls back to a width of 180.
    ''' </summary>
    Private Sub NDUWidth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NDUWidth.LostFocus
        If NDUWidth.Text = "" Then NDUWidth.Value = 180
    End Sub

    ''' <summary>
    ''' An emptied field falls back to 12 list items.
    ''' </summary>
    Private Sub NUDList_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUDList.LostFocus
        If NUDList.Text = "" Then NUDList.Value = 12
    End Sub

#End Region

#Region "コンボボックス"

    ''' <summary>
    ''' Owner-draws each engine entry: the icon is scaled to 14×14 at the left edge, and the text
    ''' starts 16 pixels in and 2 pixels down.
    ''' </summary>
    Private Sub ComboEnter_DrawItem(ByVal sender As System.Object, _
     ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboEnter.DrawItem

        ' Index is -1 when there is no item to draw, such as an empty edit area.
        If e.Index = -1 Then Exit Sub

        Dim myBrush As New SolidBrush(ComboEnter.ForeColor)
        Dim myImage As Bitmap
        myImage = CType(ImageList1.Images(e.Index), Bitmap)
        e.DrawBackground()
        e.Graphics.DrawImage( _
            myImage, _
                New Rectangle(e.Bounds.X, e.Bounds.Y, _
                              14, 14))
        e.Graphics.DrawString(CStr(ComboEnter.Items(e.Index)), _
            e.Font, myBrush, New RectangleF( _
                e.Bounds.X + 16, e.Bounds.Y + 2, _
                e.Bounds.Width, e.Bounds.Height))
        e.DrawFocusRectangle()
        ' The list hands out a new bitmap each time.
        myBrush.Dispose()
        myImage.Dispose()
    End Sub

    ''' <summary>
    ''' Same drawing as ComboEnter_DrawItem, using ImageBrowser icons. Relies on the combo and the
    ''' image list staying index-aligned.
    ''' </summary>
    Private Sub ComboBrowser_DrawItem(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBrowser.DrawItem

        If e.Index = -1 Then Exit Sub

        Dim myBrush As New SolidBrush(ComboBrowser.ForeColor)
        Dim myImage As Bitmap
        myImage = CType(ImageBrowser.Images(e.Index), Bitmap)
        e.DrawBackground()
        e.Graphics.DrawImage( _
            myImage, _
                New Rectangle(e.Bounds.X, e.Bounds.Y, _
                              14, 14))
        e.Graphics.DrawString(CStr(ComboBrowser.Items(e.Index)), _
            e.Font, myBrush, New RectangleF( _
                e.Bounds.X + 16, e.Bounds.Y + 2, _
                e.Bounds.Width, e.Bounds.Height))
        e.DrawFocusRectangle()
        myBrush.Dispose()
        ' The bitmap is disposed for the same reason as in ComboEnter_DrawItem.
        myImage.Dispose()
    End Sub

    ''' <summary>
    ''' Appends the chosen file to the image list, the combo and Browser together, so all three stay
    ''' aligned.
    ''' </summary>
    Private Sub ButtBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtBrowser.Click
        Dim ofdl As New OpenFileDialog
        ofdl.Title = "ブラウザを選択して下さい"
        ofdl.Filter = "実行ファイル(*.exe)|*.exe|全てのファイル(*.*)|*.*"
        ' Turns off the dialog's check that the directory exists.
        ofdl.CheckPathExists = False
        If ofdl.ShowDialog() = DialogResult.OK Then
            Dim ic As Icon = Icon.ExtractAssociatedIcon(ofdl.FileName)
            ImageBrowser.Images.Add(ic)
            Dim path1 As String = System.IO.Path.GetFileNameWithoutExtension(ofdl.FileName)
            ComboBrowser.Items.Add(path1)
            Browser.Add(ofdl.FileName)
        End If
        ofdl.Dispose()
    End Sub

    ''' <summary>
    ''' Delete removes the selected browser from all three collections after the user confirms.
    ''' </summary>
    Private Sub ComboBrowser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles ComboBrowser.KeyDown
        Dim i As Integer = ComboBrowser.SelectedIndex
        If e.KeyCode = Keys.Delete Then
            ' Index 0 is the default entry and cannot be removed.
            If i > 0 Then
                Dim str As String = ComboBrowser.Items(i) & " を削除しますか？"
                If MessageBox.Show(str, "確認", _
                        MessageBoxButtons.YesNo) _
                        = System.Windows.Forms.DialogResult.Yes Then
                    ComboBrowser.Items.RemoveAt(i)
                    ImageBrowser.Images.RemoveAt(i)
                    ' Combo index i maps to Browser(i - 1). For example, deleting combo item 2
                    ' removes Browser(1).
                    If Browser IsNot Nothing AndAlso i <= Browser.Count Then Browser.RemoveAt(i - 1)
                    ComboBrowser.SelectedIndex = 0
                End If
            Else
                MsgBox("既定ブラウザは削除できません。")
            End If
        End If
    End Sub

#End Region

#End Region

#Region "ホットキータブ"

#Region "フォームロード"

    ''' <summary>
    ''' Second Load handler. It fills the hotkey fields from Form1.HotInfo.
    ''' </summary>
    Private Sub HotKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load

        TextFocus.Text = Form1.HotInfo.CBFocus
        TextView.Text = Form1.HotInfo.ToolVie
        TextGes.Text = Form1.HotInfo.GesOnOf

        ' "None" means no key is set. The field is cleared, which makes its TextChanged handler
        ' show the green prompt.
        If TextFocus.Text = "None" Then TextFocus.Text = ""
        If TextView.Text = "None" Then TextView.Text = ""
        If TextGes.Text = "None" Then TextGes.Text = ""
    End Sub

#End Region

#Region "テキストフィールド"

    ''' <summary>
    ''' The keyboard hook runs only while one of the three hotkey fields has focus.
    ''' </summary>
    Private Sub TextFocus_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TextFocus.GotFocus, TextView.GotFocus, TextGes.GotFocus
        instance.KeyboardHookStart()
    End Sub

    Private Sub TextFocus_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TextFocus.LostFocus, TextView.LostFocus, TextGes.LostFocus
        instance.KeyboardHookStop()
    End Sub

    Private Sub TextFocus_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TextFocus.TextChanged
        ' An empty field gets prompt text, and the SeaGreen colour marks it as a placeholder.
        ' ButtHotOK_Click checks for that colour.
        If TextFocus.Text = "" Then
            TextFocus.ForeColor = Color.SeaGreen
            TextFocus.Text = "組合せたキーを押して下さい"
        End If
    End Sub

    Private Sub TextView_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TextView.TextChanged
        If TextView.Text = "" Then
            TextView.ForeColor = Color.SeaGreen
            TextView.Text = "組合せたキーを押して下さい"
        End If
    End Sub

    Private Sub TextGes_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TextGes.TextChanged
        If TextGes.Text = "" Then
            TextGes.ForeColor = Color.SeaGreen
            TextGes.Text = "組合せたキーを押して下さい"
        End If
    End Sub

#End Region

#Region "ボタンクリック"

    Private Sub ButtHotOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ButtHotOK.Click

        ' Stores the visible text first. Fields still showing the placeholder are overwritten with
        ' "None" below.
        Form1.HotInfo.CBFocus = TextFocus.Text
        Form1.HotInfo.ToolVie = TextView.Text
        Form1.HotInfo.GesOnOf = TextGes.Text
        'テキストから直に隠し文字を入れた場合の元
        If TextFocus.ForeColor = Color.SeaGreen Then Form1.HotInfo.CBFocus = "None"
        If TextView.ForeColor = Color.SeaGreen Then Form1.HotInfo.ToolVie = "None"
        If TextGes.ForeColor = Color.SeaGreen Then Form1.HotInfo.GesOnOf = "None"
        ' Hands the updated settings to the hotkey object.
        Form1.myHotKey.NewHotKey(Form1.HotInfo)
    End Sub

    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles 削除ToolStripMenuItem.Click
        ' SourceControl is the text box that was right-clicked. Clearing it brings back the
        ' placeholder through TextChanged.
        With Me.ContextMenuStrip1.SourceControl
            .Text = ""
            instance.Reset()
        End With
    End Sub

#End Region

#End Region

End Class
