Imports System.Reflection
Imports System.Threading

''' <summary>
''' Starts the program's forms as the program joins them (its default instances), from a Setting.ini
''' that a test writes beside the runner, and answers the message boxes that the program shows.
''' </summary>
Friend Module Host

    ''' <summary>What the next message boxes are answered with.</summary>
    Public Answer As DialogResult = DialogResult.OK
    ''' <summary>The texts of the message boxes answered since the last Start.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>What the next common dialog picks: a file or folder path, or a colour; Nothing cancels it.</summary>
    Public Choice As Object
    Private ReadOnly Answerer As New Threading.Timer(AddressOf AnswerBoxes, Nothing, 50, 50)
    Private ReadOnly DialogSeen As New Dictionary(Of Form, Date)

    Public ReadOnly Property Forms As Web_Searcher.My.MyProject.MyForms
        Get
            Return Web_Searcher.My.MyProject.Forms
        End Get
    End Property

    Public ReadOnly Property Dir As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    Public ReadOnly Property Browser As String
        Get
            Return Path.Combine(Dir, "browser.sh")
        End Get
    End Property

    ''' <summary>Writes Setting.ini, drops the forms of an earlier start and loads Form1.</summary>
    Public Function Start(ini As String, Optional icons As String() = Nothing) As Web_Searcher.Form1
        CloseAll()
        If Directory.Exists(Path.Combine(Dir, "favicon")) Then Directory.Delete(Path.Combine(Dir, "favicon"), True)
        Directory.CreateDirectory(Path.Combine(Dir, "favicon"))
        For Each name As String In If(icons, New String() {})
            Using b As New Bitmap(16, 16)
                b.SetPixel(0, 0, Color.Red)
                b.Save(Path.Combine(Dir, "favicon", name), Imaging.ImageFormat.Png)
            End Using
        Next
        File.Delete(Path.Combine(Dir, "browser.log"))
        File.WriteAllText(Path.Combine(Dir, "Setting.ini"), ini.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf))
        SyncLock Messages
            Messages.Clear()
        End SyncLock
        Answer = DialogResult.OK
        Choice = Nothing
        Dim f = Forms.Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>The lines that the browser stand-in logged, waiting a while for the first.</summary>
    Public Function BrowserLog(Optional lines As Integer = 1) As String()
        Dim logPath = Path.Combine(Dir, "browser.log")
        For i = 1 To 100
            If File.Exists(logPath) AndAlso File.ReadAllLines(logPath).Length >= lines Then Exit For
            Thread.Sleep(50)
        Next
        Return If(File.Exists(logPath), File.ReadAllLines(logPath), New String() {})
    End Function

    ''' <summary>Calls a form's own (private) event handler, as the control's event would.</summary>
    Public Sub Raise(target As Object, handler As String, ParamArray args As Object())
        target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Sub

    ''' <summary>Clicks an item with a real mouse button (1 left, 2 middle) through xdotool.</summary>
    Public Sub Click(item As ToolStripItem, Optional button As Integer = 1)
        Dim b = item.Bounds
        Dim p = item.Owner.PointToScreen(New Point(b.X + b.Width \ 2, b.Y + b.Height \ 2))
        Using x = Process.Start("xdotool", $"mousemove {p.X} {p.Y} click {button}")
            x.WaitForExit()
        End Using
        Pump()
    End Sub

    ''' <summary>Moves the real pointer and lets the forms (and the gesture timer) see it.</summary>
    Public Sub MoveTo(x As Integer, y As Integer)
        Using p = Process.Start("xdotool", $"mousemove {x} {y}")
            p.WaitForExit()
        End Using
        Pump(150)
    End Sub

    ''' <summary>Marks a context menu as opened on a control, as a right click on it does (Mono's text
    ''' boxes show a menu of their own instead).</summary>
    Public Sub OpenedOn(menu As ContextMenuStrip, c As Control)
        GetType(ContextMenuStrip).GetMethod("SetSourceControl", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(menu, {c})
    End Sub

    ''' <summary>Lets the forms handle what is queued for them for a while.</summary>
    Public Sub Pump(Optional ms As Integer = 300)
        Dim until = Date.Now.AddMilliseconds(ms)
        While Date.Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Presses a key in Form1's search box, as its KeyDown event would.</summary>
    Public Function Press(f As Web_Searcher.Form1, key As Keys) As KeyEventArgs
        Dim e As New KeyEventArgs(key)
        Raise(f, "ToolStripComboBox1_KeyDown", f.ToolStripComboBox1, e)
        Return e
    End Function

    ''' <summary>A red square picture.</summary>
    Public Function Filled(size As Integer) As Bitmap
        Dim b As New Bitmap(size, size)
        Using g = Graphics.FromImage(b)
            g.Clear(Color.Red)
        End Using
        Return b
    End Function

    Public Sub StopAnswering()
        Using done As New ManualResetEvent(False)
            Answerer.Dispose(done)
            done.WaitOne()
        End Using
    End Sub

    Public Sub CloseAll()
        Forms.kueri = Nothing
        Forms.Options = Nothing
        Forms.MouseGesture = Nothing
        Forms.ScreenCapture = Nothing
        Forms.Ver = Nothing
        Forms.Form1 = Nothing
    End Sub

    Private Sub AnswerBoxes(state As Object)
        Try
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                If f.GetType().Name = "MessageBoxForm" AndAlso f.IsHandleCreated Then
                    f.BeginInvoke(New MethodInvoker(Sub() Close(f)))
                ElseIf f.GetType().Name = "DialogForm" AndAlso f.IsHandleCreated Then
                    ' a dialog is answered once it has settled (Mono's file dialog fills its view in the background)
                    If Not DialogSeen.ContainsKey(f) Then DialogSeen(f) = Date.Now
                    If Date.Now - DialogSeen(f) > TimeSpan.FromMilliseconds(500) Then f.BeginInvoke(New MethodInvoker(Sub() Choose(f)))
                End If
            Next
        Catch ex As InvalidOperationException
        End Try
    End Sub

    Private Sub Choose(dialogForm As Form)
        If dialogForm.IsDisposed OrElse Not dialogForm.Visible Then Return
        Dim dialog = dialogForm.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialogForm)
        Dim field = Function(type As Type, name As String) type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic)
        If Choice Is Nothing Then
            dialogForm.DialogResult = DialogResult.Cancel
        ElseIf TypeOf dialog Is FileDialog Then
            CType(field(GetType(FileDialog), "fileNameComboBox").GetValue(dialog), ComboBox).Text = Choice
            CType(field(GetType(FileDialog), "openSaveButton").GetValue(dialog), Button).PerformClick()
        Else
            If TypeOf dialog Is ColorDialog Then dialog.Color = Choice Else dialog.SelectedPath = Choice
            dialogForm.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub Close(box As Form)
        If box.IsDisposed OrElse box.DialogResult <> DialogResult.None Then Return
        SyncLock Messages
            Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)))
        End SyncLock
        box.DialogResult = Answer
    End Sub
End Module

' All tests share the program's default instances, so they run as one collection, and its forms are
' closed at the end (Mono's finalizers fail on forms left open at exit).
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramForms)
End Class

Public Class ProgramForms
    Implements IDisposable
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        StopAnswering()
    End Sub
End Class
