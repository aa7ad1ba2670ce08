Imports Web_Searcher

''' <summary>
''' The xUnit collection "Program" keeps these tests serial with the other classes that share Forms,
''' Dir and the message list.
''' </summary>
<Collection("Program")>
Public Class OptionsTests

    ''' <summary>
    ''' The text is built at run time because it has to embed the Browser path; 終了=False makes exit
    ''' save without asking, as the last exit case shows.
    ''' </summary>
    Private Shared Function Ini() As String
        Return "[検索ボタン]
URL1=http://a.example/?q=%s
画像1=a.png
名前1=エー
エンコード1=UTF-8
URL2=http://b.example/?q=%s
画像2=b.png
名前2=ビー
エンコード2=UTF-8
[ブラウザ]
パス名1=" & Browser & "
指定=1
[オプション]
終了=False
"
    End Function

    ''' <summary>
    ''' Starts a fresh toolbar from the given settings, or from the default ones, and opens the
    ''' options dialog; DoEvents lets the dialog load before Forms.Options is returned, and f comes
    ''' back ByRef so callers can check the toolbar.
    ''' </summary>
    Private Shared Function Open(ByRef f As Form1, Optional ini As String = Nothing) As Options
        f = Host.Start(If(ini, OptionsTests.Ini()), {"a.png", "b.png"})
        f.オプションToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Return Forms.Options
    End Function

    <Fact>
    Public Sub SearchBoxOptionsApplyAtOnce()
        Dim f As Form1 = Nothing
        Dim o = Open(f)
        ' Auto-adjust is on even though these settings set no 自動調整; ComboEnter lists Amazon first,
        ' then each button's name in toolbar order.
        Assert.True(o.CheckAuto.Checked)
        Assert.Equal({"Amazon", "エー", "ビー"}, o.ComboEnter.Items.Cast(Of String).ToArray())
        ' each entry is drawn with its button's icon (index 0 is Amazon's)
        o.ImageList1.Images(2) = Filled(16)
        Using canvas As New Bitmap(100, 20), g = Graphics.FromImage(canvas)
            g.Clear(Color.Black)
            Raise(o, "ComboEnter_DrawItem", o.ComboEnter, New DrawItemEventArgs(g, o.ComboEnter.Font, New Rectangle(0, 0, 100, 20), 2, DrawItemState.None))
            Assert.Equal(Color.Red.ToArgb, canvas.GetPixel(7, 7).ToArgb)
        End Using

        ' The width becomes 150, the list length 4, Enter goes to index 2 (the button ビー), and the
        ' tray icon is turned off.
        o.NDUWidth.Value = 150
        o.NUDList.Value = 4
        o.ComboEnter.SelectedIndex = 2
        o.CheckTray.Checked = False
        o.ButtonOK.PerformClick()
        Assert.Equal(150, f.ToolStripComboBox1.Width)
        Assert.Equal(4, f.ToolStripComboBox1.MaxDropDownItems)
        Assert.False(f.NotifyIcon1.Visible)
        f.ToolStripComboBox1.Text = "enter"
        ' This Enter searches with ビー, which is the b.example URL asserted at the end.
        Press(f, Keys.Enter)
        ' With auto-adjust on, the long text widens the box past 150, and the short text brings it
        ' back to exactly the set width.
        f.ToolStripComboBox1.Text = "この言葉はとても長いので検索ボックスが広がります、とても長い言葉です"
        Dim wide = f.ToolStripComboBox1.Width
        f.ToolStripComboBox1.Text = "short"
        Assert.True(wide > 150)
        Assert.Equal(150, f.ToolStripComboBox1.Width)

        ' With auto-adjust off, the same long text leaves the box at 150.
        o.CheckAuto.Checked = False
        o.ButtonOK.PerformClick()
        f.ToolStripComboBox1.Text = "この言葉はとても長いので検索ボックスが広がります、とても長い言葉です"
        Assert.Equal(150, f.ToolStripComboBox1.Width)
        Assert.Equal({"http://b.example/?q=enter"}, BrowserLog())
    End Sub

    <Fact>
    Public Sub StartUpShortcutIsCreatedAndDeleted()
        Dim f As Form1 = Nothing
        Dim o = Open(f)
        ' The expected shortcut path uses forward slashes and a leading slash.
        Dim link = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Startup), "Web Searcher.lnk").Replace("\", "/")
        If Not link.StartsWith("/") Then link = "/" & link
        Assert.False(o.CheckStart.Checked)
        o.CheckStart.Checked = True
        o.ButtonOK.PerformClick()
        ' The shortcut is read as text, and one of its lines must be a TargetPath naming the
        ' program's executable.
        Assert.Contains("TargetPath=" & Application.ExecutablePath, File.ReadAllLines(link))
        ' Clearing Forms.Options makes the next menu click build a new dialog, so CheckStart has
        ' to be read back from the existing shortcut rather than kept from the previous dialog.
        Forms.Options = Nothing
        f.オプションToolStripMenuItem.PerformClick()
        o = Forms.Options
        Assert.True(o.CheckStart.Checked)
        o.CheckStart.Checked = False
        o.ButtonOK.PerformClick()
        ' Unchecking and pressing OK removes the shortcut file.
        Assert.False(File.Exists(link))
    End Sub

    <Fact>
    Public Sub BrowsersAreAddedDeletedAndChosen()
        Dim f As Form1 = Nothing
        Dim o = Open(f)
        ' A copy of the browser script; Choice is the file the add button is expected to take, and
        ' it is listed by its name without the extension, here "other".
        Dim second = Path.Combine(Dir, "other.sh")
        File.Copy(Browser, second, True)
        Choice = second
        o.ButtBrowser.PerformClick()
        Assert.Equal({"既定ブラウザ", "browser", "other"}, o.ComboBrowser.Items.Cast(Of String).ToArray())

        ' Index 0, the default browser, cannot be deleted and only gives a message; with the
        ' answer No the entry stays, and with Yes it goes, so the question is asked twice.
        o.ComboBrowser.SelectedIndex = 0
        Raise(o, "ComboBrowser_KeyDown", o.ComboBrowser, New KeyEventArgs(Keys.Delete))
        Host.Answer = DialogResult.No
        o.ComboBrowser.SelectedIndex = 1
        Raise(o, "ComboBrowser_KeyDown", o.ComboBrowser, New KeyEventArgs(Keys.Delete))
        Assert.Equal(3, o.ComboBrowser.Items.Count)
        Host.Answer = DialogResult.Yes
        Raise(o, "ComboBrowser_KeyDown", o.ComboBrowser, New KeyEventArgs(Keys.Delete))
        Assert.Equal({"既定ブラウザは削除できません。", "browser を削除しますか？", "browser を削除しますか？"}, Messages.ToArray())
        Assert.Equal({"既定ブラウザ", "other"}, o.ComboBrowser.Items.Cast(Of String).ToArray())

        ' 閉じる drops the changes: the toolbar keeps its list, and the next visit starts from it
        o.ButtClose.PerformClick()
        ' OInfo.Browser still holds only the original browser.
        Assert.Equal({Browser}, f.OInfo.Browser.ToArray())
        f.オプションToolStripMenuItem.PerformClick()
        o = Forms.Options
        Assert.Equal({"既定ブラウザ", "browser"}, o.ComboBrowser.Items.Cast(Of String).ToArray())
        ' Choice still holds the copy, so the add button brings "other" back; the delete removes
        ' "browser" without a message check, leaving "other" at index 1.
        o.ButtBrowser.PerformClick()
        o.ComboBrowser.SelectedIndex = 1
        Raise(o, "ComboBrowser_KeyDown", o.ComboBrowser, New KeyEventArgs(Keys.Delete))

        ' the browser added in this visit is chosen
        o.ComboBrowser.SelectedIndex = 1
        ' OK applies the list: OInfo.Browser, TSSBrowser's Tag and tooltip, and its drop-down
        ' items are all rebuilt from it.
        o.ButtonOK.PerformClick()
        Assert.Equal({second}, f.OInfo.Browser.ToArray())
        Assert.Equal(second, f.TSSBrowser.Tag)
        Assert.Equal("other", f.TSSBrowser.ToolTipText)
        Assert.Equal({"既定ブラウザ", "other"}, f.TSSBrowser.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray())
        ' after 設定適応, later changes in the same visit again wait for it
        Raise(o, "ComboBrowser_KeyDown", o.ComboBrowser, New KeyEventArgs(Keys.Delete))
        o.ButtClose.PerformClick()
        Assert.Equal({second}, f.OInfo.Browser.ToArray())
        ' a rebuilt entry starts its browser with the middle button
        f.TSSBrowser.ShowDropDown()
        Pump()
        ' The second argument 2 is the middle button; the browser starts with no URL, which
        ' BrowserLog records as an empty string.
        Click(f.TSSBrowser.DropDownItems(1), 2)
        f.TSSBrowser.HideDropDown()
        ' the pointer is moved off, so that it selects no item of the next test's toolbar
        MoveTo(1200, 780)
        Assert.Equal({""}, BrowserLog())
        f.ToolStripComboBox1.Text = "b"
        ' Items(3) is the first search button; the whole log file is filtered because it also
        ' holds lines from earlier searches.
        f.ToolStrip1.Items(3).PerformClick()
        Assert.Equal({"http://a.example/?q=b"}, File.ReadAllLines(Path.Combine(Dir, "browser.log")).Where(Function(l) l.StartsWith("http://a.example/?q=b")).ToArray())
    End Sub

    <Fact>
    Public Sub ExitAsksBeforeSavingOnlyWhenSetTo()
        Dim f As Form1 = Nothing
        Dim o = Open(f)
        Dim iniPath = Path.Combine(Dir, "Setting.ini")
        ' The file as written at start-up, used to prove that answering No saves nothing.
        Dim written = File.ReadAllText(iniPath)
        ' CheckSeveEnd makes exit ask before saving; the answer No leaves the file byte for byte
        ' as it was.
        o.CheckSeveEnd.Checked = True
        o.ButtonOK.PerformClick()
        Host.Answer = DialogResult.No
        f.終了ToolStripMenuItem.PerformClick()
        Assert.Equal({"設定を保存しますか？"}, Messages.ToArray())
        Assert.Equal(written, File.ReadAllText(iniPath))

        ' 終了=True set directly in the settings asks the same question, and Yes writes the file
        ' again with 終了=True kept.
        f = Host.Start(Ini().Replace("終了=False", "終了=True"), {"a.png", "b.png"})
        Host.Answer = DialogResult.Yes
        f.終了ToolStripMenuItem.PerformClick()
        Assert.Equal({"設定を保存しますか？"}, Messages.ToArray())
        Assert.Contains("終了=True", File.ReadAllText(iniPath))
        Messages.Clear()

        ' With 終了=False exit saves at once and shows no message, so the newly added history entry
        ' reaches the file.
        f = Host.Start(Ini(), {"a.png", "b.png"})
        f.ToolStripComboBox1.Items.Add("saved without asking")
        f.終了ToolStripMenuItem.PerformClick()
        Assert.Empty(Messages)
        Assert.Contains("saved without asking", File.ReadAllText(iniPath))
    End Sub

    <Fact>
    Public Sub EverySettingSurvivesSaveAndRestart()
        Dim f = Host.Start(Ini(), {"a.png", "b.png"})
        ' Items(4) is the second button; its tooltip is saved as the button's name.
        f.ToolStrip1.Items(4).ToolTipText = "変わった説明"
        f.ToolStripComboBox1.Items.Add("履歴の言葉")
        f.OInfo.WidthCB = 170
        ' An Integer Tag comes back as the string "2", and False as "False", since the values pass
        ' through the settings text.
        f.ToolStripComboBox1.Tag = 2
        f.終了ToolStripMenuItem.Tag = False
        f.TSSBrowser.DropDownItems(1).PerformClick()
        ' Both the item's click and the split button's DropDownItemClicked run, so that choosing
        ' entry 1 reaches TSSBrowser.Tag, which is checked after the restart.
        Raise(f, "TSSBrowser_DropDownItemClicked", f.TSSBrowser, New ToolStripItemClickedEventArgs(f.TSSBrowser.DropDownItems(1)))
        f.BackColor = Color.FromArgb(255, 10, 20, 30)
        f.TSMI60.PerformClick()
        f.前面ToolStripMenuItem.PerformClick()
        f.Left = 40 : f.Top = 50 : f.Width = 420
        f.ToolStripSplitButton1.ShowDropDown()
        Pump()
        Click(f.DVDToolStripMenuItem)
        Forms.MouseGesture.CheckMG.Checked = True
        Forms.MouseGesture.NUDGrid.Value = 25
        ' The row is saved as text; after the restart the key column's Tag also holds the key
        ' codes LControlKey and A, built from "Ctrl + A".
        Forms.MouseGesture.ListView1.Items.Add(New ListViewItem({"↑↓", "Ctrl + A", "部分"}))
        f.CapInfo.Mode = False
        f.CapInfo.fName = "shot"
        f.CapInfo.Exs = ".JPG"
        f.HotInfo.CapFull = "Ctrl + F11"
        f.HotInfo.GesOnOf = "Alt + G"
        f.保存ToolStripMenuItem.PerformClick()

        ' The saved text starts a second toolbar, so every assertion below reads values that went
        ' through the file.
        Dim saved = File.ReadAllText(Path.Combine(Dir, "Setting.ini"))
        Dim g = Host.Start(saved, {"a.png", "b.png"})
        Pump()
        Assert.Equal("変わった説明", g.ToolStrip1.Items(4).ToolTipText)
        Assert.Equal("履歴の言葉", g.ToolStripComboBox1.Items(0))
        Assert.Equal(170, g.OInfo.WidthCB)
        Assert.Equal("2", g.ToolStripComboBox1.Tag)
        Assert.Equal("False", g.終了ToolStripMenuItem.Tag)
        Assert.Equal(Browser, g.TSSBrowser.Tag)
        Assert.Equal(Color.FromArgb(255, 10, 20, 30), g.BackColor)
        Assert.Equal(0.6, g.Opacity, 2)
        Assert.False(g.TopMost)
        Assert.Equal(New Point(40, 50), g.Location)
        Assert.Equal(420, g.Width)
        Assert.True(g.DVDToolStripMenuItem.Checked)
        Assert.Equal("Amazon(DVD)", g.ToolStripSplitButton1.ToolTipText)
        Dim mg = Forms.MouseGesture
        Assert.True(mg.CheckMG.Checked)
        Assert.Equal(25, mg.NUDGrid.Value)
        Dim row = mg.ListView1.Items(0)
        Assert.Equal({"↑↓", "Ctrl + A", "部分"}, row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
        Assert.Equal({CInt(Keys.LControlKey), CInt(Keys.A)}, CType(row.SubItems(1).Tag, Integer()))
        Assert.Equal({"False", "shot", ".JPG"}, {CStr(g.CapInfo.Mode), g.CapInfo.fName, g.CapInfo.Exs})
        ' The three hotkeys left unset in this test come back as Alt + PrintScreen, Ctrl + Shift +
        ' F and None.
        Assert.Equal({"Ctrl + F11", "Alt + PrintScreen", "Ctrl + Shift + F", "None", "Alt + G"},
                     {g.HotInfo.CapFull, g.HotInfo.CapActi, g.HotInfo.CBFocus, g.HotInfo.ToolVie, g.HotInfo.GesOnOf})

        ' slim and see-through modes
        g.スリムTSMI.PerformClick()
        g.スケスケTSMI.PerformClick()
        g.保存ToolStripMenuItem.PerformClick()
        Dim h = Host.Start(File.ReadAllText(Path.Combine(Dir, "Setting.ini")), {"a.png", "b.png"})
        Assert.True(h.スリムTSMI.Checked And h.スケスケTSMI.Checked And h.AutoSize)
        Assert.Equal(Color.Magenta, h.TransparencyKey)
    End Sub
End Class
