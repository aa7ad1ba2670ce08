' Runs a small search bar: the combo box text is URL-encoded, put in place of %s in a URL template
' kept in a toolbar item's Tag, and opened either through the shell's default browser or with a
' browser path chosen from the TSSBrowser drop-down. All state lives in Setting.ini beside the
' executable. Form1_Load reads it through GetIni. SettingSave truncates the file and writes it
' back through PutIni with the same section and key numbering, so the next load sees the same
' state. The other handlers manage slim and see-through modes, opacity, colour, position,
' dragging, a combo width that follows the text length, and middle-click browser launches.
#Region " Imports "

Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Web
Imports System.Text

#End Region

Public Class Form1


#Region "構造体"

    ''' <summary>
    ''' Mirrors the キャプチャ section of Setting.ini. Form1_Load fills it and SettingSave writes it
    ''' back. Exs defaults to ".PNG", Path to empty text, and Mode and Shutter to True.
    ''' </summary>
    Structure CaptureInfo
        Dim Mode As Boolean
        Dim fName, Exs, Path As String
        Dim Shutter As Boolean
    End Structure

    ''' <summary>
    ''' Hotkey texts in forms such as "Ctrl + Shift + F" or "None", read from the キャプチャ and ホット
    ''' sections and passed whole to myHotKey.NewHotKey.
    ''' </summary>
    Structure HotKeyInfo
        Dim CapFull, CapActi, CBFocus, ToolVie, GesOnOf As String
    End Structure

    ''' <summary>
    ''' AutoCB turns on the combo width that follows the text, and WidthCB is the base width it
    ''' returns to. Browser holds the registered browser paths in the same order as TSSBrowser's
    ''' drop-down entries after the first one.
    ''' </summary>
    Structure OptionInfo
        Dim AutoCB As Boolean
        Dim WidthCB As Integer
        Dim Browser As List(Of String)
    End Structure

#End Region

#Region "変数"

    Public CapInfo As CaptureInfo
    Public myHotKey As New HotKey
    Public HotInfo As HotKeyInfo
    Public OInfo As New OptionInfo
    ''' <summary>
    ''' Counts left presses in the combo box during one double-click window of
    ''' ToolStripComboBox1_MouseDown, and is reset to 0 when that window ends.
    ''' </summary>
    Dim LClick As Int16 'コンボボックスダブルクリック用
    ''' <summary>
    ''' True while the combo box is at its base width. It turns False once the text has overflowed
    ''' and AutoX has been recorded.
    ''' </summary>
    Dim AutoFlag As Boolean = True    'コンボボックス幅自動変更用
    ''' <summary>
    ''' The form's Left at the first overflow, restored when the text becomes short again.
    ''' </summary>
    Dim AutoX As Integer
    Dim MyWidth As Integer  'スリムモードオートコンボＭＯＤＥ用
    ''' <summary>
    ''' While the current cursor is one of these resize cursors, ToolStrip1_SizeChanged skips its
    ''' screen-edge correction.
    ''' </summary>
    Dim MCursor() As Cursor = {Cursors.SizeNESW, Cursors.SizeNS, _
                               Cursors.SizeNWSE, Cursors.SizeWE} '下端判定用

#End Region

#Region "APIセットイニファイル"

    ''' <summary>
    ''' Only PutIni calls this ANSI import, and only GetIni calls the one below.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" _
    Alias "WritePrivateProfileStringA" _
                (ByVal lpAppName As String, ByVal lpKeyName As String, _
                ByVal lpString As String, ByVal lpFileName As String) As Integer
    Public Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" _
    Alias "GetPrivateProfileStringA" _
                (ByVal lpAppName As String, ByVal lpKeyName As String, _
                ByVal lpDefault As String, ByVal lpReturnedString As String, _
                              ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' A 255-space buffer goes to the API, which writes the value and a terminating Chr(0); the
    ''' text before the first Chr(0) is returned. Example: value "abc" gives InStr 4, then Left 3
    ''' gives "abc". A missing key yields Defaults. Callers pass numeric or Boolean defaults that
    ''' convert to String implicitly, and they convert the result back with CBool, CInt or implicit
    ''' conversion.
    ''' </summary>
    Private Function GetIni(ByVal ApName As String, ByVal KeyName As String, _
    ByVal Defaults As String, ByVal Filename As String) As String
        Dim sRetn As String = Space(255)
        GetPrivateProfileString(ApName, KeyName, Defaults, sRetn, Len(sRetn), Filename)
        Return Strings.Left(sRetn, InStr(sRetn, Chr(0)) - 1)
    End Function
    'ApName=セクション，KeyName=キー名，Defaults=見つからない場合の既定値，Filename=Setting.ini格納パス

    Private Shared Sub PutIni(ByVal ApName As String, ByVal KeyName As String, _
    ByVal Param As String, ByVal Filename As String)
        ' Each call writes one key and creates the file or section when needed; SettingSave relies
        ' on this after emptying the file.
        WritePrivateProfileString(ApName, KeyName, Param, Filename)
    End Sub
    'ApName=セクション，KeyName=キー名，Param=書き込む値，Filename=Setting.ini格納パス

#End Region

#Region "ロード"

    ''' <summary>
    ''' A browser's picture for the menu and the options list: its file's icon, or the Blank picture
    ''' when the file is gone (the entry is kept).
    ''' </summary>
    Friend Shared Function BrowserImage(ByVal BrowserPath As String) As Image
        ' ExtractAssociatedIcon gives the icon the shell shows for the file, converted to a Bitmap
        ' for the ToolStrip images.
        Return If(File.Exists(BrowserPath), Icon.ExtractAssociatedIcon(BrowserPath).ToBitmap, My.Resources.Blank)
    End Function

    ''' <summary>
    ''' Each numbered list is read from its first index (1, or 0 for history) and stops at the first
    ''' empty key, with at most 1000 entries read. The order matters: browser items must exist
    ''' before 指定 indexes them, and ImgCheck is collected before it is reported.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load

        '多重起動禁止
        Dim My_PS() As Process = Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)
        ' The result includes the current process, so an upper bound above 0 means another process
        ' with the same name is already running.
        If UBound(My_PS) > 0 Then
            MessageBox.Show("多重起動は禁止してます。")
            Application.Exit()
            Exit Sub
        End If

        '画像用初期化
        Dim ImgPath, SettingIni As String
        Dim ImgCheck As String = String.Empty
        ' SettingSave builds the same path, so loading and saving use one file.
        SettingIni = Application.StartupPath + "\Setting.ini"
        ImgPath = Path.Combine(Application.StartupPath, "favicon")

        'フォルダ無ければ作成
        If Not IO.Directory.Exists(ImgPath) Then
            IO.Directory.CreateDirectory(ImgPath)
        End If

        'ボタン読込
        For J As Integer = 1 To 1000
            Dim R_Button As New ToolStripButton

            'セット名読込
            Dim ReadSiteName As String = GetIni("検索ボタン", "URL" & J, "", SettingIni)
            Dim ReadIcon As String = GetIni("検索ボタン", "画像" & J, "", SettingIni)
            Dim ReadName As String = GetIni("検索ボタン", "名前" & J, "", SettingIni)
            Dim ReadEncode As String = GetIni("検索ボタン", "エンコード" & J, "", SettingIni)

            ' In VB, comparing a String to Nothing is also true for "", so an empty URL ends the
            ' button list just as a missing key does, and later numbers are not read.
            If ReadSiteName = Nothing Then
                Exit For
            End If

            'アイコン存在確認
            Dim PathName As String = Path.Combine(ImgPath, ReadIcon)
            'アイコン無ければターゲット作成
            If Not IO.File.Exists(PathName) Then
                ' A missing icon is recreated from Blank so the FileStream below can open it, and
                ' the button name is added to one message shown at the end of the load.
                My.Resources.Blank.Save(PathName)
                ImgCheck += "検索ボタン[" & ReadName & "]" & vbCrLf
            End If

            Dim Stm As New IO.FileStream(PathName, IO.FileMode.Open, IO.FileAccess.Read)
            ' The Tag holds {URL template, encoding name}. Icon_Click and the Enter path in
            ' ToolStripComboBox1_KeyDown read Tag(0) and Tag(1).
            R_Button.Tag = New String() {ReadSiteName, ReadEncode}
            ' A copy, because the picture read from the stream needs the stream kept open.
            Using Img As Image = Image.FromStream(Stm)
                R_Button.Image = New Bitmap(Img)
            End Using
            ' The image's Tag keeps the full icon path, and SettingSave derives the saved 画像 name
            ' from it.
            R_Button.Image.Tag = PathName
            R_Button.ToolTipText = ReadName
            ToolStrip1.Items.Add(R_Button)
            Stm.Close()

            'クリックイベント設定
            AddHandler R_Button.Click, AddressOf Icon_Click

        Next
        Dim I_SC As Integer
        Dim My_SC As String

        '検索ボックス読込
        For I_SC = 0 To 1000
            ' Two sections feed the same list: コンボボックス keys first, then 検索ボックス. SettingSave writes
            ' only 検索ボックス, so after one save the history comes from that section alone. Both start
            ' at 履歴0.
            My_SC = GetIni("コンボボックス", "履歴" & I_SC, "", SettingIni)
            If My_SC = Nothing Then
                Exit For
            End If
            ToolStripComboBox1.Items.Add(My_SC)
        Next
        For I_SC = 0 To 1000
            My_SC = GetIni("検索ボックス", "履歴" & I_SC, "", SettingIni)
            If My_SC = Nothing Then
                Exit For
            End If
            ToolStripComboBox1.Items.Add(My_SC)
        Next

        'オプション設定
        OInfo.AutoCB = CBool(GetIni("オプション", "自動調整", True, SettingIni))
        ' WidthCB is the width that TextChanged and NormalAutoSize return the combo box to.
        OInfo.WidthCB = CInt(GetIni("オプション", "コンボ幅", 130, SettingIni))
        ToolStripComboBox1.Width = OInfo.WidthCB   'コンボ幅
        ToolStripComboBox1.MaxDropDownItems = GetIni("オプション", "リスト数", 12, SettingIni)  'リスト数
        ' ToolStripComboBox1_KeyDown adds 2 to this number to pick the ToolStrip1 item that Enter
        ' runs. The default 1 selects item 3.
        ToolStripComboBox1.Tag = GetIni("オプション", "エンター", 1, SettingIni)      'エンター実行誘導 0=入出力不可
        NotifyIcon1.Visible = CBool(GetIni("オプション", "トレイ", True, SettingIni)) 'トレイ
        終了ToolStripMenuItem.Tag = GetIni("オプション", "終了", True, SettingIni)

        'ブラウザ設定
        OInfo.Browser = New List(Of String)
        Dim ReadBrowser As String
        Dim B_MenuItem As New ToolStripMenuItem

        '起動時既定ブラウザをリストに追加
        B_MenuItem.Tag = "既定ブラウザ"
        B_MenuItem.Text = "既定ブラウザ"
        B_MenuItem.Image = My.Resources.Icon1
        TSSBrowser.DropDownItems.Add(B_MenuItem)
        'マウスダウンイベントセット
        AddHandler B_MenuItem.MouseDown, AddressOf MenuItem_MouseDown

        '設定ブラウザを読込、存在確認、メニュー登録
        For I_B As Integer = 1 To 1000
            ' A new item is made on each pass; on the last pass it is dropped unused when the key
            ' is empty.
            B_MenuItem = New ToolStripMenuItem
            ReadBrowser = GetIni("ブラウザ", "パス名" & I_B, "", SettingIni)
            If ReadBrowser = Nothing Then
                Exit For
            End If
            OInfo.Browser.Add(ReadBrowser)

            '一覧にブラウザを追加
            Dim ReadText As String = Path.GetFileNameWithoutExtension(ReadBrowser)
            Dim LoadImage As Image = BrowserImage(ReadBrowser)
            B_MenuItem.Tag = ReadBrowser
            B_MenuItem.Text = ReadText
            B_MenuItem.Image = LoadImage
            TSSBrowser.DropDownItems.Add(B_MenuItem)
            'マウスダウンイベントセット
            AddHandler B_MenuItem.MouseDown, AddressOf MenuItem_MouseDown
        Next

        'ボタン上の不要ブラウザボタンを深く不非表示に
        If TSSBrowser.DropDownItems.Count = 1 Then TSSBrowser.Visible = False

        '起動時設定を反映
        Dim BCount As Integer
        ' 指定 indexes DropDownItems: 0 is the default browser and n the nth registered path.
        ' Example: with two browsers saved and 指定=2, the second path's tag, name and icon go on
        ' the button. A number past the last entry throws here.
        BCount = GetIni("ブラウザ", "指定", 0, SettingIni)
        TSSBrowser.Tag = TSSBrowser.DropDownItems(BCount).Tag
        TSSBrowser.ToolTipText = TSSBrowser.DropDownItems(BCount).Text
        TSSBrowser.Image = TSSBrowser.DropDownItems(BCount).Image

        'スリムモードの設定読込
        SlimMethod(CBool(GetIni("設定", "スリム", CStr(False), SettingIni)))
        スリムTSMI.Checked = AutoSize
        'スケスケモードの設定読込
        スケスケTSMI.Checked = CBool(GetIni("設定", "スケスケ", CStr(False), SettingIni))
        ' SlimMethod runs first, and turning slim off there clears スケスケ. Then the stored スケスケ
        ' value is set and applied, so the stored value is what takes effect.
        SuKeSuKeMethod(スケスケTSMI.Checked)

        'その他設定読込
        Dim HairasiColor As String = GetIni("設定", "色設定", CStr(Color.White.ToArgb), SettingIni)
        ' Setting BackColor raises Form1_BackColorChanged, which reapplies the see-through setting
        ' so ToolStrip1 takes the new colour. The colour is stored as its ARGB integer text.
        BackColor = Color.FromArgb(HairasiColor)
        ' 透明度 is stored as a percentage, so 80 becomes 0.8.
        Me.Opacity = CDbl(GetIni("設定", "透明度", 100, SettingIni)) / 100
        Me.TopMost = CBool(GetIni("設定", "前面表示", CStr(True), SettingIni))
        前面ToolStripMenuItem.Checked = Me.TopMost
        ' These strings convert implicitly to Integer; the defaults are 0, 0 and 300.
        Me.Left = GetIni("設定", "画面位置X", CStr(0), SettingIni)
        Me.Top = GetIni("設定", "画面位置Y", CStr(0), SettingIni)
        Me.Width = GetIni("設定", "画面幅", CStr(300), SettingIni)

        'Amazon選択
        Dim IndCheck As Integer = GetIni("設定", "Amazon", CStr(0), SettingIni)
        ' The stored index picks a drop-down item. Its Tag, a URL template with %s, becomes the
        ' split button's Tag, which ToolStripSplitButton1_ButtonClick uses for its search.
        Dim AmazonPos As ToolStripMenuItem = ToolStripSplitButton1.DropDownItems(IndCheck)
        ToolStripSplitButton1.ToolTipText = "Amazon(" & AmazonPos.Text & ")"
        ToolStripSplitButton1.Tag = AmazonPos.Tag
        AmazonPos.Checked = True

        '画像が無かった場合は通知
        If ImgCheck <> Nothing Then
            ' ImgCheck holds one line for each icon that was recreated from Blank.
            MsgBox(ImgCheck & vbCrLf & "以上の画像が見当たら無かった為" & vbCrLf & "画像のみを初期化しました。", MsgBoxStyle.OkOnly)
        End If

        'ジェスチャー設定
        MouseGesture.CheckMG.Checked = CBool(GetIni("ジェスチャー", "設定", CStr(False), SettingIni))
        MouseGesture.CheckView.Checked = CBool(GetIni("ジェスチャー", "方向", CStr(True), SettingIni))
        MouseGesture.NUDGrid.Text = GetIni("ジェスチャー", "感度", CStr(15), SettingIni)
        For I_M As Integer = 1 To 1000
            Dim ReadGest, ReadAction, ReadCheck As String
            ReadGest = GetIni("ジェスチャー", "ジェスチャー" & I_M, "", SettingIni)
            ReadAction = GetIni("ジェスチャー", "アクション" & I_M, "", SettingIni)
            ReadCheck = GetIni("ジェスチャー", "一致" & I_M, "", SettingIni)
            If ReadGest = Nothing Then
                Exit For
            End If

            ' The columns are gesture, action and match flag, in the same order SettingSave writes
            ' them.
            Dim ListViewStrings(2) As String
            ListViewStrings(0) = ReadGest
            ListViewStrings(1) = ReadAction
            ListViewStrings(2) = ReadCheck

            'リスト、一致を書き込み
            MouseGesture.ListView1.Items.Add(New ListViewItem(ListViewStrings))

            '作業用アクション定義
            Dim AlDefault As String() = {"ツールバー表示切替", "全画面キャプチャ", "アクティブ画面キャプチャ"}
            Dim TagBind As Integer()
            Dim Matched As Boolean = False

            'アクション、Tagを書き込み
            For Each ActionData As String In AlDefault
                ' The three built-in action names are kept as their own text in the action cell's
                ' Tag, and any other action becomes an Integer array from MouseGesture.TagCreate.
                ' Items(I_M - 1) is the row just added only while ListView1 starts the load empty.
                If ReadAction = ActionData Then
                    MouseGesture.ListView1.Items(I_M - 1).SubItems(1).Tag = ReadAction
                    Matched = True
                    Exit For
                End If
            Next
            '既定値でもなく書き込まれていない場合。
            If Not Matched Then
                TagBind = MouseGesture.TagCreate(ReadAction)
                MouseGesture.ListView1.Items(I_M - 1).SubItems(1).Tag = TagBind
            End If
        Next

        'スクリーンキャプチャ設定
        CapInfo.Mode = CBool(GetIni("キャプチャ", "モード", CStr(True), SettingIni))
        CapInfo.fName = GetIni("キャプチャ", "名前", "Capture", SettingIni)
        CapInfo.Exs = GetIni("キャプチャ", "形式", ".PNG", SettingIni)
        CapInfo.Path = GetIni("キャプチャ", "場所", "", SettingIni)
        CapInfo.Shutter = CBool(GetIni("キャプチャ", "効果音", CStr(True), SettingIni))
        ' Default hotkeys apply when the keys are missing, for example "PrintScreen" for
        ' full-screen capture.
        HotInfo.CapFull = GetIni("キャプチャ", "ホット1", "PrintScreen", SettingIni)
        HotInfo.CapActi = GetIni("キャプチャ", "ホット2", "Alt + PrintScreen", SettingIni)

        'ホットキー設定
        HotInfo.CBFocus = GetIni("ホット", "フォーカス", "Ctrl + Shift + F", SettingIni)
        HotInfo.ToolVie = GetIni("ホット", "表示切替", "None", SettingIni)
        HotInfo.GesOnOf = GetIni("ホット", "ジェスチャー", "None", SettingIni)
        ' NewHotKey receives all five hotkey texts together, after both sections have been read.
        myHotKey.NewHotKey(HotInfo)

        '見逃し対策
        Dim MG As New MouseGesture

    End Sub

#End Region

#Region "FormMove"

    Private Sub FormMove_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown, ToolStrip1.MouseDown

        ' Lets the form be dragged by its background or by ToolStrip1 with the left button, as
        ' long as 位置_Click has not detached this handler.
        If (e.Button And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left Then

            ' Offset is the grab point relative to the form. The sizable layout adds 4 pixels and
            ' the slim, borderless layout adds nothing.
            Dim Rz As Int16 = IIf(AutoSize = True, 0, 4)
            Dim Offset As New Point(e.X + Rz, e.Y + Rz)

            ' Rz -= 1 undoes each Next step, so the loop never ends by its counter. It moves the
            ' form to the pointer every 10 ms, DoEvents keeps the window responsive, and the loop
            ' exits only once the left button is no longer held.
            For Rz = 0 To 1
                Rz -= 1
                Left = MousePosition.X - Offset.X
                Top = MousePosition.Y - Offset.Y
                Application.DoEvents()
                System.Threading.Thread.Sleep(10)
                If (MouseButtons And Windows.Forms.MouseButtons.Left) <> Windows.Forms.MouseButtons.Left Then
                    Exit Sub
                End If
            Next

        End If

    End Sub

#End Region

#Region "コンボボックス"

    Private Sub ToolStrip1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip1.MouseEnter
        'コンボボックスから抜けた際のフォーカス制御
        If ToolStripComboBox1.Focused = True Then
            ' Selecting the same range again keeps the caret and selection in the focused combo
            ' box; otherwise entering the strip moves focus to ToolStrip1.
            Dim start As Integer = ToolStripComboBox1.SelectionStart
            Dim len As Integer = ToolStripComboBox1.SelectionLength
            ToolStripComboBox1.Select(start, len)
        Else
            ToolStrip1.Focus()
        End If

    End Sub


    '事故防止部。コンボボックス右側プチとべるもーしょん防止 ... up
    Private Sub ToolStripComboBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripComboBox1.MouseMove
        If Me.ToolStripComboBox1.Focused = False Then
            ' The two mouse_event calls are sent only while the combo box is unfocused and the
            ' pointer is more than 20 pixels left of its right edge, so the rightmost 20 pixels
            ' are left alone.
            If Me.ToolStripComboBox1.Bounds.Right - 20 > Me.PointToClient(Cursor.Position).X Then
                MouseGesture.mouse_event(2, 0, 0, 0, 0)
                MouseGesture.mouse_event(4, 0, 0, 0, 0)
            End If
        End If
    End Sub

    'ボタンクリック（ToolStripSplitButton）
    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton1.ButtonClick
        'URLエンコード処理
        Dim EncodingKeyword As String = Uri.EscapeDataString(ToolStripComboBox1.Text)
        'リプレイス
        Dim SearchUrl As String = ToolStripSplitButton1.Tag.Replace("%s", EncodingKeyword)    '検索実行
        '使用ブラウザで実行
        Try
            ' Uri.EscapeDataString percent-encodes the text as UTF-8, so "a b" becomes "a%20b"
            ' before it replaces each "%s". 既定ブラウザ hands the URL to the shell; any other Tag is an
            ' executable started with the URL as its argument. A start failure only shows a
            ' message, and the history is still updated.
            If TSSBrowser.Tag = "既定ブラウザ" Then
                System.Diagnostics.Process.Start(SearchUrl)
            Else
                System.Diagnostics.Process.Start(TSSBrowser.Tag, SearchUrl)
            End If
        Catch ex As Exception
            MessageBox.Show(TSSBrowser.ToolTipText & " は場所が変更されたか、キャンセルされた可能性があります。", _
                            "実行出来ませんでした")
        End Try

        '履歴登録
        ComboBoxAdd()
    End Sub

    Public Sub Icon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Tag(0) is the template and Tag(1) the encoding name from Form1_Load.
        ' HttpUtility.UrlEncode turns spaces into "+" and other characters into %XX bytes of that
        ' encoding, so "a b" gives "a+b".
        Dim SiteUrl As String = CType(sender, ToolStripButton).Tag(0)
        Dim CharSet As String = CType(sender, ToolStripButton).Tag(1)
        'URLエンコード処理
        Dim EncodingKeyword As String = HttpUtility.UrlEncode(ToolStripComboBox1.Text, System.Text.Encoding.GetEncoding(CharSet))

        'リプレイス
        Dim SearchUrl As String    '検索実行
        '使用ブラウザで実行
        Try
            SearchUrl = SiteUrl.Replace("%s", EncodingKeyword)
            If TSSBrowser.Tag = "既定ブラウザ" Then
                System.Diagnostics.Process.Start(SearchUrl)
            Else
                System.Diagnostics.Process.Start(TSSBrowser.Tag, SearchUrl)
            End If
        Catch ex As Exception
            MessageBox.Show(TSSBrowser.ToolTipText & " は場所が変更されたか、キャンセルされた可能性があります。", _
                            "実行出来ませんでした")
        End Try

        '履歴登録
        ComboBoxAdd()
    End Sub

    ''' <summary>
    ''' Moves the searched text to the top of the history after removing every earlier copy.
    ''' Example: items {"b","a"} with text "a" become {"a","b"}. Empty text changes nothing, and
    ''' GC.Collect runs on every call.
    ''' </summary>
    Private Sub ComboBoxAdd()
        '履歴登録
        If ToolStripComboBox1.Text <> Nothing Then
            Dim NewSearch As String = ToolStripComboBox1.Text
            While ToolStripComboBox1.Items.Contains(NewSearch)
                ToolStripComboBox1.Items.Remove(NewSearch)
            End While
            ToolStripComboBox1.Items.Insert(0, NewSearch)
            ToolStripComboBox1.Text = ToolStripComboBox1.Items(0)
        End If

        GC.Collect()    'こまめにメモリー開放
    End Sub

#End Region

#Region "アマゾンドロップダウン"

    Private Sub ToolStripSplitButton1_DropDownItemClicked(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStripSplitButton1.DropDownItemClicked

        ' The clicked item's template and name go to the button. The loop then clears Checked on
        ' each drop-down item, casting each one, so every item must be a ToolStripMenuItem.
        ' SettingSave later saves the position of the first checked item.
        ToolStripSplitButton1.Tag = e.ClickedItem.Tag
        ToolStripSplitButton1.ToolTipText = "Amazon(" & e.ClickedItem.Text & ")"
        Dim ClickMenu As ToolStripMenuItem

        '選択されてたらチェックを放棄
        For Each ClickMenu In ToolStripSplitButton1.DropDownItems
            If ClickMenu.Checked = True Then
                ClickMenu.Checked = False
            End If
        Next

    End Sub

#End Region

#Region "コンテキストメニュー開放"

    'isがshowchangedだと項目設定不可になるため仕方なくOpenedを使用
    Private Sub ContextMenuStrip1_Opened(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ContextMenuStrip1.Opened

        スケスケTSMI.Enabled = スリムTSMI.Checked

        'フォーム起動時にメニューコレクション
        Dim MenuList As New ArrayList
        ' All four menu items follow the same rules below.
        MenuList.Add(設定ToolStripMenuItem)
        MenuList.Add(オプションToolStripMenuItem)
        MenuList.Add(マウスToolStripMenuItem)
        MenuList.Add(キャプToolStripMenuItem)

        'アプリケーションオブジェクトを利用してフォームを検査
        For Each CMenu As ToolStripMenuItem In MenuList
            ' For each menu item, every open form is checked in turn and each pass overwrites
            ' Enabled, so the last form in OpenForms decides. マウスジェスチャー changes the value only
            ' while MouseGesture is visible.
            For Each Sub_Form As Form In My.Application.OpenForms
                Select Case Sub_Form.Text
                    Case "検索ボタンの設定", "オプション", "スクリーンキャプチャ"
                        CMenu.Enabled = False
                    Case "マウスジェスチャー"
                        If MouseGesture.Visible = True Then
                            CMenu.Enabled = False
                        End If
                    Case Else
                        CMenu.Enabled = True
                End Select
            Next
        Next
    End Sub

#End Region




#Region "メニュー各種"

    '設定メニュー
    Private Sub 設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定ToolStripMenuItem.Click
        ' Setting Owner keeps the default kueri instance above Form1; the same pattern is used for
        ' the other settings forms.
        kueri.Owner = Me
        kueri.Show()
    End Sub

    'オプションメニュー
    Private Sub オプション_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles オプションToolStripMenuItem.Click
        Options.Owner = Me
        Options.Show()
    End Sub


#Region "スリムモード統合"

    'スリムモード呼び出し
    Private Sub スリムTSMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles スリムTSMI.Click
        SlimMethod(スリムTSMI.Checked)
    End Sub

    Private Sub SlimMethod(ByVal Switch As Boolean)
        ' Slim mode: AutoSize with no border, width following ToolStrip1 plus 12
        ' (ToolStrip1_Resize repeats this), and height capped at 25. Leaving it turns see-through
        ' off first, since ContextMenuStrip1_Opened offers see-through only in slim mode; then the
        ' border becomes sizable, the height cap is 33 and ToolStrip1 docks to the top.
        ' SettingSave stores AutoSize as the スリム flag.
        If Switch Then
            AutoSize = True
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.Width = ToolStrip1.Width + 12
            MaximumSize = New Size(2000, 25)
            ToolStrip1.Dock = DockStyle.None
        Else
            スケスケTSMI.Checked = False
            SuKeSuKeMethod(スケスケTSMI.Checked)
            AutoSize = False
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            MaximumSize = New Size(2000, 33)
            ToolStrip1.Dock = DockStyle.Top
        End If
    End Sub


    'スケスケモード設定呼出
    Private Sub スケスケTSMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles スケスケTSMI.Click
        SuKeSuKeMethod(スケスケTSMI.Checked)
    End Sub

    'FC化でメニュー内色がおかしくなるのでチェックした場合は再描画をw
    Private Sub Form1_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackColorChanged
        SuKeSuKeMethod(スケスケTSMI.Checked)
    End Sub

    Private Sub SuKeSuKeMethod(ByVal Mode As Boolean)
        ' Painting ToolStrip1 magenta and making magenta the TransparencyKey lets its background
        ' show through; switching off matches ToolStrip1 to the form colour. This runs on every
        ' BackColor change.
        If Mode Then
            Me.TransparencyKey = Color.Magenta
            ToolStrip1.BackColor = Color.Magenta
        Else
            Me.TransparencyKey = Nothing
            ToolStrip1.BackColor = Me.BackColor
        End If
    End Sub

#End Region


#Region "スリムモード時幅変更だった物"

    Private Sub ToolStrip1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip1.Resize
        ' Keeps the slim form exactly 12 pixels wider than the strip whenever the strip resizes.
        If スリムTSMI.Checked Then
            Me.Width = ToolStrip1.Width + 12
        End If
    End Sub

#End Region


#Region "色変更ダイアログ"

    'ダイアログ
    Private Sub 色変更ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 色変更ToolStripMenuItem.Click

        Dim cdForm As New ColorDialog()

        '初期表示される色を設定
        cdForm.Color = ToolStrip1.BackColor
        'ユーザーが独自の色を作成できるようにする
        cdForm.AllowFullOpen = True
        '完全なダイアログボックスを一番初めに開く
        cdForm.FullOpen = True
        '使用できる色を制限しない
        cdForm.AnyColor = True
        '純色のみの表示にする
        cdForm.SolidColorOnly = True
        'ヘルプボタンを表示する
        cdForm.ShowHelp = True


        'ダイアログを表示する
        If cdForm.ShowDialog() = DialogResult.OK Then
            '選択された色を使用して処理をする
            BackColor = cdForm.Color
        End If

        ' Disposed here because the dialog is created anew on each click.
        cdForm.Dispose()

    End Sub

#End Region


#Region "透明度変更 (´･_･`)"

    Private Sub TSMI100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI100.Click
        ' SettingSave stores Opacity times 100, so these become 100, 80, 60, 40 and 20.
        Opacity = 1
    End Sub

    Private Sub TSMI80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI80.Click
        Opacity = 0.8
    End Sub

    Private Sub TSMI60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI60.Click
        Opacity = 0.6
    End Sub

    Private Sub TSMI40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI40.Click
        Opacity = 0.4
    End Sub

    Private Sub TSMI20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI20.Click
        Opacity = 0.2
    End Sub

#End Region


#Region "ウィンドウ位置変更"

    '全て左上にムーブ
    Private Sub 左上_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 左上ToolStripMenuItem.Click
        Left = 0
        Top = 0
    End Sub

    '左下にムーブ
    Private Sub 左下Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 左下ToolStripMenuItem.Click
        ' Only the primary screen's working area is used. Example: working height 1040 and form
        ' height 33 give Top 1007.
        Left = 0
        Top = Screen.PrimaryScreen.WorkingArea.Height - Height
    End Sub

    '右上にムーブ
    Private Sub 右上Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 右上ToolStripMenuItem.Click
        Left = Screen.PrimaryScreen.WorkingArea.Width - Width
        Top = 0
    End Sub

    '右下にムーブ
    Private Sub 右下_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 右下ToolStripMenuItem.Click
        Left = Screen.PrimaryScreen.WorkingArea.Width - Width
        Top = Screen.PrimaryScreen.WorkingArea.Height - Height
    End Sub

    '各種ロック * 要位置判定 *
    Private Sub 位置_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 位置ToolStripMenuItem.Click
        'チェックで中止
        If 位置ToolStripMenuItem.Checked Then
            ' A checked item means the position is locked: both drag handlers are removed, and
            ' unchecking attaches them again.
            RemoveHandler ToolStrip1.MouseDown, AddressOf FormMove_MouseDown
            RemoveHandler Me.MouseDown, AddressOf FormMove_MouseDown
        Else
            AddHandler ToolStrip1.MouseDown, AddressOf FormMove_MouseDown
            AddHandler Me.MouseDown, AddressOf FormMove_MouseDown
        End If
    End Sub

    '最前面表示
    Private Sub 前面ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 前面ToolStripMenuItem.Click
        TopMost = 前面ToolStripMenuItem.Checked
    End Sub

#End Region


#Region "メニューすぎゅっ、お読下はフォルダOP"

    Private Sub マウスToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles マウスToolStripMenuItem.Click
        ' Shown by setting Visible, the same flag that ContextMenuStrip1_Opened checks.
        MouseGesture.Owner = Me
        MouseGesture.Visible = True
    End Sub

    'スクリーンキャプチャ
    Private Sub キャプToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles キャプToolStripMenuItem.Click
        ScreenCapture.Owner = Me
        ScreenCapture.Show()
    End Sub

    '設定保存（手動）
    Private Sub 保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存ToolStripMenuItem.Click

        SettingSave()

    End Sub

    'およみ メニュー
    Private Sub お読みToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles お読みToolStripMenuItem.Click
        Dim DirPath As String = Application.StartupPath
        Dim ReadMePath As String = Path.Combine(DirPath, "ReadMe.txt")
        If File.Exists(ReadMePath) Then
            ' Opening it needs a program associated with .txt files, which a host may lack.
            Try
                System.Diagnostics.Process.Start(ReadMePath)
            Catch ex As Exception
                MessageBox.Show("ReadMe を開けませんでした。", "実行出来ませんでした")
            End Try
        Else
            MessageBox.Show("ReadMe が見つかりません。", "エラー")
        End If
    End Sub

    'ばーじょん
    Private Sub 情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 情報ToolStripMenuItem.Click
        ' Ver is opened without an Owner, unlike the settings forms.
        Ver.Show()
    End Sub

#End Region

#End Region

#Region "コンボボックスコントロール各種"

    'エンター及びデリート
    Private Sub ToolStripComboBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolStripComboBox1.KeyDown

        Dim CharSet As String
        Dim ButtonNumber As Integer

        'コンボボックスからエンター時は実行
        Try
            If e.KeyCode = Keys.Enter Then
                ' Example: Tag 1 selects item 3, whose Tag(0) template and Tag(1) encoding are
                ' used as in Icon_Click. Tag 0 selects item 2, which takes the other branch: its
                ' whole Tag is the template and EscapeUriString does the encoding.
                ButtonNumber = ToolStripComboBox1.Tag + 2
                Dim SiteUrl As String = ToolStrip1.Items(ButtonNumber).Tag(0)
                CharSet = ToolStrip1.Items(ButtonNumber).Tag(1)

                'URLエンコード処理
                Dim EncodingKeyword As String
                If ButtonNumber <> 2 Then
                    EncodingKeyword = HttpUtility.UrlEncode(ToolStripComboBox1.Text, System.Text.Encoding.GetEncoding(CharSet))
                Else
                    EncodingKeyword = Uri.EscapeUriString(ToolStripComboBox1.Text)
                    SiteUrl = ToolStrip1.Items(ButtonNumber).Tag
                End If

                'リプレイス
                Dim SearchUrl As String = SiteUrl.Replace("%s", EncodingKeyword)    '検索実行
                '使用ブラウザで実行
                Try
                    If TSSBrowser.Tag = "既定ブラウザ" Then
                        System.Diagnostics.Process.Start(SearchUrl)
                    Else
                        System.Diagnostics.Process.Start(TSSBrowser.Tag, SearchUrl)
                    End If
                Catch ex As Exception
                    MessageBox.Show("パスが変更されてるか、キャンセルされた可能性があります。", _
                                    "実行出来ませんでした")
                End Try

                '履歴登録
                ComboBoxAdd()

            End If
        Catch ex As Exception
            ' Any exception in the Enter path, such as a bad index or Tag, resets the choice to 1,
            ' which is item 3.
            ToolStripComboBox1.Tag = 1
        End Try

        'コンボボックス内選択項目削除ボタン
        If e.KeyCode = Keys.Delete Then
            Dim keepstr As String = ToolStripComboBox1.Text
            Dim index As Integer = ToolStripComboBox1.SelectedIndex
            If index >= 0 Then
                ToolStripComboBox1.Items.RemoveAt(index)
                ToolStripComboBox1.Text = keepstr
                e.Handled = True
            Else
                ToolStripComboBox1.Text = String.Empty
            End If
        End If
    End Sub

    'コンボボックスクリック
    Private Sub ToolStripComboBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripComboBox1.MouseDown

        '左クリックのみ感知、ダブルクリック検索＠FormDef
        Dim Rz As Integer
        ' Each left press raises LClick and then waits about 260 ms (26 × 10 ms). DoEvents lets a
        ' second press run this handler again inside that wait and raise LClick to 2, so the outer
        ' wait then selects all the text; LClick returns to 0 afterwards.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            LClick += 1
            '連続クリック判定
            For Rz = 0 To 25
                If LClick = 2 Then ToolStripComboBox1.SelectAll()
                Application.DoEvents()
                System.Threading.Thread.Sleep(10)
            Next
            LClick = 0
        End If

    End Sub

    'ビープ音とめろてー
    Private Sub ToolStripComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles ToolStripComboBox1.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
        End If
    End Sub


    '幅自動調整
    Private Sub ToolStripComboBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.TextChanged
        ' In sizable mode NormalAutoSize also widens the form. The block below then runs in both
        ' modes.
        If Not スリムTSMI.Checked = True Then
            NormalAutoSize()
        End If

        If OInfo.AutoCB = True Then
            LabelHzyo.Text = ToolStripComboBox1.Text
            ' LabelHzyo is used only to measure the text width. Example: WidthCB 130 and text
            ' measuring 150 give a combo width of 180.
            If LabelHzyo.Width > OInfo.WidthCB Then '文字が長ければ
                If AutoFlag = True Then AutoX = Me.Bounds.X '初回ならバーの位置を記録
                AutoFlag = False

                Dim ScreenWidth As Integer = Screen.PrimaryScreen.WorkingArea.Width

                ' Once the form is as wide as the working area, nothing is changed.
                If Me.Width > ScreenWidth - 1 Then Exit Sub '横幅を超えるなら変更しない

                'ウィンドウの位置が１ドット以上なら。場所変更
                If ToolStripComboBox1.Width > LabelHzyo.Width + 30 Then
                    ' The window goes back to its recorded left position.
                    Me.Left = AutoX
                End If

                'コンボボックストレイすよ
                ToolStripComboBox1.Width = LabelHzyo.Width + 30
            Else
                ' Shrinking back below WidthCB restores the recorded Left and the base combo
                ' width.
                If AutoFlag = False Then
                    Me.Left = AutoX
                End If
                AutoFlag = True
                ToolStripComboBox1.Width = OInfo.WidthCB
            End If
        Else
            ToolStripComboBox1.Width = OInfo.WidthCB
        End If
    End Sub

    Private Sub NormalAutoSize()
        If OInfo.AutoCB = True Then
            LabelHzyo.Text = ToolStripComboBox1.Text
            ' Both the form and the combo box grow by the same amount. Example: form 400, combo
            ' 130 and text 150 give form 450 and combo 180, with the first form width kept in
            ' MyWidth.
            If LabelHzyo.Width > OInfo.WidthCB Then '文字が長ければ
                If AutoFlag = True Then
                    AutoX = Me.Bounds.X '初回ならバーの位置を記録
                    MyWidth = Me.Width
                End If
                AutoFlag = False

                Dim ScreenWidth As Integer = Screen.PrimaryScreen.WorkingArea.Width

                If Me.Width > ScreenWidth - 1 Then Exit Sub '横幅を超えるなら変更しない

                'ウィンドウの位置が１ドット以上なら。場所変更
                If ToolStripComboBox1.Width > LabelHzyo.Width + 30 Then
                    Me.Left = AutoX
                End If

                '幅を両方プラス、フォームが外れないように適度に（幅には何故か１足りない）
                Me.Width = Me.Width + (LabelHzyo.Width + 30 - ToolStripComboBox1.Width)
                'コンボボックストレイすよ
                ToolStripComboBox1.Width = LabelHzyo.Width + 30


            Else
                If AutoFlag = False Then
                    Me.Left = AutoX
                    ' Restores the width recorded at the first overflow, with Left restored
                    ' alongside it.
                    Me.Width = MyWidth
                End If
                AutoFlag = True
                ToolStripComboBox1.Width = OInfo.WidthCB
            End If
        Else
            ToolStripComboBox1.Width = OInfo.WidthCB
        End If
    End Sub

    '下端判定
    Private Sub ToolStrip1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip1.SizeChanged
        ' Skipped while the cursor is a resize cursor, so a user resizing the form is not pushed
        ' around.
        For Each A As Cursor In MCursor
            If Cursor.Current = A Then Exit Sub
        Next

        Dim ScreenWidth As Integer = Screen.PrimaryScreen.WorkingArea.Width


        ' Example: working width 1920, form width 400 and Left 1600 give Right 2000, so Left
        ' becomes 1520.
        If Me.Right >= ScreenWidth Then
            Me.Left = ScreenWidth - Me.Width
        End If
    End Sub

#End Region


#Region "NotifyIcon"

    Private Sub NotifyIcon1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        ' Double-clicking the tray icon hides or shows the bar, even when it is off-screen.
        Me.Visible = Not Me.Visible
    End Sub

#End Region


#Region "コンボボックス左側エクスプローラ関連"

    'エクスプローラ選択ウィンドウオープン
    Private Sub TSSBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSSBrowser.Click
        ' A left click opens the browser list rather than starting a browser.
        TSSBrowser.DropDown.Show()
    End Sub


    '中ボタンで既定エクスプローラー起動
    Private Sub TSSBrowser_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TSSBrowser.MouseDown

        ' A middle click starts the selected browser with no URL; for the default browser the
        ' shell opens about:blank.
        If (MouseButtons And MouseButtons.Middle) = MouseButtons.Middle Then
            ' 既定ブラウザ is a name, not a program: the shell opens about:blank in the default browser.
            Try
                System.Diagnostics.Process.Start(If(TSSBrowser.Tag = "既定ブラウザ", "about:blank", TSSBrowser.Tag))
            Catch ex As Exception
                MessageBox.Show(TSSBrowser.ToolTipText & " は場所が変更されたか、キャンセルされた可能性があります。", _
                                "実行出来ませんでした")
            End Try
        End If
    End Sub

    'クリック時アイコンがズレルのを消す　そいえばそういうもんだった
    Private Sub TSSBrowser_DropDownItemClicked(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TSSBrowser.DropDownItemClicked
        ' Only the button changes here. SettingSave finds the index again by matching this Tag
        ' against OInfo.Browser.
        TSSBrowser.Tag = e.ClickedItem.Tag
        TSSBrowser.ToolTipText = e.ClickedItem.Text
        TSSBrowser.Image = e.ClickedItem.Image
    End Sub

    '中クリック起動
    Friend Sub MenuItem_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Wired to every browser entry: a middle click starts that browser without changing the
        ' selection.
        If (MouseButtons And MouseButtons.Middle) = MouseButtons.Middle Then
            Dim BrowserPath As Object = CType(sender, System.Windows.Forms.ToolStripMenuItem).Tag

            '既定ブラウザ
            If BrowserPath = "既定ブラウザ" Then
                '起動EXEファイルの取得
                Dim Key As String = My.Computer.Registry.GetValue( _
                             "HKEY_CLASSES_ROOT\ftp\shell\open\command", "", Nothing)
                ' With no ftp open command registered, the shell opens about:blank in the default
                ' browser instead.
                Try
                    'エンドオブファイルの検知
                    If Key <> Nothing Then
                        ' The registry value is the command line of the ftp open handler; the text is
                        ' cut down to the part before its arguments (up to the last letter of ".exe")
                        ' and started directly.
                        Dim i As Integer = Key.IndexOf(".exe", StringComparison.OrdinalIgnoreCase) + 3
                        '戻っちゃうのでまた追加で拡張子削ってる@Key
                        Key = Key.Substring(1, i)
                        ' Example: "\"C:\b.exe\" %1" has ".exe" at 5, so i = 8 and Substring(1, 8)
                        ' gives "C:\b.exe"; starting at 1 skips the opening quote.
                        System.Diagnostics.Process.Start(Key)
                    Else
                        System.Diagnostics.Process.Start("about:blank")
                    End If
                Catch ex As Exception
                    MessageBox.Show(CType(sender, System.Windows.Forms.ToolStripMenuItem).Text & _
                                    " は場所が変更されたか、キャンセルされた可能性があります。", _
                                                      "実行出来ませんでした")
                End Try

            Else    '登録ブラウザ
                Try
                    ' BrowserPath is the registered executable path kept in the item's Tag.
                    System.Diagnostics.Process.Start(BrowserPath)
                Catch ex As Exception
                    Dim BrowserName As String = CType(sender, System.Windows.Forms.ToolStripMenuItem).Text

                    MessageBox.Show(BrowserName & _
                                    " は場所が変更されたか、キャンセルされた可能性があります。", _
                                                      "実行出来ませんでした")
                End Try
            End If

        End If

    End Sub


#End Region

#Region "終了・保存"

    '終了と同時に保存
    Private Sub 終了Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        ' The Tag holds the 終了 value read at load: True asks before saving, and anything else
        ' saves without asking. EndFlag is cleared before the application exits.
        If 終了ToolStripMenuItem.Tag = True Then
            If MessageBox.Show("設定を保存しますか？", "保存確認", _
        MessageBoxButtons.YesNo) = DialogResult.Yes Then SettingSave()
        Else
            SettingSave()
        End If
        MouseGesture.EndFlag = False
        Application.Exit()
    End Sub


#Region "保存"

    ''' <summary>
    ''' The StreamWriter creates or empties Setting.ini, then each section is written through PutIni
    ''' with a blank line appended after it. The key names and numbering match what Form1_Load
    ''' reads.
    ''' </summary>
    Private Sub SettingSave()
        Dim SettingIni As String
        SettingIni = Application.StartupPath + "\Setting.ini"
        '既存の設定を上書き
        Dim restore As New StreamWriter(SettingIni)
        restore.Write("")
        restore.Close()

        'ボタン情報保存
        Dim R_Count As Integer = 0
        Dim I_Button As ToolStripItem
        For Each I_Button In ToolStrip1.Items
            ' Buttons created in Form1_Load get no Name, so an empty Name picks out the search
            ' buttons.
            If I_Button.Name = "" Then
                R_Count += 1
                ' Only the icon's base name is kept, with ".png" appended, since Form1_Load joins
                ' it to the favicon folder.
                Dim ImgName As String = IO.Path.GetFileNameWithoutExtension(I_Button.Image.Tag) & ".png"
                PutIni("検索ボタン", "URL" & R_Count, I_Button.Tag(0), SettingIni)
                PutIni("検索ボタン", "画像" & R_Count, ImgName, SettingIni)
                PutIni("検索ボタン", "名前" & R_Count, I_Button.ToolTipText, SettingIni)
                PutIni("検索ボタン", "エンコード" & R_Count, I_Button.Tag(1), SettingIni)

                System.IO.File.AppendAllText(SettingIni, vbCrLf)
            End If
        Next

        '検索ボックス保存
        Dim CB_Count As Object
        For CB_Count = 0 To ToolStripComboBox1.Items.Count - 1
            Dim WriteResult As String = ToolStripComboBox1.Items(CB_Count).ToString
            PutIni("検索ボックス", "履歴" & CB_Count, WriteResult, SettingIni)
            ' Numbering starts at 0 and stops after 500, so at most 501 history entries are saved.
            If CB_Count = 500 Then Exit For
        Next
        System.IO.File.AppendAllText(SettingIni, vbCrLf)


        'オプション保存
        PutIni("オプション", "自動調整", CStr(OInfo.AutoCB), SettingIni)
        PutIni("オプション", "コンボ幅", CStr(OInfo.WidthCB), SettingIni)
        PutIni("オプション", "リスト数", CStr(ToolStripComboBox1.MaxDropDownItems), SettingIni)
        PutIni("オプション", "エンター", CStr(ToolStripComboBox1.Tag), SettingIni)
        PutIni("オプション", "トレイ", CStr(NotifyIcon1.Visible), SettingIni)
        PutIni("オプション", "終了", CStr(終了ToolStripMenuItem.Tag), SettingIni)
        System.IO.File.AppendAllText(SettingIni, vbCrLf)

        '現在選択ブラウザのインデックスを取得
        Dim BIndex As Integer
        Dim BCount As Integer = 0
        For Each Brow As String In OInfo.Browser
            BCount += 1
            PutIni("ブラウザ", "パス名" & BCount, Brow, SettingIni)
            ' BIndex stays 0 when TSSBrowser.Tag is the default browser or matches no path, and 0
            ' selects the default entry at load.
            If Brow = TSSBrowser.Tag Then
                BIndex = BCount
            End If
        Next
        PutIni("ブラウザ", "指定", CStr(BIndex), SettingIni)
        System.IO.File.AppendAllText(SettingIni, vbCrLf)

        'スリムモード設定保存
        PutIni("設定", "スリム", CStr(AutoSize), SettingIni)
        'スケスケモード設定保存
        PutIni("設定", "スケスケ", CStr(スケスケTSMI.Checked), SettingIni)

        'その他設定保存
        PutIni("設定", "色設定", CStr(BackColor.ToArgb), SettingIni)
        PutIni("設定", "透明度", CStr(Opacity * 100), SettingIni)
        PutIni("設定", "前面表示", CStr(TopMost), SettingIni)
        PutIni("設定", "画面位置X", CStr(Bounds.X), SettingIni)
        PutIni("設定", "画面位置Y", CStr(Bounds.Y), SettingIni)
        PutIni("設定", "画面幅", CStr(Bounds.Width), SettingIni)

        'Amazon選択
        Dim AmaCount As Int32
        Dim AmazonItem As ToolStripMenuItem
        ' AmaCount ends at the position of the first checked item, or at the item count when none
        ' is checked.
        For Each AmazonItem In ToolStripSplitButton1.DropDownItems
            If AmazonItem.Checked = True Then
                Exit For
            End If
            AmaCount += 1
        Next
        PutIni("設定", "Amazon", CStr(AmaCount), SettingIni)
        System.IO.File.AppendAllText(SettingIni, vbCrLf)

        '現在の設定を上書き保存
        PutIni("ジェスチャー", "設定", CStr(MouseGesture.CheckMG.Checked), SettingIni)
        PutIni("ジェスチャー", "方向", CStr(MouseGesture.CheckView.Checked), SettingIni)
        PutIni("ジェスチャー", "感度", MouseGesture.NUDGrid.Text, SettingIni)

        'ジェスチャー設定を書き込み
        Dim M_C As Integer
        Dim M_G As ListViewItem
        ' Rows are saved in ListView order and numbered from 1, as Form1_Load reads them.
        For Each M_G In MouseGesture.ListView1.Items
            M_C += 1
            PutIni("ジェスチャー", "ジェスチャー" & M_C, M_G.SubItems(0).Text, SettingIni)
            PutIni("ジェスチャー", "アクション" & M_C, M_G.SubItems(1).Text, SettingIni)
            PutIni("ジェスチャー", "一致" & M_C, M_G.SubItems(2).Text, SettingIni)
        Next
        System.IO.File.AppendAllText(SettingIni, vbCrLf)


        'キャプチャCONFIG 2
        PutIni("キャプチャ", "モード", CStr(CapInfo.Mode), SettingIni)
        PutIni("キャプチャ", "名前", CapInfo.fName, SettingIni)
        PutIni("キャプチャ", "形式", CapInfo.Exs, SettingIni)
        PutIni("キャプチャ", "場所", CapInfo.Path, SettingIni)
        ' Shutter is a Boolean and converts implicitly to "True" or "False" text.
        PutIni("キャプチャ", "効果音", CapInfo.Shutter, SettingIni)
        PutIni("キャプチャ", "ホット1", HotInfo.CapFull, SettingIni)
        PutIni("キャプチャ", "ホット2", HotInfo.CapActi, SettingIni)
        System.IO.File.AppendAllText(SettingIni, vbCrLf)

        PutIni("ホット", "フォーカス", HotInfo.CBFocus, SettingIni)
        PutIni("ホット", "表示切替", HotInfo.ToolVie, SettingIni)
        PutIni("ホット", "ジェスチャー", HotInfo.GesOnOf, SettingIni)

    End Sub

#End Region

#End Region

End Class
