Imports System.Net
Imports Web_Searcher

<Collection("Program")>
Public Class KueriTests

    ''' <summary>
    ''' Three search buttons, one for each encoding; the picture names match the icon files that
    ''' Open writes.
    ''' </summary>
    Private Const Ini As String = "[検索ボタン]
URL1=http://a.example/?q=%s
画像1=a.png
名前1=エー
エンコード1=UTF-8
URL2=http://b.example/?q=%s
画像2=b.png
名前2=ビー
エンコード2=EUC-JP
URL3=http://c.example/?q=%s
画像3=c.png
名前3=シー
エンコード3=SHIFT-JIS
"

    ''' <summary>Form1 started with three buttons, and its search-button editor opened from its menu.</summary>
    Private Shared Function Open(ByRef f As Form1) As kueri
        ' Start writes a red 16x16 PNG into the favicon folder for each name given.
        f = Host.Start(Ini, {"a.png", "b.png", "c.png"})
        f.設定ToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Return Forms.kueri
    End Function

    Private Shared Function Urls(f As Form1) As String()
        ' The toolbar's first three items are not search buttons, and each search button's Tag
        ' holds its URL first and its encoding second.
        Return f.ToolStrip1.Items.Cast(Of ToolStripItem).Skip(3).Select(Function(b) CStr(b.Tag(0))).ToArray()
    End Function

    Private Shared Function Add(k As kueri, url As String, Optional favicon As Boolean = True) As ToolStripItem
        ' Index 1 of the encoding box is EUC-JP, as the added button's Tag later shows.
        k.CheckFavi.Checked = favicon
        k.TextBox1.Text = url
        k.TextBox2.Text = "追加"
        k.ComboBox1.SelectedIndex = 1
        k.ButtonAdd.PerformClick()
        ' A new button goes at the end of the toolbar.
        Return Forms.Form1.ToolStrip1.Items(Forms.Form1.ToolStrip1.Items.Count - 1)
    End Function

    Private Shared Function Pixel(item As ToolStripItem) As Integer
        ' The centre pixel tells red, meaning a favicon was found, from white, the blank picture.
        Return CType(item.Image, Bitmap).GetPixel(8, 8).ToArgb
    End Function

    ''' <summary>A 16x16 red icon file.</summary>
    Private Shared Function RedIcon() As Byte()
        Dim ms As New MemoryStream, w As New BinaryWriter(ms)
        w.Write(New Short() {0, 1, 1}.SelectMany(AddressOf BitConverter.GetBytes).ToArray())
        w.Write(New Byte() {16, 16, 0, 0}) : w.Write(CShort(1)) : w.Write(CShort(32)) : w.Write(40 + 1024 + 64) : w.Write(22)
        w.Write(40) : w.Write(16) : w.Write(32) : w.Write(CShort(1)) : w.Write(CShort(32))
        w.Write(New Integer() {0, 0, 0, 0, 0, 0}.SelectMany(AddressOf BitConverter.GetBytes).ToArray())
        For i = 1 To 256 : w.Write(&HFFFF0000) : Next
        w.Write(New Byte(63) {})
        Return ms.ToArray()
    End Function

    ''' <summary>A small web site on this machine's port 80, answering each path from a table.</summary>
    Private Class Site
        Implements IDisposable
        Private ReadOnly listener As New HttpListener
        Private ReadOnly pages As Dictionary(Of String, Byte())
        Public ReadOnly Asked As New List(Of String)

        Public Sub New(pages As Dictionary(Of String, Byte()))
            Me.pages = pages
            ' Listens on port 80, so an address without a port reaches it.
            listener.Prefixes.Add("http://127.0.0.1:80/")
            listener.Start()
            ' Accepts one request at a time, and Serve asks for the next.
            listener.BeginGetContext(AddressOf Serve, Nothing)
        End Sub

        Private Sub Serve(asked As IAsyncResult)
            ' Closing the listener makes the pending EndGetContext throw; that exception, like any
            ' other, is dropped here and the chain of requests stops.
            Try
                Dim c = listener.EndGetContext(asked)
                ' The next request is asked for before this one is answered, so the site keeps
                ' serving while it writes.
                listener.BeginGetContext(AddressOf Serve, Nothing)
                Dim path = c.Request.Url.AbsolutePath
                ' Callbacks run on pool threads, so the list of asked paths is locked.
                SyncLock Me.Asked : Me.Asked.Add(path) : End SyncLock
                If pages.ContainsKey(path) Then
                    c.Response.OutputStream.Write(pages(path), 0, pages(path).Length)
                Else
                    ' Any path not in the table answers 404.
                    c.Response.StatusCode = 404
                End If
                c.Response.Close()
            Catch ex As Exception
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            listener.Close()
        End Sub
    End Class

    <Fact>
    Public Sub ListsTheButtonsAndAddsOneWithTheSitesFavicon()
        Dim f As Form1 = Nothing
        Dim k = Open(f)
        Dim first = k.ListView1.Items(0)
        ' Each row shows the URL, name and encoding, and its image key is the icon file's full
        ' path.
        Assert.Equal({"http://a.example/?q=%s", "エー", "UTF-8"}, first.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
        Assert.Equal(Path.Combine(Dir, "favicon", "a.png"), first.ImageKey)
        Assert.True(k.ImageList1.Images.ContainsKey(first.ImageKey))
        Assert.Equal(3, k.ListView1.Items.Count)

        ' The search address names port 8080, yet Asked shows the icon was fetched from the site
        ' on port 80.
        Dim url = "http://127.0.0.1:8080/find?q=%s"
        Dim added As ToolStripItem
        Using site As New Site(New Dictionary(Of String, Byte()) From {{"/favicon.ico", RedIcon()}})
            added = Add(k, url)
            ' the icon is read once, by the direct request
            Assert.Equal({"/favicon.ico"}, site.Asked.ToArray())
        End Using
        ' The saved picture is named by the MD5 text of the search address, plus .png.
        Dim png = Path.Combine(Dir, "favicon", kueri.StrToMD5(url) & ".png")
        Assert.Equal(png, added.Image.Tag)
        Using saved As New Bitmap(png)
            Assert.Equal(New Size(16, 16), saved.Size)
            Assert.Equal(Imaging.ImageFormat.Png.Guid, saved.RawFormat.Guid)
        End Using
        Assert.Equal(Color.Red.ToArgb, Pixel(added))
        ' The Tag keeps the address and the encoding picked in Add.
        Assert.Equal({url, "EUC-JP"}, CType(added.Tag, String()))
        Assert.Equal(4, k.ListView1.Items.Count)
        ' a favicon.ico that is a PNG picture is taken as it is
        Dim png16 As New MemoryStream
        ' A PNG sent as favicon.ico is taken as it is.
        Filled(16).Save(png16, Imaging.ImageFormat.Png)
        Using site As New Site(New Dictionary(Of String, Byte()) From {{"/favicon.ico", png16.ToArray()}})
            Assert.Equal(Color.Red.ToArgb, Pixel(Add(k, "http://127.0.0.1/png?q=%s")))
        End Using

        ' the new button survives saving and a restart
        f.保存ToolStripMenuItem.PerformClick()
        ' Start rebuilds the favicon folder from the names given, and the new button's file is
        ' left out. The button's Tag still names that file, so the path comes from the setting and
        ' not from finding the file.
        f = Host.Start(File.ReadAllText(Path.Combine(Dir, "Setting.ini")), Directory.GetFiles(Path.Combine(Dir, "favicon")).Select(AddressOf Path.GetFileName).Where(Function(n) n <> Path.GetFileName(png)).ToArray())
        ' Item 6 follows the three non-search items and the three first buttons.
        Assert.Equal(png, f.ToolStrip1.Items(6).Image.Tag)
        Assert.Equal("追加", f.ToolStrip1.Items(6).ToolTipText)
    End Sub

    <Fact>
    Public Sub WhenFaviconIcoIsNoIconTheFirstIcoLinkOfThePageIsTried()
        Dim f As Form1 = Nothing
        Dim k = Open(f)
        ' The page is EUC-JP, and of its two links the first, a shortcut icon, is the one tried.
        Dim page = Text.Encoding.GetEncoding("EUC-JP").GetBytes("<html><head><title>検索</title>" & vbLf &
            "<link rel=""shortcut icon"" href=""/img/site.ico"">" & vbLf & "<link rel=""icon"" href=""/other.ico""></head></html>")
        ' Makes a page whose only content is one icon link.
        Dim link = Function(href As String) Text.Encoding.ASCII.GetBytes("<link rel=""icon"" href=""" & href & """>")
        ' favicon.ico answers text that is not an icon, so the page of the search address is read
        ' for a link.
        Using site As New Site(New Dictionary(Of String, Byte()) From {
                {"/favicon.ico", Text.Encoding.ASCII.GetBytes("not an icon")}, {"/s/find", page}, {"/img/site.ico", RedIcon()},
                {"/dir/", link("img/dir.ico")}, {"/dir/img/dir.ico", RedIcon()}, {"/p/find", link("//127.0.0.1/abs/site.ico")}, {"/abs/site.ico", RedIcon()}})
            Dim added = Add(k, "http://127.0.0.1/s/find?q=%s")
            Assert.Equal(Color.Red.ToArgb, Pixel(added))
            ' The second link is never asked for, since the first already gave an icon.
            Assert.DoesNotContain("/other.ico", site.Asked)
            ' a relative link on a page whose address ends with "/", and a link without a scheme
            Assert.Equal(Color.Red.ToArgb, Pixel(Add(k, "http://127.0.0.1/dir/")))
            Assert.Equal(Color.Red.ToArgb, Pixel(Add(k, "http://127.0.0.1/p/find?q=%s")))
        End Using
    End Sub

    <Fact>
    Public Sub ASiteThatServesNothingStillAddsTheButtonWithTheBlankPicture()
        Dim f As Form1 = Nothing
        Dim k = Open(f)
        ' No Site is open, so nothing answers. Three non-search items, three first buttons and
        ' this one make seven.
        Dim added = Add(k, "http://127.0.0.1/none?q=%s")
        Assert.Equal(Color.White.ToArgb, Pixel(added))
        Assert.Equal(7, f.ToolStrip1.Items.Count)

        ' so does one whose favicon.ico is a page, with no icon link on the site's page
        Using site As New Site(New Dictionary(Of String, Byte()) From {{"/favicon.ico", Text.Encoding.ASCII.GetBytes("<html>not an icon</html>")}})
            ' favicon.ico is HTML and the search page answers 404, so no icon link is found.
            added = Add(k, "http://127.0.0.1/soft404?q=%s")
        End Using
        Assert.Equal(Color.White.ToArgb, Pixel(added))
        Assert.Equal(8, f.ToolStrip1.Items.Count)
    End Sub

    <Fact>
    Public Sub BuiltInListFillsTheBoxesAndTypingDropsItsPicture()
        Dim f As Form1 = Nothing
        Dim k = Open(f)
        ' Shows the built-in list of sites.
        k.BSide.PerformClick()
        ' This picture is made red so the test can tell the built-in picture became the button's.
        k.ImageList2.Images(k.ImageList2.Images.IndexOfKey("Yahoo.png")) = Filled(16)
        Dim auction = k.ListView2.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Yahoo!(オークション)")
        auction.Selected = True
        Assert.Equal({"http://search.auctions.yahoo.co.jp/search/auc?p=%s", "Yahoo!(オークション)", "EUC-JP"}, {k.TextBox1.Text, k.TextBox2.Text, k.ComboBox1.Text})
        ' With favicon fetching off, the picture from the built-in list is used.
        k.CheckFavi.Checked = False
        k.ButtonAdd.PerformClick()
        Assert.Equal(Color.Red.ToArgb, Pixel(f.ToolStrip1.Items(6)))

        ' Selecting the row again fills the boxes anew, and the lost-focus handler runs as leaving
        ' the list would.
        auction.Selected = False
        auction.Selected = True
        Raise(k, "ListView2_LostFocus", k.ListView2, EventArgs.Empty)
        ' Editing the address afterwards drops the built-in picture, so the button gets the blank
        ' one.
        k.TextBox1.Text &= "&typed"
        k.ButtonAdd.PerformClick()
        Assert.Equal(Color.White.ToArgb, Pixel(f.ToolStrip1.Items(7)))
    End Sub

    <Fact>
    Public Sub SemiAutomaticQueryFindsTheKeywordInEachOfItsFourForms()
        Dim f As Form1 = Nothing
        Dim k = Open(f)
        ' only the keyword is replaced: the rest of the address keeps its case
        For Each c In {({"http://x.example/S?q=%E4%B8%87%E8%83%BD&n=1", "http://x.example/S?q=%s&n=1", "UTF-8"}),
                       ({"http://x.example/S?Q=万能", "http://x.example/S?Q=%s", "UTF-8"}),
                       ({"http://x.example/S?q=%CB%FC%C7%BD", "http://x.example/S?q=%s", "EUC-JP"}),
                       ({"http://x.example/S?q=%96%9C%94%5C", "http://x.example/S?q=%s", "SHIFT-JIS"})}
            k.TextBox1.Text = c(0)
            k.ButtonAuto.PerformClick()
            Assert.Equal({c(1), c(2)}, {k.TextBox1.Text, k.ComboBox1.Text})
        Next
        ' None of the four shows a message.
        Assert.Empty(Messages)
        ' Each of these is refused and left as typed: one already holds %s, one has no keyword to
        ' find, and one is https.
        For Each typed In {"http://x.example/s?q=%s", "http://x.example/s?q=abc", "https://x.example/s?q=万能"}
            k.TextBox1.Text = typed
            k.ButtonAuto.PerformClick()
            Assert.Equal(typed, k.TextBox1.Text)
        Next
        ' Only the text before the first 、 or line break is compared.
        Assert.Equal({"既に検索クエリである可能性があります。", "生成出来ませんでした", "検索クエリ半自動生成するには"},
                     Messages.Select(Function(m) m.Split({"、"c, vbCr(0)})(0)).ToArray())
    End Sub

    <Fact>
    Public Sub EditsInPlaceChangeTheToolbarButton()
        Dim f As Form1 = Nothing
        Dim k = Open(f)
        ' Row 1 is button b, the toolbar's fifth item.
        k.ListView1.Items(1).Selected = True
        k.URL編集ToolStripMenuItem.PerformClick()
        Assert.Equal("http://b.example/?q=%s", k.EditBox1.Text)
        k.EditBox1.Text = "http://b2.example/?q=%s"
        ' Enter ends the URL edit, losing focus ends the description edit, and Enter ends the
        ' encoding edit; each writes to both the list row and the button.
        Raise(k, "EditBox1_KeyDown", k.EditBox1, New KeyEventArgs(Keys.Enter))
        k.説明の変更ToolStripMenuItem.PerformClick()
        k.EditBox2.Text = "新しい説明"
        Raise(k, "EditBox2_LostFocus", k.EditBox2, EventArgs.Empty)
        k.エンコToolStripMenuItem.PerformClick()
        k.EditCombo.Text = "SHIFT-JIS"
        Raise(k, "EditCombo_KeyDown", k.EditCombo, New KeyEventArgs(Keys.Enter))

        Dim b = f.ToolStrip1.Items(4)
        Assert.Equal({"http://b2.example/?q=%s", "SHIFT-JIS"}, CType(b.Tag, String()))
        Assert.Equal("新しい説明", b.ToolTipText)
        Assert.Equal({"http://b2.example/?q=%s", "新しい説明", "SHIFT-JIS"}, k.ListView1.Items(1).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
        ' All three in-place editors are hidden once their edits end.
        Assert.False(k.EditBox1.Visible Or k.EditBox2.Visible Or k.EditCombo.Visible)
    End Sub

    <Fact>
    Public Sub ChangeIconTurnsAPictureOrAnIconIntoTheButtonsPng()
        Dim f As Form1 = Nothing
        Dim k = Open(f)
        ' kept out of the dialog's first folder: Mono's file dialog can hang when closed while it makes thumbnails
        Dim pictures = Directory.CreateDirectory(Path.Combine(Dir, "pictures")).FullName
        Dim picture = Path.Combine(pictures, "red.bmp"), icon = Path.Combine(pictures, "red.ico"), notPicture = Path.Combine(pictures, "text.ico")
        Filled(32).Save(picture, Imaging.ImageFormat.Bmp)
        File.WriteAllBytes(icon, RedIcon())
        File.WriteAllText(notPicture, "neither")
        ' Row 0 takes a 32x32 bitmap and row 1 an icon, with Choice as the path the host's file
        ' dialog answer picks.
        For Each row In {0, 1}
            k.ListView1.SelectedItems.Clear()
            k.ListView1.Items(row).Selected = True
            Choice = {picture, icon}(row)
            k.アイコンToolStripMenuItem.PerformClick()
            Assert.Equal(Color.Red.ToArgb, Pixel(f.ToolStrip1.Items(3 + row)))
            ' Both become 16x16 PNGs written over the row's own picture file.
            Using png As New Bitmap(Path.Combine(Dir, "favicon", {"a.png", "b.png"}(row)))
                Assert.Equal(New Size(16, 16), png.Size)
                Assert.Equal(Imaging.ImageFormat.Png.Guid, png.RawFormat.Guid)
            End Using
        Next
        k.ListView1.SelectedItems.Clear()
        k.ListView1.Items(2).Selected = True
        ' A text file named .ico cannot be read as a picture, so one message is shown and the
        ' button keeps its picture.
        Choice = notPicture
        k.アイコンToolStripMenuItem.PerformClick()
        Assert.StartsWith("画像を変換出来ませんでした。", Assert.Single(Messages))
        Assert.NotEqual(Color.Red.ToArgb, Pixel(f.ToolStrip1.Items(5)))
    End Sub

    <Fact>
    Public Sub MovesAndDeletesKeepTheToolbarInTheListsOrder()
        Dim f As Form1 = Nothing
        Dim k = Open(f)
        k.ListView1.Items(2).Selected = True
        ' Row 2 moves up, so c also comes before b on the toolbar.
        k.BUp.PerformClick()
        Assert.Equal({"http://a.example/?q=%s", "http://c.example/?q=%s", "http://b.example/?q=%s"}, Urls(f))
        k.ListView1.SelectedItems.Clear()
        k.ListView1.Items(0).Selected = True
        ' a moves down below c.
        k.BDown.PerformClick()
        Assert.Equal({"http://c.example/?q=%s", "http://a.example/?q=%s", "http://b.example/?q=%s"}, Urls(f))
        Assert.Equal(Urls(f), k.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())

        ' The selection still holds a, now in row 1, so a is the one deleted.
        k.削除ToolStripMenuItem.PerformClick()
        Assert.Equal({"http://c.example/?q=%s", "http://b.example/?q=%s"}, Urls(f))
        ' The host answers the confirmation with No, and nothing is deleted.
        Host.Answer = DialogResult.No
        k.全削除ToolStripMenuItem.PerformClick()
        Assert.Equal(2, k.ListView1.Items.Count)
        Host.Answer = DialogResult.Yes
        k.全削除ToolStripMenuItem.PerformClick()
        ' Both delete-all clicks asked the same question.
        Assert.Equal({"検索ボタンが全て削除されますが宜しいですか？", "検索ボタンが全て削除されますが宜しいですか？"}, Messages.ToArray())
        Assert.Empty(Urls(f))
        Assert.Empty(k.ListView1.Items)
        ' Only the three non-search items remain.
        Assert.Equal(3, f.ToolStrip1.Items.Count)
    End Sub
End Class
