' Turns right-button drags anywhere on screen into arrow strings and runs the actions registered
' for them in ListView1. A low-level mouse hook swallows right-button down and up. On down,
' GestureStart starts TimerGes, whose ticks append one arrow per change of direction to strokes.
' On up, GestureStop matches strokes against each row, either exactly or as a substring, and
' toggles Form1, captures the screen or sends keys. TimerCK removes the hook while the cursor is
' over one of the program's own visible forms and installs it again elsewhere. The remaining
' handlers build the rows, storing each action in SubItems(1).Tag.
Imports System.Runtime.InteropServices

Public Class MouseGesture

#Region " ユーザーインターフェイス定数定義 "
    ''' <summary>
    ''' Windows hook id for the low-level mouse hook, which sees mouse input for every process on
    ''' the desktop.
    ''' </summary>
    Public Const WH_MOUSE_LL As Integer = 14
    Public Const WM_RBUTTONDOWN As Integer = 516
    Public Const WM_RBUTTONUP As Integer = 517

    'フック
    Public hHook As Integer = Nothing
    ''' <summary>
    ''' Holding the delegate in a field keeps it from being garbage collected while the native hook
    ''' still calls it.
    ''' </summary>
    Private hookproc As CallBack
#End Region

#Region " ユーザーインターフェイス関数定義 "

    ''' <summary>
    ''' Signature of the hook procedure; a nonzero return from it stops the message from reaching
    ''' other hooks and the target window.
    ''' </summary>
    Public Delegate Function CallBack(nCode As Integer, wParam As IntPtr, lParam As IntPtr) As Integer

    'マウスフックのインストール
    <DllImport("User32.dll", CallingConvention:=CallingConvention.StdCall, CharSet:=CharSet.Auto)> _
    Public Shared Function SetWindowsHookEx(idHook As Integer, HookProc As CallBack, hInstance As IntPtr, wParam As Integer) As Integer
    End Function

    '現在のインスタンスハンドルを取得する
    <DllImport("kernel32.dll", CallingConvention:=CallingConvention.StdCall, CharSet:=CharSet.Auto)> _
    Public Shared Function GetModuleHandle(lpModuleName As String) As IntPtr
    End Function

    'フックプロシージャを呼び出す
    <DllImport("User32.dll", CallingConvention:=CallingConvention.StdCall, CharSet:=CharSet.Auto)> _
    Public Shared Function CallNextHookEx(idHook As Integer, nCode As Integer, wParam As IntPtr, lParam As IntPtr) As Integer
    End Function

    'フックの解放
    <DllImport("User32.dll", CallingConvention:=CallingConvention.StdCall, CharSet:=CharSet.Auto)> _
    Public Shared Function UnhookWindowsHookEx(idHook As Integer) As Boolean
    End Function

    '擬似キーイベント
    Const KEYEVENTF_EXTENDEDKEY As Integer = &H1
    ''' <summary>
    ''' Passed to keybd_event to release keys that were pressed by a gesture action.
    ''' </summary>
    Const KEYEVENTF_KEYUP As Integer = &H2

    '擬似マウスイベント
    Const MOUSEEVENTF_RIGHTDOWN As Integer = &H8
    ''' <summary>
    ''' Used with MOUSEEVENTF_RIGHTDOWN to replay a plain right click that the hook swallowed.
    ''' </summary>
    Const MOUSEEVENTF_RIGHTUP As Integer = &H10

#End Region

    '===================================================================================================================================================
    'モジュールのグローバル変数定義
    Public GestureFlag As Boolean 'マウスジェスチャーチェック

    'マウスジェスチャーの変数
    Public EndFlag As Boolean = True 'フォームクローズチェック
    ''' <summary>
    ''' Arrow characters collected during one drag, such as "→↓", and compared with column 0 of
    ''' ListView1.
    ''' </summary>
    Private strokes As String = String.Empty
    ''' <summary>
    ''' TimerGes may overwrite the combo box with progress text, so its text is saved here and
    ''' restored when the gesture ends.
    ''' </summary>
    Private ComboStr As String = String.Empty 'コンボボックスのテキスト内容を保持
    ''' <summary>
    ''' Cursor position at the last accepted sample; a tick updates it only once movement passes
    ''' Grid.
    ''' </summary>
    Private exX As Integer, exY As Integer '過去のマウスカーソルの座標
    ''' <summary>
    ''' Pixels the cursor must move on at least one axis before a tick decides on a direction.
    ''' </summary>
    Private Grid As Short 'マウジェスチャー判別の為の距離単位

    'その他変数
    Private ittiMode As Boolean = True 'ジェスチャー登録での完全一致部分一致選択フラグ
    ''' <summary>
    ''' Its keyboard hook is started and stopped as the key-entry text boxes gain and lose focus.
    ''' </summary>
    Private instance As New Methods 'キーボードフック呼び出し用

    'API
    Public Declare Sub keybd_event Lib "user32.dll" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As IntPtr)
    Public Declare Sub mouse_event Lib "user32.dll" (ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal cButtons As Integer, ByVal dwExtraInfo As IntPtr)


#Region " マウスジェスチャー関連 "

    ''' <summary>
    ''' Installs the hook only while CheckMG is ticked. TimerCK calls it again once the cursor
    ''' leaves the program's windows.
    ''' </summary>
    Public Sub MG_Load()
        'マウスジェスチャー開始処理
        If CheckMG.Checked Then MouseHookStart()

        'グリッドの設定
        Try
            ' Converting the spin box text to Short throws on empty or non-numeric text, and the
            ' Catch then falls back to 15 pixels.
            Grid = NUDGrid.Text
        Catch ex As Exception
            Grid = 15
        End Try
    End Sub

    ''' <summary>
    ''' Clearing GestureFlag is what lets TimerCK_Tick reinstall the hook through MG_Load later.
    ''' </summary>
    Public Sub MG_UnLoad()
        'アンフック
        UnhookWindowsHookEx(hHook)
        GestureFlag = False

        'ジェスチャー用タイマー停止
        TimerGes.Enabled = False 'ジェスチャー用タイマー開放

        'ガベージコレクションに回収を指示する
        GC.Collect()
    End Sub

    Private Sub MouseGesture_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Visible = False
        ' While EndFlag is True the close is cancelled, so the form is only hidden and the hook
        ' and timers keep running.
        e.Cancel = EndFlag  'EndFlagがTrueの時、フォームを閉じるのを中止
    End Sub

    Private Sub ButtonClose_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClose.Click
        Visible = False
    End Sub

    Public Sub MouseHookStart()
        'マウスフック
        GestureFlag = True
        hookproc = New CallBack(AddressOf MouseHookProc) 'CallBack用のコントラクトオブジェクト作成
        ' A low-level hook needs a module handle but no thread id, hence the handle of the current
        ' main module and 0.
        hHook = SetWindowsHookEx(WH_MOUSE_LL, hookproc, GetModuleHandle(Process.GetCurrentProcess.MainModule.ModuleName), 0)
        ' SetWindowsHookEx returns zero when the hook could not be installed.
        If hHook.Equals(0) Then MsgBox("エラーが起きました。解決しない場合は再起動して下さい。")
    End Sub

    Public Function MouseHookProc(nCode As Integer, wParam As IntPtr, lParam As IntPtr) As Integer
        'マウスフック用関数
        If nCode < 0 Then
            ' A negative code must be passed on without processing, as the hook contract requires.
            Return CallNextHookEx(hHook, nCode, wParam, lParam)
        End If

        ' For this hook wParam carries the mouse message id. Returning 1 swallows both
        ' right-button messages, so the target window never sees them unless GestureStop replays
        ' them.
        Select Case wParam
            Case WM_RBUTTONDOWN
                GestureStart()
                Return 1
            Case WM_RBUTTONUP
                GestureStop()
                Return 1
            Case Else
                Return CallNextHookEx(hHook, nCode, wParam, lParam)
        End Select
    End Function

#End Region

    ''' <summary>
    ''' Errors are ignored here because it runs inside the hook callback and reads Form1 controls.
    ''' </summary>
    Private Sub GestureStart()
        On Error Resume Next
        strokes = String.Empty
        ComboStr = Form1.ToolStripComboBox1.Text

        exX = MousePosition.X
        exY = MousePosition.Y

        ' From here TimerGes samples the cursor until the button is released.
        TimerGes.Enabled = True
    End Sub

    Private Sub GestureStop()
        TimerGes.Enabled = False

        ' No strokes means a plain right click. The hook is removed first so the replayed down and
        ' up are not swallowed again and do not start a new gesture. DoEvents and the 100 ms sleep
        ' let them be delivered before the hook is reinstalled.
        If strokes = "" Then
            UnhookWindowsHookEx(hHook)
            mouse_event(MOUSEEVENTF_RIGHTDOWN, 0, 0, 0, 0)
            mouse_event(MOUSEEVENTF_RIGHTUP, 0, 0, 0, 0)
            Application.DoEvents()
            Threading.Thread.Sleep(100)
            MouseHookStart()

            Form1.ToolStripComboBox1.Text = ComboStr
            Exit Sub
        End If

        '処理を分ける、完全一致
        For Each itm As ListViewItem In ListView1.Items
            ' Tag holds a string for the built-in actions and an Integer array of key codes for
            ' key rows. ToString on an array yields its type name, so key rows always reach the
            ' Else branch.
            If itm.SubItems(2).Text = "完全" Then
                If itm.SubItems(1).Tag.ToString = "ツールバー表示切替" Then
                    If strokes = itm.SubItems(0).Text Then
                        Form1.Visible = Not Form1.Visible
                    End If
                ElseIf itm.SubItems(1).Tag.ToString = "全画面キャプチャ" Then
                    If strokes = itm.SubItems(0).Text Then
                        ScreenCapture.ScreenCap(Form1.CapInfo, True)
                    End If
                ElseIf itm.SubItems(1).Tag.ToString = "アクティブ画面キャプチャ" Then
                    If strokes = itm.SubItems(0).Text Then
                        ScreenCapture.ScreenCap(Form1.CapInfo, False)
                    End If
                Else
                    If strokes = itm.SubItems(0).Text Then
                        ' All keys are pressed in their stored order and held together, then
                        ' released after 10 ms, which sends them as one combination.
                        For Each VK As Object In itm.SubItems(1).Tag
                            keybd_event(CByte(VK), 0, 0, 0)
                        Next
                        Threading.Thread.Sleep(10)
                        For Each VK As Object In itm.SubItems(1).Tag
                            keybd_event(CByte(VK), 0, KEYEVENTF_KEYUP, 0)
                        Next
                    End If
                End If
            Else
                ' With Like, "*" matches any run of characters, so registered "↓→" fires for a
                ' drawn "↑↓→←" because it occurs there without a break.
                Dim ExtStrokes As String = "*" & itm.SubItems(0).Text & "*"
                If itm.SubItems(1).Tag.ToString = "ツールバー表示切替" Then
                    If strokes Like ExtStrokes Then
                        Form1.Visible = Not Form1.Visible
                    End If
                ElseIf itm.SubItems(1).Tag.ToString = "全画面キャプチャ" Then
                    If strokes Like ExtStrokes Then
                        ScreenCapture.ScreenCap(Form1.CapInfo, True)
                    End If
                ElseIf itm.SubItems(1).Tag.ToString = "アクティブ画面キャプチャ" Then
                    If strokes Like ExtStrokes Then
                        ScreenCapture.ScreenCap(Form1.CapInfo, False)
                    End If
                Else
                    If strokes Like ExtStrokes Then
                        For Each VK As Object In itm.SubItems(1).Tag
                            keybd_event(CByte(VK), 0, 0, 0)
                        Next
                        Threading.Thread.Sleep(10)
                        For Each VK As Object In itm.SubItems(1).Tag
                            keybd_event(CByte(VK), 0, KEYEVENTF_KEYUP, 0)
                        Next
                    End If
                End If

            End If
        Next

        ' Puts back the text saved in GestureStart, replacing the progress text shown while
        ' drawing.
        Form1.ToolStripComboBox1.Text = ComboStr
    End Sub

    ''' <summary>
    ''' Example with Grid 15 and baseline (100,100): at (130,110) Gax=30 and Gay=10, giving a ratio
    ''' of 3 above 1.73 and "→". At (105,80) the ratio is 0.25 below 0.58, giving "↑". At (120,120)
    ''' the ratio is 1, a diagonal, and nothing is added.
    ''' </summary>
    Private Sub TimerGes_Tick(sender As Object, e As System.EventArgs) Handles TimerGes.Tick
        'マウスジェスチャー処理
        Dim Gay As Integer, Gax As Integer 'ジェスチャーの軸変数
        Dim Lower As String = String.Empty '下位軸変数

        '検索ボックスに入力中の文字列表示
        If CheckView.Checked Then Form1.ToolStripComboBox1.Text = "入力中 " & strokes

        'マウスの位置
        Dim nowX As Integer = MousePosition.X
        Dim nowY As Integer = MousePosition.Y

        'マウス距離の計算
        Gax = Math.Abs(nowX - exX)
        ' Leaving without updating the baseline lets small movements add up over several ticks
        ' until one axis reaches Grid.
        Gay = Math.Abs(nowY - exY)

        '静止状態の制限
        If (Gax < Grid And Gay < Grid) Then Exit Sub

        'ジェスチャー方向の判定
        Dim Gestflo As Single 'マウスジェスチャー方向の計算

        '割り算の結果がゼロになるのを防ぐ
        If Gay <= 5 Then
            '置き換えの値を大きくすることにより、ゼロを防ぐ
            Gestflo = 100
        Else
            'マウスジェスチャー方向の計算
            Gestflo = Gax / Gay
        End If

        ' The ratio bounds are close to tan 30° and tan 60°. Moves within 30° of an axis count,
        ' and the diagonals in between are ignored. When Gay is 5 or less, the value 100 forces a
        ' horizontal result and avoids dividing by zero.
        If Gestflo < 0.58 Or Gestflo > 1.73 Then
            If Gestflo < 0.58 Then
                '下位軸設定
                If nowY - exY > 0 Then
                    Lower = "↓"
                Else
                    Lower = "↑"
                End If
            Else
                If nowX - exX > 0 Then
                    Lower = "→"
                Else
                    Lower = "←"
                End If
            End If

            '判定
            If Not strokes.EndsWith(Lower) Then strokes += Lower
        End If

        ' The baseline moves even for an ignored diagonal, so the next direction is measured from
        ' here.
        exX = MousePosition.X
        exY = MousePosition.Y
    End Sub

    Private Sub CheckMG_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckMG.CheckedChanged
        ' Only TimerCK is switched here; unticking does not call MG_UnLoad itself.
        TimerCK.Enabled = CheckMG.Checked
    End Sub

    ''' <summary>
    ''' Gives the window rectangle and the cursor in the same client coordinates. For a form,
    ''' PointToClient of Bounds.Location is the outer corner relative to the client area, usually
    ''' negative, so the border and title bar are included.
    ''' </summary>
    Private Function GetWindowContainState(ctrl As Control) As Boolean
        '対象のコントロールを含むフォーム上での位置を計算
        Dim ctrlLocation As Rectangle
        If TypeOf ctrl Is Form Then
            'フォームを親としたコントロールのLocationを計算
            Dim d As Point = ctrl.PointToClient(ctrl.Bounds.Location) '格納
            ctrlLocation = New Rectangle(d, ctrl.Bounds.Size)
        Else
            '直接の親から見た位置を計算
            Dim a As Point = ctrl.Parent.PointToScreen(ctrl.Bounds.Location)
            Dim b As Point = ctrl.PointToClient(a)
            ctrlLocation = New Rectangle(b, ctrl.Bounds.Size)
        End If

        '現在のカーソルのフォーム上での位置を計算
        Dim c As Point = MousePosition '格納
        Dim mp As Point = ctrl.PointToClient(c)
        '内包判定
        GetWindowContainState = ctrlLocation.Contains(mp)
    End Function

    Private Sub TimerCK_Tick(sender As Object, e As EventArgs) Handles TimerCK.Tick
        'マウス位置によるフックのオンオフ処理
        Dim l As New List(Of Boolean)
        ' One entry per visible form, True when the cursor is over it.
        For Each f As Form In My.Application.OpenForms
            If f.Visible Then
                l.Add(GetWindowContainState(f))
            End If
        Next

        ' An open combo dropdown or the context menu counts as over the program, so right clicks
        ' there work normally.
        If Form1.ToolStripComboBox1.DroppedDown Or Form1.ContextMenuStrip1.CanFocus Then l.Add(True)

        'フックの認証
        If l.Contains(True) Then
            ' The hook is never removed in the middle of a drag, or the button-up would be missed
            ' and TimerGes would keep running.
            If TimerGes.Enabled Then Exit Sub
            ' Hooks stay off over the program's own windows so they receive right clicks normally.
            If GestureFlag Then MG_UnLoad()
        Else
            If Not GestureFlag Then MG_Load()
        End If
    End Sub


#Region " 実行処理 "

    ''' <summary>
    ''' SeaGreen text marks placeholder text set by the TextChanged handlers, so it is treated as
    ''' empty input.
    ''' </summary>
    Private Sub ButtonAdd_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAdd.Click
        '入力チェック
        If TextGes.ForeColor = Color.SeaGreen Then
            MessageBox.Show("ジェスチャー方向を設定して下さい", "入力確認")
            Exit Sub
        End If
        If TextKey.ForeColor = Color.SeaGreen And ComboSP.Text = "" Then
            MessageBox.Show("キー入力を設定して下さい。", "入力確認")
            Exit Sub
        End If

        '多重登録チェック
        For Each itm As ListViewItem In ListView1.Items
            ' Duplicates are checked on the gesture text alone, whatever the match mode.
            If TextGes.Text = itm.SubItems(0).Text Then
                MessageBox.Show("同一のジェスチャーが既に登録されてます。", "多重登録確認")
                Exit Sub
            End If
        Next

        '完全一致か部分一致の形での登録かの判定、処理
        Dim ittiBu As String = IIf(ittiMode, "完全", "部分")

        'キー入力とコンボ選択での登録のパターン別処理
        If ComboSP.Text <> "" Then
            'コンボ選択で登録処理
            Dim Str() As String = {TextGes.Text, ComboSP.Text, ittiBu}
            Dim Idx As Integer = ListView1.Items.Add(New ListViewItem(Str)).Index
            ' Built-in actions keep their combo text in Tag, which GestureStop compares by name.
            ListView1.Items.Item(Idx).SubItems(1).Tag = ComboSP.Text
        Else
            'キー入力での登録処理
            Dim Str() As String = {TextGes.Text, TextKey.Text, ittiBu}
            Dim Idx As Integer = ListView1.Items.Add(New ListViewItem(Str)).Index
            ' Key rows keep the key codes parsed from the displayed text, ready for keybd_event.
            Dim vk() As Integer = TagCreate(ListView1.Items.Item(Idx).SubItems(1).Text)
            ListView1.Items.Item(Idx).SubItems(1).Tag = vk
        End If

        '次の入力の為の後処理
        TextGes.Text = "" : TextKey.Text = "" : ComboSP.Text = ""
        ' Exact match is the default again for the next registration.
        ittiMode = True
    End Sub

    Private Sub ButtonAd_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAd.Click
        '部分一致登録処理
        ittiMode = False
        ' PerformClick runs ButtonAdd_Click at once, so it reads ittiMode while it is still False.
        ButtonAdd.PerformClick()
        ittiMode = True
    End Sub

    ''' <summary>
    ''' Example: "Ctrl + C" becomes "Ctrl+C", splits into "Ctrl" and "C", and each part is renamed
    ''' and converted by Methods, giving two codes in that order.
    ''' </summary>
    Public Function TagCreate(Str As String) As Integer()
        Dim VKList As New ArrayList
        ' Spaced and unspaced separators both split the same way.
        Dim StrWRS As String = Str.Replace(" + ", "+")

        For Each [single] As String In StrWRS.Split("+"c)
            '登録キー処理
            Dim StrX As String = Methods.StrKeyReN([single])
            Dim vk As Integer = Methods.StrKeyToVK(StrX)
            VKList.Add(vk)
        Next

        'キー入力を配列で返す
        Return DirectCast(VKList.ToArray(GetType(Integer)), Integer())
    End Function

#End Region

#Region " 入力処理 "
    'ジェスチャーテキストのキーフック関連処理
    Private Sub NUDGrid_LostFocus(sender As System.Object, e As System.EventArgs) Handles NUDGrid.LostFocus
        ' Same default as the fallback in MG_Load.
        If NUDGrid.Text = "" Then NUDGrid.Value = 15
    End Sub

    Private Sub TextGes_GotFocus(sender As Object, e As EventArgs) Handles TextGes.GotFocus
        ' The keyboard hook runs only while this box has focus, so keys can be captured into it.
        instance.KeyboardHookStart()
    End Sub

    Private Sub TextGes_LostFocus(sender As Object, e As EventArgs) Handles TextGes.LostFocus
        instance.KeyboardHookStop()
    End Sub

    Private Sub TextGes_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextGes.TextChanged
        ' An empty box shows a hint in SeaGreen, which ButtonAdd_Click and the context menu treat
        ' as empty.
        If TextGes.Text = "" Then
            TextGes.ForeColor = Color.SeaGreen
            TextGes.Text = "矢印キーを入力して下さい"
        End If
    End Sub

    Private Sub TextKey_GotFocus(sender As Object, e As EventArgs) Handles TextKey.GotFocus
        instance.KeyboardHookStart()
    End Sub

    Private Sub TextKey_LostFocus(sender As Object, e As EventArgs) Handles TextKey.LostFocus
        instance.KeyboardHookStop()
    End Sub

    'キーアクションテキストのキーフック関連処理
    Private Sub TextFull_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextKey.TextChanged
        If TextKey.Text = "" Then
            TextKey.ForeColor = Color.SeaGreen
            ' The hint depends on whether keys are entered one at a time or held together.
            If CheckPlus.Checked = False Then
                TextKey.Text = "複数の場合は同時押しでキーを入力して下さい"
            Else
                TextKey.Text = "一つづつ順番にキーを入力して下さい"
            End If
        End If
    End Sub

    Private Sub CheckPlus_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckPlus.CheckedChanged
        ' Changing the mode discards any keys already entered and shows the matching hint.
        TextKey.ForeColor = Color.SeaGreen
        If CheckPlus.Checked = False Then
            TextKey.Text = "複数の場合は同時押しでキーを入力して下さい"
        Else
            TextKey.Text = "一つづつ順番にキーを入力して下さい"
        End If
    End Sub

    Private Sub ComboSP_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboSP.SelectedIndexChanged
        ' A built-in action chosen in ComboSP takes priority in ButtonAdd_Click, so key entry is
        ' disabled while it is set.
        If ComboSP.Text = "" Then
            TextKey.Enabled = True
        Else
            TextKey.Enabled = False
        End If
    End Sub

#End Region

#Region " メニュー処理 "

    Private Sub 削除ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        'リストビューかテキストボックスかの処理の違いを処理する
        If ContextMenuStrip1.SourceControl.Name = ListView1.Name Then
            'リストビューのアイテムを消去する
            For Each itm As ListViewItem In ListView1.SelectedItems
                ' Removes each selected registration from ListView1.
                itm.Remove()
            Next
        Else
            '指定されたテキストボックスを初期化する
            ContextMenuStrip1.SourceControl.Text = ""
            ' Clearing the text shows the hint again through TextChanged, and Reset clears the key
            ' capture state held by instance.
            instance.Reset()
        End If
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        '右クリックメニュー表示時のメニューテキスト編集状態の処理
        If ContextMenuStrip1.SourceControl.Name = ListView1.Name Then
            'リストビューを右クリックした時の処理
            If ListView1.SelectedItems.Count >= 1 Then
                ContextMenuStrip1.Enabled = True
            Else
                ' Deleting makes no sense with nothing selected, and likewise for a text box that
                ' only shows its hint.
                ContextMenuStrip1.Enabled = False 'リストビューに選択アイテムが無い時の処理
            End If
        Else
            '他の場合の処理
            If ContextMenuStrip1.SourceControl.ForeColor <> Color.SeaGreen Then
                ContextMenuStrip1.Enabled = True
            Else
                ContextMenuStrip1.Enabled = False
            End If
        End If
    End Sub

#End Region

End Class
