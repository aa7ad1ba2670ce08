Imports System.Reflection
Imports Web_Searcher

''' <summary>
''' The xUnit collection "Program" keeps this class from running in parallel with the other classes
''' in that collection, since they all drive the same Forms instances and the same files under Dir.
''' </summary>
<Collection("Program")>
Public Class LookTests

    ''' <summary>
    ''' Settings text with one search button and a capture section; 場所 is left empty here, and the
    ''' folder test fills it with a path that does not exist.
    ''' </summary>
    Private Const Ini As String = "[検索ボタン]
URL1=http://a.example/?q=%s
画像1=a.png
名前1=エー
エンコード1=UTF-8
[キャプチャ]
モード=True
名前=Capture
形式=.PNG
場所=
効果音=True
"

    <Fact>
    Public Sub CaptureSettingsAreAppliedByOK()
        Dim f = Host.Start(Ini, {"a.png"})
        f.キャプToolStripMenuItem.PerformClick()
        Dim s = Forms.ScreenCapture
        ' モード=True shows as the date option checked; it and CheckRen exclude each other, and
        ' TextName is enabled only with CheckRen, as the next assertion checks after the switch.
        Assert.True(s.CheckDay.Checked And Not s.CheckRen.Checked And Not s.TextName.Enabled)
        s.CheckRen.Checked = True
        Assert.True(Not s.CheckDay.Checked And s.TextName.Enabled)
        s.TextName.Text = "shot"
        s.ComboExs.Text = ".BMP"
        s.CheckShutter.Checked = False

        ' Choice holds the folder that the path button is expected to put into TextPath, as
        ' checked right after the click.
        Choice = Dir
        s.ButtonPath.PerformClick()
        Assert.Equal(Dir, s.TextPath.Text)
        ' a dropped file gives its folder, a dropped folder itself; only files and folders are taken
        Dim drop = Function(data As IDataObject)
                       ' The args start with Effect None, so the returned Effect shows whether
                       ' DragEnter accepted the data; DragDrop is raised only after a Copy, as a
                       ' real drop follows an accepted enter.
                       Dim e As New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
                       Raise(s, "TextPath_DragEnter", s.TextPath, e)
                       If e.Effect = DragDropEffects.Copy Then Raise(s, "TextPath_DragDrop", s.TextPath, e)
                       Return e.Effect
                   End Function
        Dim favicons = Path.Combine(Dir, "favicon")
        ' A dropped file path gives its parent folder, here Dir/favicon.
        Assert.Equal(DragDropEffects.Copy, drop(New DataObject(DataFormats.FileDrop, {Path.Combine(favicons, "a.png")})))
        Assert.Equal(favicons, s.TextPath.Text)
        ' Plain text is refused with None, and TextPath keeps the folder from the previous drop.
        Assert.Equal(DragDropEffects.None, drop(New DataObject(DataFormats.Text, "text")))
        Assert.Equal(favicons, s.TextPath.Text)
        drop(New DataObject(DataFormats.FileDrop, {Dir}))
        Assert.Equal(Dir, s.TextPath.Text)

        ' Hotkeys are written as text in the form "Ctrl + F12", the same form the saved settings
        ' use.
        s.TextActi.Text = "Ctrl + F12"
        s.ButtonOK.PerformClick()
        ' OK copies every control into f.CapInfo and f.HotInfo: Mode is False because the date
        ' option is off, followed by the name, extension, folder, sound off and the activation
        ' key.
        Assert.Equal({"False", "shot", ".BMP", Dir, "False", "Ctrl + F12"},
                     {CStr(f.CapInfo.Mode), f.CapInfo.fName, f.CapInfo.Exs, f.CapInfo.Path, CStr(f.CapInfo.Shutter), f.HotInfo.CapActi})
    End Sub

    <Fact>
    Public Sub CaptureMakesItsFolderAndIgnoresARepeatWithin100ms()
        ' 場所 points at a folder that does not exist, and the assertions expect the capture folder
        ' to be Dir/ScreenCapture, created when missing.
        Dim f = Host.Start(Ini.Replace("場所=", "場所=" & Path.Combine(Dir, "no such folder")), {"a.png"})
        Dim folder = Path.Combine(Dir, "ScreenCapture")
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        ' The 150 ms wait puts this call more than 100 ms after any capture from an earlier test,
        ' so it is not dropped as a repeat.
        Threading.Thread.Sleep(150)
        Forms.ScreenCapture.ScreenCap(f.CapInfo, True)
        Assert.True(Directory.Exists(folder))
        Directory.Delete(folder)
        ' This call comes within 100 ms of the previous one, so it is ignored and the deleted
        ' folder is not made again.
        Forms.ScreenCapture.ScreenCap(f.CapInfo, False)
        Assert.False(Directory.Exists(folder))
        Threading.Thread.Sleep(150)
        ' After another 150 ms the call counts again and re-creates the folder.
        Forms.ScreenCapture.ScreenCap(f.CapInfo, False)
        Assert.True(Directory.Exists(folder))
        ' this host's clipboard carries no picture, so nothing is saved
        Assert.Empty(Directory.GetFiles(folder))
    End Sub

    <Fact>
    Public Sub SlimSeeThroughColourAndOpacity()
        Dim f = Host.Start(Ini, {"a.png"})
        f.ContextMenuStrip1.Show(f, Point.Empty)
        ' The see-through item stays disabled until slim mode is on.
        Assert.False(f.スケスケTSMI.Enabled)
        f.ContextMenuStrip1.Close()
        f.スリムTSMI.PerformClick()
        Assert.Equal(FormBorderStyle.None, f.FormBorderStyle)
        Assert.Equal(DockStyle.None, f.ToolStrip1.Dock)
        ' In slim mode the window has no border, the strip is undocked and the height is capped at
        ' 25.
        Assert.Equal(25, f.MaximumSize.Height)
        ' the width follows the strip when it resizes (Mono raises no Resize when the strip is undocked)
        Raise(f, "ToolStrip1_Resize", f.ToolStrip1, EventArgs.Empty)
        ' The width is the strip's width plus 12.
        Assert.Equal(f.ToolStrip1.Width + 12, f.Width)
        f.ContextMenuStrip1.Show(f, Point.Empty)
        Assert.True(f.スケスケTSMI.Enabled)
        f.ContextMenuStrip1.Close()
        f.スケスケTSMI.PerformClick()
        ' See-through uses Magenta both as the form's transparency key and as the strip's back
        ' colour, so the strip's background is not drawn.
        Assert.Equal(Color.Magenta, f.TransparencyKey)
        Assert.Equal(Color.Magenta, f.ToolStrip1.BackColor)

        ' Choice is the colour the colour item is expected to apply; the form takes it, while the
        ' strip keeps Magenta as long as see-through is on.
        Choice = Color.FromArgb(255, 0, 128, 0)
        f.色変更ToolStripMenuItem.PerformClick()
        Assert.Equal(Color.FromArgb(255, 0, 128, 0), f.BackColor)
        Assert.Equal(Color.Magenta, f.ToolStrip1.BackColor)
        ' Leaving slim mode also clears see-through, restores the sizable border and gives the
        ' strip the form's colour again.
        f.スリムTSMI.PerformClick()
        Assert.False(f.スケスケTSMI.Checked)
        Assert.Equal(FormBorderStyle.Sizable, f.FormBorderStyle)
        Assert.Equal(f.BackColor, f.ToolStrip1.BackColor)

        ' Each opacity item is paired with the Opacity it should set, compared to two decimal
        ' places.
        For Each c In {(f.TSMI80, 0.8), (f.TSMI20, 0.2), (f.TSMI100, 1.0)}
            c.Item1.PerformClick()
            Assert.Equal(c.Item2, f.Opacity, 2)
        Next
        ' These settings start with always-on-top on, so one click turns TopMost off.
        f.前面ToolStripMenuItem.PerformClick()
        Assert.False(f.TopMost)
    End Sub

    <Fact>
    Public Sub CornersDraggingAndTheRightEdge()
        Dim f = Host.Start(Ini, {"a.png"})
        Dim area = Screen.PrimaryScreen.WorkingArea
        f.右下ToolStripMenuItem.PerformClick()
        ' Each corner is worked out from the working area's size and the form's size, e.g. bottom
        ' right is (area.Width - f.Width, area.Height - f.Height).
        Assert.Equal(New Point(area.Width - f.Width, area.Height - f.Height), f.Location)
        f.左下ToolStripMenuItem.PerformClick()
        Assert.Equal(New Point(0, area.Height - f.Height), f.Location)
        f.右上ToolStripMenuItem.PerformClick()
        Assert.Equal(New Point(area.Width - f.Width, 0), f.Location)
        f.左上ToolStripMenuItem.PerformClick()
        Assert.Equal(Point.Empty, f.Location)

        ' dragging the bar by an empty part of it moves the window, unless its position is locked
        Dim drag = Sub()
                       ' The point 5 pixels in from the strip's right end and 5 pixels down is
                       ' taken as an empty part of the bar.
                       Dim p = f.ToolStrip1.PointToScreen(New Point(f.ToolStrip1.Width - 5, 5))
                       ' xdotool presses the left button, moves by (100, 200) and releases after
                       ' 0.3 s; Pump(1200) lets the form handle those events meanwhile.
                       Using x = Process.Start("xdotool", $"mousemove {p.X} {p.Y} mousedown 1 mousemove {p.X + 100} {p.Y + 200} sleep 0.3 mouseup 1")
                           Pump(1200)
                       End Using
                   End Sub
        ' The first click locks the position, so the drag leaves the window at Point.Empty; the
        ' second click unlocks it.
        f.位置ToolStripMenuItem.PerformClick()
        drag()
        Assert.Equal(Point.Empty, f.Location)
        f.位置ToolStripMenuItem.PerformClick()
        drag()
        ' the program allows 4 pixels for the border of a window in normal mode; with no window manager here there is none
        Assert.Equal(New Point(100 - 4, 200 - 4), f.Location)

        ' a wider bar is kept inside the screen's right edge
        f.Left = area.Width - f.Width
        ' Widening the box by 40 makes the strip wider; after pumping, the window has moved left
        ' so that its right edge meets area.Width.
        f.ToolStripComboBox1.Width += 40
        Pump()
        Assert.Equal(area.Width, f.Right)
    End Sub

    <Fact>
    Public Sub TrayIconTogglesTheBarAndSharesItsMenu()
        Dim f = Host.Start(Ini, {"a.png"})
        ' Both use the very same menu object, so the tray menu and the right-click menu cannot
        ' differ.
        Assert.Same(f.ContextMenuStrip1, f.NotifyIcon1.ContextMenuStrip)
        ' Each double click on the tray icon flips the window's visibility.
        Raise(f, "NotifyIcon1_DoubleClick", f.NotifyIcon1, EventArgs.Empty)
        Assert.False(f.Visible)
        Raise(f, "NotifyIcon1_DoubleClick", f.NotifyIcon1, EventArgs.Empty)
        Assert.True(f.Visible)
    End Sub
End Class
