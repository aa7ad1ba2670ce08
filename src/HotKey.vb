''' <summary>
''' Registers system-wide hot keys on this control's window handle and runs an action when one is
''' pressed. NewHotKey parses each key text from a Form1.HotKeyInfo into modifier flags and a Keys
''' value, takes a new global atom as the id, registers it, and records the id with an action name
''' in HotID. WndProc matches the id in each WM_HOTKEY message against HotID and passes the name to
''' HotKeyMethods, which acts on Form1, ScreenCapture or MouseGesture. NewHotKey calls UnHotKey
''' first, so HotID holds only the latest set of registrations.
''' </summary>
Public Class HotKey
    Inherits Control

    <System.Runtime.InteropServices.DllImport("winmm.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto)> _
    Private Shared Function PlaySound(ByVal pszSound As String, ByVal hmod As IntPtr, ByVal fdwSound As Integer) As Boolean
    End Function

    Private Declare Function RegisterHotKey Lib "user32" (ByVal hwnd As System.IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Keys) As Integer

    Private Declare Function UnregisterHotKey Lib "user32" (ByVal hwnd As System.IntPtr, ByVal id As Integer) As Integer

    Private Declare Function GlobalAddAtom Lib "kernel32" Alias "GlobalAddAtomA" (ByVal lpString As String) As Int16

    Private Declare Function GlobalDeleteAtom Lib "kernel32" (ByVal nAtom As Int16) As Int16

    Private Const MOD_ALT As Integer = 1
    Private Const MOD_CONTROL As Integer = 2
    Private Const MOD_SHIFT As Integer = 4
    Private Const MOD_WIN As Integer = 8
    Private Const WM_HOTKEY As Integer = &H312

    Dim hotkeyID As Short
    ''' <summary>
    ''' Each entry is a String pair {atom id, action name}; WndProc and UnHotKey both read the id
    ''' back from index 0.
    ''' </summary>
    Dim HotID As New ArrayList

    Public Overridable Sub NewHotKey(ByVal HotInfo As Form1.HotKeyInfo)
        Dim modifiers As Integer
        ' Releases the previous registrations so that old ids leave HotID and stop being
        ' registered before the new set is made.
        UnHotKey()
        ' Pairs each key text with the tag that HotKeyMethods switches on.
        Dim ModList As New ArrayList
        ModList.Add(New String() {HotInfo.CapFull, "CapFull"})
        ModList.Add(New String() {HotInfo.CapActi, "CapActi"})
        ModList.Add(New String() {HotInfo.CBFocus, "CBFocus"})
        ModList.Add(New String() {HotInfo.ToolVie, "ToolVie"})
        ModList.Add(New String() {HotInfo.GesOnOf, "GesOnOf"})
        For Each ModKey As String() In ModList
            ' Flags are summed per entry, so they must start again from zero for each key.
            modifiers = 0
            Dim KeyCode As Keys = Nothing
            ' Text containing a plus, e.g. "Ctrl + Shift + A", becomes "Ctrl+Shift+A" and splits
            ' into three parts, giving modifiers 2 + 4 = 6. Unknown parts add nothing.
            If ModKey(0) Like "*+*" Then
                ModKey(0) = ModKey(0).Replace(" + ", "+")
                Dim parts As String() = ModKey(0).Split("+"c)
                For Each strKey As String In parts
                    Select Case strKey
                        Case "Alt"
                            modifiers += MOD_ALT
                        Case "Ctrl"
                            modifiers += MOD_CONTROL
                        Case "Shift"
                            modifiers += MOD_SHIFT
                        Case "Win"
                            modifiers += MOD_WIN
                    End Select
                Next
                ' Only the last part is the key; it passes through the Methods helpers to become a
                ' Keys value.
                parts(parts.Count - 1) = Methods.StrKeyReN(parts(parts.Count - 1))
                KeyCode = Methods.StrKeyToKey(parts(parts.Count - 1))
            Else
                modifiers = 0
                Dim aConv As New KeysConverter
                ' With no plus the whole text, such as "F5", is read as a single key and no
                ' modifiers are used.
                KeyCode = aConv.ConvertFromString(ModKey(0))
            End If
            ' For this exact bitwise Or of F3 and F17, three more ids share the same action name,
            ' so each of them triggers that action too.
            If KeyCode = (Keys.F3 Or Keys.F17) Then
                hotkeyID = GlobalAddAtom(Guid.NewGuid.ToString)
                HotID.Add(New String() {hotkeyID, ModKey(1)})
                RegisterHotKey(MyBase.Handle, hotkeyID, modifiers, (Keys.F3 Or Keys.F17))
                hotkeyID = GlobalAddAtom(Guid.NewGuid.ToString)
                HotID.Add(New String() {hotkeyID, ModKey(1)})
                RegisterHotKey(MyBase.Handle, hotkeyID, modifiers, (Keys.F2 Or Keys.F17))
                hotkeyID = GlobalAddAtom(Guid.NewGuid.ToString)
                HotID.Add(New String() {hotkeyID, ModKey(1)})
                RegisterHotKey(MyBase.Handle, hotkeyID, modifiers, (Keys.F6 Or Keys.F17))
            End If
            ' The atom from a fresh GUID string gives a distinct id for each registration.
            hotkeyID = GlobalAddAtom(Guid.NewGuid.ToString)
            HotID.Add(New String() {hotkeyID, ModKey(1)})
            RegisterHotKey(MyBase.Handle, hotkeyID, modifiers, KeyCode)
        Next
    End Sub

    ''' <summary>
    ''' Releases every id that NewHotKey registered, with its atom.
    ''' </summary>
    Public Sub UnHotKey()
        For Each Key As String() In HotID
            UnregisterHotKey(MyBase.Handle, CShort(Key(0)))
            GlobalDeleteAtom(Key(0))
        Next
        ' Emptying the list keeps WndProc from matching released ids.
        HotID.Clear()
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Base handling runs first, and then hot key messages are routed.
        MyBase.WndProc(m)

        If (m.Msg = WM_HOTKEY) Then
            For Each WName As String() In HotID
                ' WParam carries the registered id. Every entry with that id fires, so ids sharing
                ' a name run the same action.
                If m.WParam.ToInt32 = CInt(WName(0)) Then
                    HotKeyMethods(WName(1))
                End If
            Next
        End If
    End Sub

    Private Sub HotKeyMethods(ByVal HotName As String)
        Select Case HotName
            Case "CapFull"
                ScreenCapture.ScreenCap(Form1.CapInfo, True)
            Case "CapActi"
                ScreenCapture.ScreenCap(Form1.CapInfo, False)
            Case "CBFocus"
                Form1.Activate()
                Form1.ToolStripComboBox1.Focus()
            Case "ToolVie"
                Form1.Visible = Not Form1.Visible
            ' Unloads the gesture handling, flips the checkbox, and then plays a connect or
            ' disconnect sound to match the new checked state.
            Case "GesOnOf"
                MouseGesture.MG_UnLoad()
                MouseGesture.CheckMG.Checked = Not MouseGesture.CheckMG.Checked
                If MouseGesture.CheckMG.Checked Then
                    HotKey.PlaySound("DeviceConnect", IntPtr.Zero, 65538)
                Else
                    HotKey.PlaySound("DeviceDisconnect", IntPtr.Zero, 65538)
                End If
        End Select
    End Sub
End Class
