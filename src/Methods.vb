' Installs a system-wide low-level keyboard hook and turns each key event into a display string,
' such as "Ctrl + A", written into whichever settings text box has focus. KeyboardHookStart
' registers KeybordHookProc, which hands events for the gesture form's two boxes to KeybordHookGes
' or HookArrow and handles every other box itself. Three ArrayLists carry the keys still held
' between callbacks, and Reset empties them. The shared helpers convert between Keys values, the
' labels shown here and names KeysConverter can parse.
Imports System.Runtime.InteropServices

Public Class Methods
    ''' <summary>
    ''' The returned hook handle is kept as an Integer, and zero means registration failed.
    ''' </summary>
    Public Declare Auto Function SetWindowsHookEx Lib "User32.dll" Alias "SetWindowsHookEx" _
        (ByVal idHook As Integer, _
        ByVal HookProc As CallBack, _
        ByVal hInstance As IntPtr, _
        ByVal wParam As Integer) As Integer

    Public Declare Auto Function GetModuleHandle Lib "kernel32.dll" Alias "GetModuleHandle" _
        (ByVal lpModuleName As String) As IntPtr

    Public Declare Auto Function CallNextHookEx Lib "User32.dll" Alias "CallNextHookEx" _
        (ByVal idHook As Integer, _
        ByVal nCode As Integer, _
        ByVal wParam As IntPtr, _
        ByVal lParam As IntPtr) As Integer

    ''' <summary>
    ''' Filled from lParam by Marshal.PtrToStructure in declared field order; only vkCode and flags
    ''' are read.
    ''' </summary>
    Public Structure KeyboardLLHookStruct
        Public vkCode As Integer
        Public scanCode As Integer
        Public flags As Integer
        Public time As Integer
        Public dwExtraInfo As Integer
    End Structure

    Public Delegate Function CallBack(ByVal nCode As Integer, _
                                      ByVal wParam As IntPtr, _
                                      ByVal lParam As IntPtr) As Integer

    Public Declare Auto Function UnhookWindowsHookEx Lib "User32.dll" Alias "UnhookWindowsHookEx" _
        (ByVal idHook As Integer) As Boolean

    Public Const WH_KEYBOARD_LL As Integer = 13
    Public hHook As Integer = 0
    ''' <summary>
    ''' Held in a field so the delegate stays reachable while native code calls it; a local delegate
    ''' could be collected and the callback would then fail.
    ''' </summary>
    Private hookproc As Methods.CallBack
    ''' <summary>
    ''' Non-modifier keys currently down, in press order; Remove before Add keeps each name at most
    ''' once.
    ''' </summary>
    Private KeyAL As New ArrayList
    ''' <summary>
    ''' Modifier names (Shift, Ctrl, Alt, Win) currently down, ordered by latest press.
    ''' </summary>
    Private SyuAL As New ArrayList
    ''' <summary>
    ''' Target box, reassigned by focus on each event and kept from the previous event when no
    ''' listed box has focus.
    ''' </summary>
    Private TextC As TextBox
    ''' <summary>
    ''' Keys held while the gesture key box has focus.
    ''' </summary>
    Private KeysAL As New ArrayList

    Public Sub KeyboardHookStart()
        hookproc = New CallBack(AddressOf KeybordHookProc)

        ' A thread id of 0 makes the low-level hook receive keyboard input from all threads.
        hHook = SetWindowsHookEx(WH_KEYBOARD_LL, _
                                 hookproc, _
                                 GetModuleHandle(Process. _
                                                 GetCurrentProcess(). _
                                                 MainModule. _
                                                 ModuleName), _
                                 0)

        ' On failure hHook stays 0 and only an error message is shown.
        If hHook.Equals(0) Then
            MsgBox("エラーが起きました。解決しない場合は再起動して下さい。")
        End If
    End Sub

    Public Sub KeyboardHookStop()
        'SetWindowsHookExで設定されたフックを解除する
        UnhookWindowsHookEx(hHook)
    End Sub

    Public Sub Reset()
        KeyAL.Clear()
        SyuAL.Clear()
        KeysAL.Clear()
    End Sub

    ''' <summary>
    ''' The gesture boxes are tested before nCode, and both return 1, which keeps the event from
    ''' reaching other hooks and windows. Otherwise negative nCode passes the event on, and every
    ''' handled event also returns 1.
    ''' </summary>
    Public Function KeybordHookProc(ByVal nCode As Integer, _
                                    ByVal wParam As IntPtr, _
                                    ByVal lParam As IntPtr) As Integer
        If MouseGesture.TextKey.Focused = True Then
            TextC = MouseGesture.TextKey
            KeybordHookGes(nCode, wParam, lParam)
            Return 1
        ElseIf MouseGesture.TextGes.Focused = True Then
            HookArrow(nCode, wParam, lParam)
            Return 1
        End If

        If nCode < 0 Then
            'nCodeが負の時はそのまま次へ
            Return Methods.CallNextHookEx( _
                             hHook, _
                             nCode, _
                             wParam, _
                             lParam)
        End If

        'lParamをKBDLLHOOKSTRUCT構造体に変換
        Dim kbhs As KeyboardLLHookStruct = New KeyboardLLHookStruct()
        kbhs = DirectCast(Marshal.PtrToStructure(lParam, kbhs.GetType()), _
            KeyboardLLHookStruct)

        Dim KeyS As String
        ' Chooses the output box among the screen-capture and options boxes.
        If ScreenCapture.TextFull.Focused = True Then
            TextC = ScreenCapture.TextFull
        ElseIf ScreenCapture.TextActi.Focused = True Then
            TextC = ScreenCapture.TextActi
        ElseIf Options.TextFocus.Focused = True Then
            TextC = Options.TextFocus
        ElseIf Options.TextView.Focused = True Then
            TextC = Options.TextView
        ElseIf Options.TextGes.Focused = True Then
            TextC = Options.TextGes
        End If
        ' KeyCodeTo gives the default label, then the Select overrides the IME codes and collapses
        ' left/right modifiers, so LShiftKey and RShiftKey both become "Shift".
        KeyS = KeyCodeTo(CType(kbhs.vkCode, Keys))
        Select Case kbhs.vkCode
            Case 244
                KeyS = "半角/全角"
            Case 240
                KeyS = "CapsLock"
            Case 242
                KeyS = "カタカナひらがな"
            Case 245
                KeyS = "カタカナひらがな"
            Case 241
                KeyS = "カタカナひらがな"
            Case System.Windows.Forms.Keys.IMEConvert
                KeyS = "変換"
            Case System.Windows.Forms.Keys.IMENonconvert
                KeyS = "無変換"
            Case System.Windows.Forms.Keys.LShiftKey
                KeyS = "Shift"
            Case System.Windows.Forms.Keys.RShiftKey
                KeyS = "Shift"
            Case System.Windows.Forms.Keys.RControlKey
                KeyS = "Ctrl"
            Case System.Windows.Forms.Keys.LControlKey
                KeyS = "Ctrl"
            Case System.Windows.Forms.Keys.LMenu
                KeyS = "Alt"
            Case System.Windows.Forms.Keys.RMenu
                KeyS = "Alt"
            Case System.Windows.Forms.Keys.LWin
                KeyS = "Win"
            Case Else : Exit Select
        End Select

        ' Syushu lists names purged from KeyAL on key up; Soushu lists the modifier names routed
        ' into SyuAL.
        Dim Syushu As Object() = {"半角/全角", "CapsLock", "カタカナひらがな", "変換", "無変換", "Attn"}
        Dim Soushu As Object() = {"Shift", "Ctrl", "Alt", "Win"}

        ' A flags value below 100 is treated as key down, anything else as key up.
        Select Case kbhs.flags
            Case Is < 100 'Key down
                Dim Key, Syu As String
                TextC.ForeColor = SystemColors.WindowText


                ' A modifier press moves its name to the end of SyuAL and redraws without touching
                ' KeyAL: with KeyAL {"A"}, pressing Ctrl shows "Ctrl + A"; with KeyAL empty the
                ' box is cleared.
                For Each Sc As String In Soushu
                    If KeyS = Sc Then
                        SyuAL.Remove(KeyS)
                        SyuAL.Add(KeyS)

                        Key = String.Join(" + ", CType(KeyAL.ToArray(GetType(String)), String()))
                        Syu = String.Join(" + ", CType(SyuAL.ToArray(GetType(String)), String()))
                        If Key = "" Then
                            TextC.Text = ""
                        ElseIf Syu = "" Then
                            TextC.Text = Key
                        Else
                            TextC.Text = Syu & " + " & Key
                        End If
                        Return 1
                    End If
                Next
                ' Only the newest non-modifier is shown: SyuAL {"Ctrl","Shift"} plus B gives "Ctrl
                ' + Shift + B". Without a modifier the box is cleared, except PrintScreen, which
                ' is shown alone.
                KeyAL.Remove(KeyS)
                KeyAL.Add(KeyS)
                Key = KeyAL.Item(KeyAL.Count - 1)
                Syu = String.Join(" + ", CType(SyuAL.ToArray(GetType(String)), String()))
                If Key = "" Then
                    TextC.Text = Syu
                ElseIf Key = "PrintScreen" And Syu = "" Then
                    TextC.Text = "PrintScreen"
                    Return 1
                Else
                    If Syu = "" Then
                        TextC.Text = ""
                    Else
                        TextC.Text = Syu & " + " & Key
                    End If

                End If
            ' Text is not redrawn on key up. Releasing a modifier removes it from SyuAL and every
            ' Syushu name from KeyAL, keeping other held keys; releasing any other key removes it
            ' and all Syushu names from KeyAL.
            Case Else 'Key up

                For Each Sk As String In Syushu
                    If KeyS <> Sk Then
                        For Each Ss As String In Soushu
                            If KeyS = Ss Then
                                For Each Sl As Object In Syushu
                                    KeyAL.Remove(Sl)
                                Next
                                SyuAL.Remove(KeyS)
                                Return 1
                            End If
                        Next
                        KeyAL.Remove(Sk)
                        KeyAL.Remove(KeyS)
                    End If
                Next
        End Select


        Return 1
    End Function

    ''' <summary>
    ''' Gesture-box variant with its own KeysAL; it skips the nCode check and does not collapse
    ''' left/right modifiers, so LShiftKey stays "LShiftKey".
    ''' </summary>
    Public Function KeybordHookGes(ByVal nCode As Integer, _
                               ByVal wParam As IntPtr, _
                               ByVal lParam As IntPtr) As Integer

        'lParamをKBDLLHOOKSTRUCT構造体に変換
        Dim kbhs As KeyboardLLHookStruct = New KeyboardLLHookStruct()
        kbhs = DirectCast(Marshal.PtrToStructure(lParam, kbhs.GetType()), _
            KeyboardLLHookStruct)

        Dim KeyS As String
        TextC = MouseGesture.TextKey
        KeyS = KeyCodeTo(kbhs.vkCode)
        Select Case kbhs.vkCode
            Case 244
                KeyS = "半角/全角"
            Case 240
                KeyS = "CapsLock"
            Case 242
                KeyS = "カタカナひらがな"
            Case 245
                KeyS = "カタカナひらがな"
            Case 241
                KeyS = "カタカナひらがな"
            Case System.Windows.Forms.Keys.IMEConvert
                KeyS = "変換"
            Case System.Windows.Forms.Keys.IMENonconvert
                KeyS = "無変換"
            Case Else : Exit Select
        End Select

        Dim Syushu As Object() = {"半角/全角", "CapsLock", "カタカナひらがな", "変換", "無変換", "Attn"}
        ' Key-up events jump to the cleanup at f.
        If kbhs.flags >= 100 Then GoTo f

        TextC.ForeColor = SystemColors.WindowText
        KeysAL.Remove(KeyS)
        KeysAL.Add(KeyS)

        ' With CheckPlus checked, presses accumulate in the text, so A then B gives "A + B", but
        ' text matching "一つ*" is replaced by the key; unchecked, the box shows all keys currently
        ' held.
        If MouseGesture.CheckPlus.Checked = True Then
            If TextC.Text Like "一つ*" Then
                TextC.Text = KeyS
            Else
                TextC.Text += " + " & KeyS
                TextC.SelectionStart = TextC.Text.Length
            End If
        Else
            TextC.Text = String.Join(" + ", CType(KeysAL.ToArray(GetType(String)), String()))
        End If

        Return 1
f:
        ' Same purge as the key-up path in KeybordHookProc: removes the released key and every
        ' Syushu name.
        For Each Sk As String In Syushu
            If KeyS <> Sk Then
                KeysAL.Remove(Sk)
                KeysAL.Remove(KeyS)
            End If
        Next
        Return 1
    End Function


    ''' <summary>
    ''' Maps arrows and numpad 4/8/6/2 to arrow characters, and any other key to an empty string.
    ''' Flags are not read, so key up appends the arrow a second time.
    ''' </summary>
    Public Function HookArrow(ByVal nCode As Integer, _
                              ByVal wParam As IntPtr, _
                              ByVal lParam As IntPtr) As Boolean
        Dim ArS As String
        Dim kbhs As KeyboardLLHookStruct = New KeyboardLLHookStruct()
        kbhs = DirectCast(Marshal.PtrToStructure(lParam, kbhs.GetType()), _
            KeyboardLLHookStruct)
        ArS = String.Empty
        TextC = MouseGesture.TextGes

        Select Case kbhs.vkCode
            Case Keys.Left, Keys.NumPad4
                ArS = "←"

            Case Keys.Up, Keys.NumPad8
                ArS = "↑"

            Case Keys.Right, Keys.NumPad6
                ArS = "→"

            Case Keys.Down, Keys.NumPad2
                ArS = "↓"

        End Select

        ' A SeaGreen foreground marks text to be replaced: the first arrow overwrites it and
        ' restores the normal color; otherwise arrows append.
        If TextC.ForeColor = Color.SeaGreen Then
            TextC.ForeColor = SystemColors.WindowText
            TextC.Text = ArS
        Else
            TextC.Text &= ArS
        End If

        ' Drops the last character when it repeats the one before, so one direction never appears
        ' twice in a row: key down then up on Left gives "←←", trimmed to "←", and "←↑↑" becomes
        ' "←↑".
        If TextC.Text.Length > 0 Then
            Dim ArU As String = TextC.Text.Substring(TextC.Text.Length - 1)
            If TextC.Text Like "*" & ArU & ArU Then TextC.Text = TextC.Text.Remove(TextC.Text.Length - 1)
        End If
        TextC.SelectionStart = TextC.Text.Length

        Return True
    End Function
    ''' <summary>
    ''' Listed Oem keys get single-character labels; anything else falls back to the enum name, e.g.
    ''' Keys.A gives "A" and Keys.Oemplus gives ";".
    ''' </summary>
    Public Shared Function KeyCodeTo(ByVal KeyC As Keys) As String
        Select Case KeyC
            Case Keys.Enter
                Return "Enter"
            Case Keys.OemSemicolon
                Return ":"
            Case Keys.OemQuestion
                Return "/"
            Case Keys.Oemplus
                Return ";"
            Case Keys.Oemcomma
                Return "<"
            Case Keys.OemMinus
                Return "-"
            Case Keys.OemPeriod
                Return ">"
            Case Keys.Oemtilde
                Return "@"
            Case Keys.OemPipe
                Return "\"
            Case Keys.OemCloseBrackets
                Return "]"
            Case Keys.OemOpenBrackets
                Return "["
            Case Keys.OemQuotes
                Return "^"
            Case Keys.OemBackslash
                Return "_"
        End Select
        Return KeyC.ToString
    End Function
    ''' <summary>
    ''' Reverses KeyCodeTo's character labels into names KeysConverter can parse; Oem1, Oem7, Oem5
    ''' and Oem6 are enum aliases of OemSemicolon, OemQuotes, OemPipe and OemCloseBrackets. Unlisted
    ''' names, including "Enter", are returned unchanged.
    ''' </summary>
    Public Shared Function StrKeyReN(ByRef KeyName As String) As String
        Select Case KeyName
            Case ":"
                Return "Oem1"
            Case "/"
                Return "OemQuestion"
            Case ";"
                Return "Oemplus"
            Case "<"
                Return "Oemcomma"
            Case "^"
                Return "Oem7"
            Case ">"
                Return "OemPeriod"
            Case "@"
                Return "Oemtilde"
            Case "\"
                Return "Oem5"
            Case "]"
                Return "Oem6"
            Case "["
                Return "OemOpenBrackets"
            Case "-"
                Return "OemMinus"
            Case "_"
                Return "OemBackslash"
            Case Else
                Return KeyName
        End Select
    End Function
    ''' <summary>
    ''' The IME labels reverse the codes KeybordHookProc assigns, except that "カタカナひらがな" always
    ''' yields 242 although three codes produce that label. Other names go through KeysConverter.
    ''' </summary>
    Public Shared Function StrKeyToKey(ByRef KeyName As String) As Keys
        Dim SK As Keys
        Select Case KeyName
            Case "半角/全角"
                SK = CType(244, Keys)
            Case "CapsLock"
                SK = CType(240, Keys)
            Case "カタカナひらがな"
                SK = CType(242, Keys)
            Case "変換"
                SK = Keys.IMEConvert
            Case "無変換"
                SK = Keys.IMENonconvert
            Case "Attn"
                SK = CType(245, Keys)
            Case Else
                Dim c As New KeysConverter()
                SK = CType(c.ConvertFromString(KeyName), Keys)
        End Select
        Return SK
    End Function

    ''' <summary>
    ''' Like StrKeyToKey but also accepts "Win". Parsed modifier flags are then swapped for
    ''' left-hand key codes: "Ctrl" parses to Keys.Control, whose name "Control" becomes
    ''' LControlKey.
    ''' </summary>
    Public Shared Function StrKeyToVK(ByRef KeyName As String) As Integer
        Dim SK As Keys
        Select Case KeyName
            Case "半角/全角"
                SK = CType(244, Keys)
            Case "CapsLock"
                SK = CType(240, Keys)
            Case "カタカナひらがな"
                SK = CType(242, Keys)
            Case "変換"
                SK = Keys.IMEConvert
            Case "無変換"
                SK = Keys.IMENonconvert
            Case "Attn"
                SK = CType(245, Keys)
            Case "Win"
                SK = Keys.LWin
            Case Else
                Dim c As New KeysConverter()
                SK = CType(c.ConvertFromString(KeyName), Keys)
        End Select
        Select Case SK.ToString
            Case "Shift"
                SK = Keys.LShiftKey
            Case "Alt"
                SK = Keys.LMenu
            Case "Control"
                SK = Keys.LControlKey
            Case "Win"
                SK = Keys.LWin
        End Select
        Return SK
    End Function
End Class
