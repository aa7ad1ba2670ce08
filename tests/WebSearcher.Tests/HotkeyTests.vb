Imports System.Reflection
Imports System.Runtime.InteropServices
Imports Web_Searcher

''' <summary>
''' Hotkeys and gestures, fed as Windows would feed them: the hook procedures get nCode 0, the
''' message in wParam and a pointer to the hook structure in lParam; HotKey.WndProc gets WM_HOTKEY
''' with the id that the program registered. The Windows DLL stand-in logs what the program asks.
''' </summary>
<Collection("Program")>
Public Class HotkeyTests
    ''' <summary>
    ''' These are the Windows message numbers for key down, key up and the message that
    ''' RegisterHotKey makes its window receive.
    ''' </summary>
    Private Const WM_KEYDOWN = &H100, WM_KEYUP = &H101, WM_HOTKEY = &H312
    ''' <summary>
    ''' The program writes its Windows calls here when WEBSEARCHER_WINAPI_LOG names this file, as
    ''' StartLogged arranges.
    ''' </summary>
    Private Shared ReadOnly WinApiLog As String = Path.Combine(Dir, "winapi.log")

    ''' <summary>
    ''' Reads a private instance field, such as the form's hook object or the hotkey id table.
    ''' </summary>
    Private Shared Function Field(target As Object, name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(target)
    End Function

    ''' <summary>Sends a key press and release, or only one of them, through a form's keyboard hook.</summary>
    Private Shared Sub Key(form As Form, vk As Keys, Optional down As Boolean = True, Optional up As Boolean = True)
        ' The form's private hook object, whose KeybordHookProc is called as the low-level
        ' keyboard hook would call it.
        Dim hook = DirectCast(Field(form, "instance"), Methods)
        ' The press comes first, then the release, and the up and down flags drop one of them, so
        ' Combo can hold keys down across calls.
        For Each release In {False, True}
            If (release AndAlso Not up) OrElse (Not release AndAlso Not down) Then Continue For
            ' The hook reads the structure through lParam, so it is copied into unmanaged memory
            ' and freed once the call returns.
            Dim ptr = Marshal.AllocHGlobal(Marshal.SizeOf(GetType(Methods.KeyboardLLHookStruct)))
            ' Flags 128 is the low-level hook's key-up bit, and it is set only on the release.
            Marshal.StructureToPtr(New Methods.KeyboardLLHookStruct With {.vkCode = vk, .flags = If(release, 128, 0)}, ptr, False)
            ' The hook must answer 1, which tells Windows the key was handled and is not passed
            ' on.
            Assert.Equal(1, hook.KeybordHookProc(0, New IntPtr(If(release, WM_KEYUP, WM_KEYDOWN)), ptr))
            Marshal.FreeHGlobal(ptr)
        Next
    End Sub

    Private Shared Sub Combo(form As Form, ParamArray keys As Keys())
        ' All keys go down in the order given and come up in reverse, as a hand holding modifiers
        ' does: Ctrl, Shift, F down, then F, Shift, Ctrl up.
        For Each k In keys : Key(form, k, up:=False) : Next
        For Each k In keys.Reverse() : Key(form, k, down:=False) : Next
    End Sub

    Private Shared Sub Focus(c As Control)
        ' The form is activated before the box is focused, and the queue runs for 100 ms; the
        ' assert makes a lost focus fail here rather than as a wrong text later.
        c.FindForm().Activate()
        c.Focus()
        Pump(100)
        Assert.True(c.Focused)
    End Sub

    Private Shared Function Logged() As String()
        ' A missing log file means no logged call was made, and it reads as no lines.
        Return If(File.Exists(WinApiLog), File.ReadAllLines(WinApiLog), New String() {})
    End Function

    Private Shared Function StartLogged(Optional ini As String = "") As Form1
        ' The variable is set before Start so the program sees it when it begins logging, and the
        ' old log is deleted so only this start's calls are read.
        Environment.SetEnvironmentVariable("WEBSEARCHER_WINAPI_LOG", WinApiLog)
        File.Delete(WinApiLog)
        Return Host.Start(ini)
    End Function

    <Fact>
    Public Sub HotkeyBoxesTurnKeysIntoText()
        Dim f = Host.Start("")
        ' Opens the options window, which Forms.Options then returns as its default instance.
        f.オプションToolStripMenuItem.PerformClick()
        Dim o = Forms.Options
        o.TabControl1.SelectedTab = o.TabPage2
        Focus(o.TextFocus)
        ' Left Control and Left Shift read as the generic names Ctrl and Shift.
        Combo(o, Keys.LControlKey, Keys.LShiftKey, Keys.F)
        Assert.Equal("Ctrl + Shift + F", o.TextFocus.Text)
        Assert.Equal(SystemColors.WindowText, o.TextFocus.ForeColor)
        ' the minus and caret keys read as the names that a hotkey setting turns back into them
        Combo(o, Keys.LControlKey, Keys.OemMinus)
        Assert.Equal("Ctrl + -", o.TextFocus.Text)
        Combo(o, Keys.LControlKey, Keys.OemQuotes)
        Assert.Equal("Ctrl + ^", o.TextFocus.Text)
        ' A key without a modifier is no hotkey, so the box falls back to its prompt in sea green.
        Key(o, Keys.A)
        Assert.Equal("組合せたキーを押して下さい", o.TextFocus.Text)
        Assert.Equal(Color.SeaGreen, o.TextFocus.ForeColor)
        Focus(o.TextView)
        ' PrintScreen is accepted without a modifier.
        Key(o, Keys.PrintScreen)
        Assert.Equal("PrintScreen", o.TextView.Text)
        ' Makes the text box the menu's source control, so the delete item clears this box.
        OpenedOn(o.ContextMenuStrip1, o.TextView)
        o.削除ToolStripMenuItem.PerformClick()
        Assert.Equal("組合せたキーを押して下さい", o.TextView.Text)
        Assert.Equal(Color.SeaGreen, o.TextView.ForeColor)

        f.キャプToolStripMenuItem.PerformClick()
        Dim s = Forms.ScreenCapture
        Focus(s.TextActi)
        ' The right Alt key reads as Alt as well.
        Combo(s, Keys.RMenu, Keys.F11)
        Assert.Equal("Alt + F11", s.TextActi.Text)
        ' PrintScreen alone is allowed, and with a modifier it reads as any other key does
        Combo(s, Keys.LMenu, Keys.PrintScreen)
        Assert.Equal("Alt + PrintScreen", s.TextActi.Text)
    End Sub

    ''' <summary>What the stand-in logged, with each hotkey id replaced by its action's name.</summary>
    Private Shared Function Registered(f As Form1) As String()
        ' HotID holds {id, name} pairs, and each becomes "id=N " → "Name ". The trailing space
        ' keeps id=1 from matching the start of id=10, so a line with id=3, where HotID pairs 3
        ' with CBFocus, reads "RegisterHotKey CBFocus ...".
        Dim names = DirectCast(Field(f.myHotKey, "HotID"), ArrayList).Cast(Of String()).ToDictionary(Function(p) "id=" & p(0) & " ", Function(p) p(1) & " ")
        ' Only lines naming HotKey are kept, which covers both register and unregister. Each line
        ' gets a trailing space so an id at its end still matches its key, and Trim drops that
        ' space again.
        Return Logged().Where(Function(l) l.Contains("HotKey")).Select(Function(l) names.Aggregate(l & " ", Function(t, n) t.Replace(n.Key, n.Value)).Trim()).ToArray()
    End Function

    <Fact>
    Public Sub HotkeysAreRegisteredAgainOnEachOK()
        Dim f = StartLogged()
        ' Modifiers add up as RegisterHotKey takes them (Alt 1, Ctrl 2, Shift 4, Win 8), and vk is
        ' the virtual-key code. CBFocus's 6 and 70 are Ctrl + Shift + F, and an unset key
        ' registers as 0 and 0.
        Assert.Equal({"RegisterHotKey CapFull modifiers=0 vk=44", "RegisterHotKey CapActi modifiers=1 vk=44", "RegisterHotKey CBFocus modifiers=6 vk=70",
                      "RegisterHotKey ToolVie modifiers=0 vk=0", "RegisterHotKey GesOnOf modifiers=0 vk=0"}, Registered(f))
        ' The second word of each line is its "id=N" before names are put in, kept here to match
        ' the releases.
        Dim earlier = Logged().Select(Function(l) l.Split(" "c)(1)).ToArray()
        f.オプションToolStripMenuItem.PerformClick()
        Dim o = Forms.Options
        o.TabControl1.SelectedTab = o.TabPage2
        ' With no view hotkey set, the box opens on its prompt.
        Assert.Equal("組合せたキーを押して下さい", o.TextView.Text)
        o.TextFocus.Text = "Alt + Win + ;"
        o.TextView.Text = "Ctrl + V"
        o.TextGes.Text = "Shift + 変換"
        ' A typed combination leaves a box in the window text colour, so these two boxes are made
        ' to look typed rather than on the prompt.
        o.TextView.ForeColor = SystemColors.WindowText
        o.TextGes.ForeColor = SystemColors.WindowText
        File.Delete(WinApiLog)
        o.ButtHotOK.PerformClick()
        ' the earlier registrations are released first
        Assert.Equal(earlier.Select(Function(id) "UnregisterHotKey " & id).ToArray(), Logged().Take(5).ToArray())
        ' Alt + Win gives 1 + 8 = 9, and Ctrl + V gives 2 with V's code 86. Skip(5) passes the
        ' five releases checked above.
        Assert.Equal({"RegisterHotKey CapFull modifiers=0 vk=44", "RegisterHotKey CapActi modifiers=1 vk=44", "RegisterHotKey CBFocus modifiers=9 vk=187",
                      "RegisterHotKey ToolVie modifiers=2 vk=86", "RegisterHotKey GesOnOf modifiers=4 vk=28"}, Registered(f).Skip(5).ToArray())
        ' each box is applied on its own: one on its prompt gives "None", the others their text
        o.TextFocus.Text = "Ctrl + Shift + G"
        ' Empty boxes register as modifiers 0 and vk 0, as an unset key does.
        o.TextView.Text = ""
        o.TextGes.Text = ""
        File.Delete(WinApiLog)
        o.ButtHotOK.PerformClick()
        ' Skip(7) passes the five releases and the two unchanged capture registrations.
        Assert.Equal({"RegisterHotKey CBFocus modifiers=6 vk=71", "RegisterHotKey ToolVie modifiers=0 vk=0", "RegisterHotKey GesOnOf modifiers=0 vk=0"}, Registered(f).Skip(7).ToArray())

        f.キャプToolStripMenuItem.PerformClick()
        Dim s = Forms.ScreenCapture
        s.TextFull.Text = "Ctrl + P"
        ' The capture window's own OK applies both capture boxes, and the empty one is stored as
        ' None.
        s.TextActi.Text = ""
        File.Delete(WinApiLog)
        s.ButtonOK.PerformClick()
        Assert.Equal({"None", "Ctrl + P"}, {f.HotInfo.CapActi, f.HotInfo.CapFull})
        ' Ctrl + P gives 2 with P's code 80. Take(2) keeps the two capture registrations that
        ' follow the five releases.
        Assert.Equal({"RegisterHotKey CapFull modifiers=2 vk=80", "RegisterHotKey CapActi modifiers=0 vk=0"}, Registered(f).Skip(5).Take(2).ToArray())
    End Sub

    <Fact>
    Public Sub HotkeysRunTheirActions()
        ' Start turns these bare line feeds into CRLF before writing Setting.ini.
        Dim f = StartLogged("[ホット]" & vbLf & "表示切替=Ctrl + Shift + V" & vbLf & "ジェスチャー=Ctrl + Shift + G")
        ' Maps each action name to the id it was registered with.
        Dim ids = DirectCast(Field(f.myHotKey, "HotID"), ArrayList).Cast(Of String()).ToDictionary(Function(p) p(1), Function(p) New IntPtr(CInt(p(0))))
        Dim press = Sub(action As String)
                        ' WM_HOTKEY carries the id in wParam, and WndProc is not public, so it is
                        ' reached through reflection on the hotkey window.
                        Dim m = Message.Create(f.myHotKey.Handle, WM_HOTKEY, ids(action), IntPtr.Zero)
                        GetType(HotKey).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.myHotKey, {m})
                        Pump(100)
                    End Sub
        ' the capture keys call the capture, which makes its default folder when none is set
        For Each action In {"CapFull", "CapActi"}
            ' The folder is removed before each press, so finding it afterwards proves the capture
            ' ran.
            If Directory.Exists(Path.Combine(Dir, "ScreenCapture")) Then Directory.Delete(Path.Combine(Dir, "ScreenCapture"), True)
            Threading.Thread.Sleep(150)
            press(action)
            Assert.True(Directory.Exists(Path.Combine(Dir, "ScreenCapture")))
        Next

        ' The view key toggles Form1, hiding it on the first press and showing it on the second.
        press("ToolVie")
        Assert.False(f.Visible)
        press("ToolVie")
        Assert.True(f.Visible)
        ' Focus starts on the toolbar, so the combo box's focus afterwards can only come from the
        ' key.
        f.Activate()
        f.ToolStrip1.Focus()
        press("CBFocus")
        Assert.True(f.ToolStripComboBox1.Focused)

        ' The gesture key toggles the gesture check box, and on and off each play their own sound.
        press("GesOnOf")
        Assert.True(Forms.MouseGesture.CheckMG.Checked)
        press("GesOnOf")
        Assert.False(Forms.MouseGesture.CheckMG.Checked)
        Assert.Equal({"PlaySound DeviceConnect flags=65538", "PlaySound DeviceDisconnect flags=65538"}, Logged().Where(Function(l) l.StartsWith("PlaySound")).ToArray())
    End Sub

    <Fact>
    Public Sub GesturesAreRegisteredFromArrowsAndKeys()
        Dim f = Host.Start("")
        f.マウスToolStripMenuItem.PerformClick()
        Dim mg = Forms.MouseGesture
        mg.ButtonAdd.PerformClick()
        Focus(mg.TextGes)
        ' The two Up presses are kept once and NumPad2 counts as down, giving ↑→↓.
        For Each k In {Keys.Up, Keys.Up, Keys.Right, Keys.NumPad2}
            Key(mg, k)
        Next
        Assert.Equal("↑→↓", mg.TextGes.Text)
        mg.ButtonAdd.PerformClick()
        Focus(mg.TextKey)
        Combo(mg, Keys.LControlKey, Keys.C)
        ' Unlike the options boxes, this box keeps the key names as they are, and the item's Tag
        ' below keeps their codes.
        Assert.Equal("LControlKey + C", mg.TextKey.Text)
        mg.ButtonAd.PerformClick()
        Assert.Equal({"↑→↓", "LControlKey + C", "部分"}, mg.ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
        Assert.Equal({CInt(Keys.LControlKey), CInt(Keys.C)}, CType(mg.ListView1.Items(0).SubItems(1).Tag, Integer()))

        ' one key at a time with CheckPlus
        mg.CheckPlus.Checked = True
        ' Each key is pressed and released before the next, yet both land in one combination.
        Key(mg, Keys.LMenu)
        Key(mg, Keys.Tab)
        Assert.Equal("LMenu + Tab", mg.TextKey.Text)
        Focus(mg.TextGes)
        Key(mg, Keys.Left)
        mg.ButtonAdd.PerformClick()
        Assert.Equal({"←", "LMenu + Tab", "完全"}, mg.ListView1.Items(1).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())

        Key(mg, Keys.Left)
        mg.ComboSP.SelectedIndex = 0
        mg.ButtonAd.PerformClick()
        Focus(mg.TextGes)
        Key(mg, Keys.Down)
        mg.ButtonAdd.PerformClick()
        ' Messages keeps each answered box in order, and only these three were shown across all
        ' the clicks above.
        Assert.Equal({"ジェスチャー方向を設定して下さい", "キー入力を設定して下さい。", "同一のジェスチャーが既に登録されてます。"}, Messages.ToArray())
        Assert.Equal("ツールバー表示切替", mg.ListView1.Items(2).SubItems(1).Tag)
        ' a refused partial registration leaves no partial mode behind
        Assert.Equal("完全", mg.ListView1.Items(2).SubItems(2).Text)

        ' Both selected rows go in one delete, leaving only the ← row.
        mg.ListView1.Items(0).Selected = True
        mg.ListView1.Items(2).Selected = True
        OpenedOn(mg.ContextMenuStrip1, mg.ListView1)
        mg.削除ToolStripMenuItem.PerformClick()
        Assert.Equal({"←"}, mg.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
    End Sub

    <Fact>
    Public Sub GesturesAreRecognisedAndRun()
        Dim f = StartLogged("[ジェスチャー]
設定=True
方向=True
感度=20
ジェスチャー1=↓→
アクション1=ツールバー表示切替
一致1=完全
ジェスチャー2=←
アクション2=Ctrl + Z
一致2=部分
ジェスチャー3=→←→
アクション3=Win + D
一致3=完全")
        Dim mg = Forms.MouseGesture
        ' Win + D from the setting is kept as the codes of left Win and D.
        Assert.Equal({CInt(Keys.LWin), CInt(Keys.D)}, CType(mg.ListView1.Items(2).SubItems(1).Tag, Integer()))
        ' outside the program's windows the hook is installed
        MoveTo(900, 600)
        ' Gives the gesture timer time to see the pointer outside the windows.
        Pump(400)
        Assert.True(mg.GestureFlag)
        ' Text set beforehand shows that the box gets it back once a gesture ends.
        f.ToolStripComboBox1.Text = "typed"
        ' Calls the mouse hook as Windows would, with no structure in lParam. An answer of 1 means
        ' the button message is held back.
        Dim button = Sub(message As Integer) Assert.Equal(1, mg.MouseHookProc(0, New IntPtr(message), IntPtr.Zero))

        button(MouseGesture.WM_RBUTTONDOWN)
        MoveTo(900, 660)
        ' While the button is held, the combo box shows the gesture so far; the 60-pixel drop is
        ' beyond the sensitivity of 20.
        Assert.Equal("入力中 ↓", f.ToolStripComboBox1.Text)
        MoveTo(960, 665)
        ' The pointer moved 60 right and 5 down, which adds →. ↓→ fully matches gesture 1, so the
        ' toolbar is hidden and the typed text returns.
        button(MouseGesture.WM_RBUTTONUP)
        Assert.False(f.Visible)
        Assert.Equal("typed", f.ToolStripComboBox1.Text)

        ' a partial match: "←" inside "↑←↓" sends Ctrl + Z
        button(MouseGesture.WM_RBUTTONDOWN)
        ' From (960, 665) the pointer goes up to 600, left to 900 and down to 660, giving ↑←↓,
        ' which contains the partial gesture ←.
        MoveTo(960, 600)
        MoveTo(900, 600)
        MoveTo(900, 660)
        button(MouseGesture.WM_RBUTTONUP)
        ' Codes 162 and 90 are left Control and Z, and flags 2 marks a key release, so both keys
        ' go down and then both come up.
        Assert.Equal({"keybd_event vk=162 scan=0 flags=0", "keybd_event vk=90 scan=0 flags=0", "keybd_event vk=162 scan=0 flags=2", "keybd_event vk=90 scan=0 flags=2"},
                     Logged().Where(Function(l) l.StartsWith("keybd_event")).ToArray())
        ' Form1 stays hidden, since Ctrl + Z does not toggle the toolbar.
        Assert.False(f.Visible)

        ' a right click without movement is passed on
        button(MouseGesture.WM_RBUTTONDOWN)
        ' A click without a gesture is replayed as right button down (flags 8) and right button up
        ' (flags 16).
        button(MouseGesture.WM_RBUTTONUP)
        Assert.Equal({"mouse_event flags=8 dx=0 dy=0 buttons=0", "mouse_event flags=16 dx=0 dy=0 buttons=0"},
                     Logged().Where(Function(l) l.StartsWith("mouse_event")).ToArray())
        Assert.Equal("typed", f.ToolStripComboBox1.Text)
        ' A negative nCode is not handled, and the hook answers 0.
        Assert.Equal(0, mg.MouseHookProc(-1, New IntPtr(MouseGesture.WM_RBUTTONDOWN), IntPtr.Zero))
    End Sub
End Class
