Imports Web_Searcher

''' <summary>
''' The xUnit collection "Program" keeps these tests serial with the other classes that share the
''' program's forms and files.
''' </summary>
<Collection("Program")>
Public Class SearchTests

    ''' <summary>
    ''' Three buttons with three encodings, the first one putting %s in its URL twice; the history's
    ''' second entry is the keyword of the encoding test, and Amazon=3 starts with クラシック音楽 checked.
    ''' </summary>
    Private Shared Function Ini(Optional chosen As Integer = 1) As String
        Return "[検索ボタン]
URL1=http://utf.example/s?q=%s&again=%s
画像1=u.png
名前1=ユーティーエフ
エンコード1=UTF-8
URL2=http://euc.example/s?q=%s
画像2=e.png
名前2=イーユーシー
エンコード2=EUC-JP
URL3=http://sjis.example/s?q=%s
画像3=s.png
名前3=シフトジス
エンコード3=SHIFT-JIS
[検索ボックス]
履歴0=古い言葉
履歴1=日本 語&?
[ブラウザ]
パス名1=" & Browser & "
指定=" & chosen & "
[設定]
Amazon=3
"
    End Function

    Private Shared Function Start(Optional chosen As Integer = 1) As Form1
        Return Host.Start(Ini(chosen), {"u.png", "e.png", "s.png"})
    End Function

    <Fact>
    Public Sub ButtonsEncodeTheKeywordInTheirOwnEncoding()
        Dim f = Start()
        f.ToolStripComboBox1.Text = "日本 語&?"
        ' Toolbar items 3 to 5 are the three search buttons, in settings order.
        For i = 3 To 5
            f.ToolStrip1.Items(i).PerformClick()
        Next
        ' Each %s becomes the keyword encoded in its button's encoding, with a space as + and &
        ' and ? escaped, written in lower-case hex.
        Assert.Equal({"http://utf.example/s?q=%e6%97%a5%e6%9c%ac+%e8%aa%9e%26%3f&again=%e6%97%a5%e6%9c%ac+%e8%aa%9e%26%3f",
                      "http://euc.example/s?q=%c6%fc%cb%dc+%b8%ec%26%3f",
                      "http://sjis.example/s?q=%93%fa%96%7b+%8c%ea%26%3f"}, BrowserLog(3))
        ' the keyword goes to the top of the history, once
        Assert.Equal({"日本 語&?", "古い言葉"}, f.ToolStripComboBox1.Items.Cast(Of String).ToArray())
    End Sub

    <Fact>
    Public Sub EnterSearchesWithTheChosenButton()
        Dim f = Start()
        f.ToolStripComboBox1.Text = "a b"
        ' Tag "2" sends Enter to the second button, and "0" to the Amazon split button.
        f.ToolStripComboBox1.Tag = "2"
        Press(f, Keys.Enter)
        f.ToolStripComboBox1.Tag = "0"
        Press(f, Keys.Enter)
        ' past the last button: no search, and the choice falls back to the first button
        f.ToolStripComboBox1.Tag = "4"
        Press(f, Keys.Enter)
        ' Past the last button, nothing is searched and Tag is reset to the Integer 1, so the next
        ' Enter uses the first button.
        Assert.Equal(1, f.ToolStripComboBox1.Tag)
        Press(f, Keys.Enter)
        ' The Amazon URL writes the space as %20, not +, and carries the checked category.
        Assert.Equal({"http://euc.example/s?q=a+b",
                      "http://www.amazon.co.jp/gp/search?ie=UTF8&keywords=a%20b&tag=YOUR_ASSOCIATE_TAG&index=classical&linkCode=ur2&camp=247&creative=1211",
                      "http://utf.example/s?q=a+b&again=a+b"}, BrowserLog(3))
    End Sub

    <Fact>
    Public Sub AmazonCategoryIsChosenSearchedSavedAndRestored()
        Dim f = Start()
        Dim books = f.和書ToolStripMenuItem
        Assert.True(f.クラシック音楽ToolStripMenuItem.Checked)
        f.ToolStripSplitButton1.ShowDropDown()
        Pump()
        Click(books)
        Assert.True(books.Checked)
        ' Exactly one category is checked after a choice.
        Assert.Equal(1, f.ToolStripSplitButton1.DropDownItems.Cast(Of ToolStripMenuItem).Count(Function(i) i.Checked))
        Assert.Equal("Amazon(和書)", f.ToolStripSplitButton1.ToolTipText)
        f.ToolStripComboBox1.Text = "猫"
        f.ToolStripSplitButton1.PerformButtonClick()
        ' The search URL is the checked item's Tag with %s replaced by the keyword's encoding in
        ' upper-case hex.
        Assert.Equal({CStr(books.Tag).Replace("%s", "%E7%8C%AB")}, BrowserLog())

        ' Saving and restarting restores the checked category, the split button's Tag and its
        ' tooltip.
        f.保存ToolStripMenuItem.PerformClick()
        f = Host.Start(File.ReadAllText(Path.Combine(Dir, "Setting.ini")), {"u.png", "e.png", "s.png"})
        Assert.True(f.和書ToolStripMenuItem.Checked)
        Assert.Equal(books.Tag, f.ToolStripSplitButton1.Tag)
        Assert.Equal("Amazon(和書)", f.ToolStripSplitButton1.ToolTipText)
    End Sub

    <Fact>
    Public Sub HistoryKeepsEachKeywordOnceAndDeletesTheHighlightedOne()
        ' 510 entries go right after the header; the original 履歴0 and 履歴1 end up under [古い], where
        ' they are not read, so exactly 510 load.
        Dim history = String.Join(vbCrLf, Enumerable.Range(0, 510).Select(Function(i) $"履歴{i}=言葉{i}"))
        Dim f = Host.Start(Ini().Replace("[検索ボックス]", "[検索ボックス]" & vbCrLf & history & vbCrLf & "[古い]"), {"u.png", "e.png", "s.png"})
        Dim box = f.ToolStripComboBox1
        Assert.Equal(510, box.Items.Count)
        box.Text = ""
        ' An empty keyword adds nothing to the history.
        f.ToolStrip1.Items(3).PerformClick()
        Assert.Equal(510, box.Items.Count)
        box.Text = "言葉7"
        ' A keyword already in the list moves to the top instead of being added again, so the
        ' count stays 510.
        f.ToolStrip1.Items(3).PerformClick()
        Assert.Equal({"言葉7", "言葉0"}, box.Items.Cast(Of String).Take(2).ToArray())
        Assert.Equal(510, box.Items.Count)

        ' With an entry highlighted, Delete removes it and reports the key as handled; the box
        ' then shows the removed 言葉0.
        box.SelectedIndex = 1
        Assert.True(Press(f, Keys.Delete).Handled)
        Assert.Equal({"言葉7", "言葉1"}, box.Items.Cast(Of String).Take(2).ToArray())
        Assert.Equal("言葉0", box.Text)
        box.SelectedIndex = -1
        box.Text = "typed"
        ' With nothing highlighted, Delete only clears the typed text, so just the one removal
        ' above lowers the count to 509.
        Press(f, Keys.Delete)
        Assert.Equal("", box.Text)
        Assert.Equal(509, box.Items.Count)

        ' at most 501 entries are saved, newest first
        f.保存ToolStripMenuItem.PerformClick()
        f = Host.Start(File.ReadAllText(Path.Combine(Dir, "Setting.ini")), {"u.png", "e.png", "s.png"})
        ' The reload holds 501 entries, with 言葉7 first.
        Assert.Equal(501, f.ToolStripComboBox1.Items.Count)
        Assert.Equal("言葉7", f.ToolStripComboBox1.Items(0))
    End Sub

    <Fact>
    Public Sub ChosenBrowserIsUsedAndStartedWithTheMiddleButton()
        ' chosen 0 makes the default browser the chosen one.
        Dim f = Start(chosen:=0)
        Dim browsers = f.TSSBrowser.DropDownItems
        Assert.Equal({"既定ブラウザ", "browser"}, browsers.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray())

        ' the default browser needs the shell's association, which this host lacks: the program says so
        f.ToolStripComboBox1.Text = "既定"
        f.ToolStrip1.Items(3).PerformClick()
        ' The keyword still goes into the history although the browser could not be started.
        Assert.Equal("既定", f.ToolStripComboBox1.Items(0))
        ' so does a middle click on the button, or on its entry
        Click(f.TSSBrowser, 2)
        ' the pointer leaves the button, whose tooltip would otherwise cover the first entry
        MoveTo(1200, 780)
        f.TSSBrowser.ShowDropDown()
        Pump()
        Click(browsers(0), 2)
        f.TSSBrowser.HideDropDown()
        ' Three messages: the search, the middle click on the button, and the middle click on
        ' entry 0.
        Assert.Equal(Enumerable.Repeat("既定ブラウザ は場所が変更されたか、キャンセルされた可能性があります。", 3), Messages)

        f.TSSBrowser.ShowDropDown()
        Pump()
        ' A left click on entry 1 chooses that browser and stores its path in Tag.
        Click(browsers(1))
        Assert.Equal(Browser, f.TSSBrowser.Tag)
        f.ToolStripComboBox1.Text = "x"
        f.ToolStrip1.Items(3).PerformClick()
        Assert.Equal({"http://utf.example/s?q=x&again=x"}, BrowserLog())

        ' a middle click on the button, or on a registered entry, starts that browser
        Click(f.TSSBrowser, 2)
        f.TSSBrowser.ShowDropDown()
        Pump()
        Click(browsers(1), 2)
        ' The two middle clicks start the chosen browser with no URL, logged as two empty strings
        ' after the search.
        Assert.Equal({"http://utf.example/s?q=x&again=x", "", ""}, BrowserLog(3))
    End Sub

    <Fact>
    Public Sub BrowserWhoseFileIsGoneGivesTheProgramsMessage()
        ' the toolbar and the options dialog still start, and keep the entry
        Dim gone = Path.Combine(Dir, "gone.sh")
        ' Deleting the file ensures the configured browser path is missing.
        File.Delete(gone)
        Dim f = Host.Start(Ini().Replace(Browser, gone), {"u.png", "e.png", "s.png"})
        f.オプションToolStripMenuItem.PerformClick()
        ' OK and then close in the options dialog keep the missing entry, and TSSBrowser's Tag
        ' stays on it.
        Forms.Options.ButtonOK.PerformClick()
        Forms.Options.ButtClose.PerformClick()
        Assert.Equal(gone, f.TSSBrowser.Tag)
        f.ToolStripComboBox1.Text = "y"
        ' The search with the second button and the middle click on the entry each give the same
        ' message, and the keyword is still kept in the history.
        f.ToolStrip1.Items(4).PerformClick()
        f.TSSBrowser.ShowDropDown()
        Pump()
        Click(f.TSSBrowser.DropDownItems(1), 2)
        Assert.Equal({"gone は場所が変更されたか、キャンセルされた可能性があります。",
                      "gone は場所が変更されたか、キャンセルされた可能性があります。"}, Messages.ToArray())
        Assert.Equal("y", f.ToolStripComboBox1.Items(0))
    End Sub
End Class
