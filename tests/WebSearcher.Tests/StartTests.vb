Imports Web_Searcher

''' <summary>
''' The xUnit collection "Program" keeps these tests serial with the other classes that share the
''' forms, Dir and Messages.
''' </summary>
<Collection("Program")>
Public Class StartTests

    ''' <summary>
    ''' Two buttons, the second one's icon not among the provided files, with every option set away
    ''' from its default so that loading can be seen.
    ''' </summary>
    Private Shared Function Ini() As String
        Return "[検索ボタン]
URL1=http://one.example/search?q=%s
画像1=one.png
名前1=検索その一
エンコード1=UTF-8
URL2=http://two.example/find?kw=%s
画像2=missing.png
名前2=検索その二
エンコード2=EUC-JP
[検索ボックス]
履歴0=最新の言葉
履歴1=second word
履歴2=三番目
[オプション]
自動調整=False
コンボ幅=200
リスト数=5
エンター=2
トレイ=False
終了=False
[ブラウザ]
パス名1=" & Browser & "
指定=1
"
    End Function

    <Fact>
    Public Sub LoadsButtonsHistoryOptionsAndBrowserFromSettingIni()
        Dim f = Host.Start(Ini(), {"one.png"})

        ' Five items: three come before the buttons, and then one item per button.
        Assert.Equal(5, f.ToolStrip1.Items.Count)
        Dim one = f.ToolStrip1.Items(3), two = f.ToolStrip1.Items(4)
        ' Each button's Tag is the string array {URL, encoding}, and its tooltip is the name.
        Assert.Equal({"http://one.example/search?q=%s", "UTF-8"}, CType(one.Tag, String()))
        Assert.Equal("検索その一", one.ToolTipText)
        Assert.Equal({"http://two.example/find?kw=%s", "EUC-JP"}, CType(two.Tag, String()))
        Assert.Equal("検索その二", two.ToolTipText)
        ' one.png, the only icon provided, is used as is, red at (0, 0).
        Assert.Equal(Color.Red.ToArgb, CType(one.Image, Bitmap).GetPixel(0, 0).ToArgb)
        ' the missing icon is replaced by the blank picture, saved where it was looked for, and named once
        Assert.Equal(Color.White.ToArgb, CType(two.Image, Bitmap).GetPixel(0, 0).ToArgb)
        Assert.Equal(Path.Combine(Dir, "favicon", "missing.png"), two.Image.Tag)
        Assert.True(File.Exists(Path.Combine(Dir, "favicon", "missing.png")))
        ' Exactly one message comes up, and it names the button with the missing icon.
        Assert.Contains("検索ボタン[検索その二]", Assert.Single(Messages))

        Assert.Equal({"最新の言葉", "second word", "三番目"}, f.ToolStripComboBox1.Items.Cast(Of String).ToArray())
        Assert.False(f.OInfo.AutoCB)
        Assert.Equal(200, f.OInfo.WidthCB)
        Assert.Equal(5, f.ToolStripComboBox1.MaxDropDownItems)
        ' Tag keeps the text "2" as read, not a number.
        Assert.Equal("2", f.ToolStripComboBox1.Tag)
        Assert.False(f.NotifyIcon1.Visible)
        Assert.Equal("False", f.終了ToolStripMenuItem.Tag)

        Assert.Equal({Browser}, f.OInfo.Browser.ToArray())
        Assert.Equal(2, f.TSSBrowser.DropDownItems.Count)
        Assert.Equal(Browser, f.TSSBrowser.Tag)
        Assert.Equal("browser", f.TSSBrowser.ToolTipText)
    End Sub

    <Fact>
    Public Sub ButtonAddedFromTheBuiltInListSearches()
        Dim f = Host.Start(Ini(), {"one.png"})
        ' The settings window lists the two existing buttons; BSide and the YouTube selection fill
        ' TextBox1.Tag with the icon file name, and CheckFavi is cleared before adding.
        f.設定ToolStripMenuItem.PerformClick()
        Dim k = Forms.kueri
        Application.DoEvents()
        Assert.Equal(2, k.ListView1.Items.Count)
        k.BSide.PerformClick()
        k.CheckFavi.Checked = False
        k.ListView2.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "YouTube").Selected = True
        Assert.Equal("YouTube.png", k.TextBox1.Tag)
        k.ButtonAdd.PerformClick()

        Dim url = "http://jp.youtube.com/results?search_query=%s"
        ' The new button is appended after the existing ones as Items(5).
        Dim added = DirectCast(f.ToolStrip1.Items(5), ToolStripButton)
        Assert.Equal({url, "UTF-8"}, CType(added.Tag, String()))
        Assert.Equal("YouTube", added.ToolTipText)
        ' The icon file name is kueri.StrToMD5 of the URL plus .png, and the file exists even with
        ' CheckFavi cleared.
        Dim icon = Path.Combine(Dir, "favicon", kueri.StrToMD5(url) & ".png")
        Assert.Equal(icon, added.Image.Tag)
        Assert.True(File.Exists(icon))
        Assert.Equal({url, "YouTube", "UTF-8"}, k.ListView1.Items(2).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
        ' Adding empties TextBox1 and appends a row with URL, name and encoding to ListView1.
        Assert.Equal("", k.TextBox1.Text)

        f.ToolStripComboBox1.Text = "猫 & dog"
        added.PerformClick()
        ' The keyword is encoded in UTF-8 with a space as +, & escaped, and lower-case hex.
        Assert.Equal({"http://jp.youtube.com/results?search_query=%e7%8c%ab+%26+dog"}, BrowserLog())
    End Sub

    <Fact>
    Public Sub RightClickMenuOpensEveryWindowAndTheReadMe()
        Dim f = Host.Start(Ini(), {"one.png"})
        ' Each menu item opens its own window; DoEvents lets them load before they are checked.
        For Each item In {f.設定ToolStripMenuItem, f.オプションToolStripMenuItem, f.マウスToolStripMenuItem, f.キャプToolStripMenuItem, f.情報ToolStripMenuItem}
            item.PerformClick()
        Next
        Application.DoEvents()
        Assert.True(Forms.kueri.Visible AndAlso Forms.Options.Visible AndAlso Forms.MouseGesture.Visible AndAlso Forms.ScreenCapture.Visible)
        ' The version label shows the same text as the tray icon.
        Assert.Equal(f.NotifyIcon1.Text, Forms.Ver.LabelVer.Text)
        ' ComboEnter holds one entry per button, plus one.
        Assert.Equal(2, Forms.Options.ComboEnter.Items.Count - 1)
        Messages.Clear()
        ' ReadMe.txt lies beside the program; this host has no program for .txt files, so the program says so
        f.お読みToolStripMenuItem.PerformClick()
        ' The not-found message must not appear, because ReadMe.txt is there.
        Assert.DoesNotContain("ReadMe が見つかりません。", Messages)
    End Sub
End Class
