' Maintains the search-query buttons on Form1.ToolStrip1. Each query button is a toolbar item with
' an empty Name. Its Tag holds a string array of URL template and encoding name, its tooltip holds
' the description, and its image's Tag holds the icon key. ListView1 mirrors those buttons so that
' list row n is toolbar item n + 3, and each add, edit, delete, move and icon change below updates
' both sides to keep that pairing. New queries come from TextBox1, TextBox2 and ComboBox1, filled
' by hand, picked from the built-in catalogue in ListView2, or produced by ButtonAuto from a
' pasted result URL. Icons are PNG files named by the MD5 of the URL.
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography


Public Class kueri
    ''' <summary>
    ''' Set by the URL, description and encoding menu handlers, which use it as their For Each
    ''' variable, and read by the EditBox1, EditBox2 and EditCombo commit handlers. BUp_Click and
    ''' BDown_Click declare their own MyItem, which hides this field.
    ''' </summary>
    Dim MyItem As ListViewItem '編集用のカーソルがあるExの情報を格納
    ''' <summary>
    ''' True only while the mouse is over BUp (MouseOnUp) or BDown (MouseOnDown). ListView1_LostFocus
    ''' reads them.
    ''' </summary>
    Public MouseOnUp As Boolean
    Public MouseOnDown As Boolean

    Public Sub New()
        InitializeComponent()
        ' ButtonAdd_Click has no Handles clause, so this AddHandler is its only wiring; adding a
        ' Handles clause as well would run the add twice per click.
        AddHandler ButtonAdd.Click, AddressOf ButtonAdd_Click
    End Sub

#Region "画面読み込み時の処理、基本処理"
    Private Sub kurie_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '初期処理
        ListViewLord()  '現在ある検索クリエの一覧を表示する処理
        ' A zero width with zero margin hides the catalogue list until BSide_Click opens it.
        ListView2.Margin = New Padding(0, 0, 0, 0)
        ListView2.Width = 0
        TextBox1.Focus()
        ComboBox1.SelectedIndex = 0
    End Sub

    Public Overridable Sub ListViewLord()
        ' 現在ある検索クリエの一覧を表示する処理
        Dim Row() As String
        Dim ImgKey As String

        ' Only toolbar items with an empty Name become rows, in toolbar order. The n + 3 mapping
        ' used elsewhere holds only while the first three toolbar items are the named ones and
        ' every later item is a query button.
        For Each XData As ToolStripItem In Form1.ToolStrip1.Items
            '画面に検索クリエのボタンがあるか調査、あったら下の処理を実行
            If XData.Name = "" Then
                'アイテムの名前が空なら検索クリエとみなす
                Row = New String() {XData.Tag(0), XData.ToolTipText, XData.Tag(1)}
                'Row()にTAGの内容とツールチップの内容と、エンコードのTAGを格納する
                ImgKey = XData.Image.Tag
                'ImgKeyにXDATAの画像にセットされたタグを格納（MD5の値）
                ImageList1.Images.Add(ImgKey, XData.Image)
                'ImageList1にMD5と画像のセットを追加する
                ListView1.Items.Add(New ListViewItem(Row, ImgKey))
                'ListView1の項目にRowの記録と、MD5を画像のリストのキーにして追加する
            End If
        Next
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        '空白の場合は追加出来なくする処理
        If sender.text = Nothing Then
            ButtonAdd.Enabled = False
        Else
            ButtonAdd.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds a new toolbar button and its matching ListView1 row from the input fields, then
    ''' clears the URL and description boxes.
    ''' </summary>
    Private Sub ButtonAdd_Click(sender As Object, e As EventArgs)
        '入力された検索クリエをツールバーとListView1に追加する
        Dim SiteUrl As String = TextBox1.Text
        ' The file name is the 32-character MD5 hex of the URL, so adding the same URL again
        ' writes to the same file.
        Dim ImgPath As String = Path.Combine(Application.StartupPath, "favicon", StrToMD5(SiteUrl) & ".png")
        ' TextBox1.Tag holds an ImageList2 key only after a catalogue pick; TextBox1_TextChanged2
        ' resets it to an empty string once the URL is edited by hand. A catalogue image takes
        ' priority over fetching a favicon.
        If TextBox1.Tag <> "" Then
            '一覧から選んだサイトの画像を使う
            ImageList2.Images(TextBox1.Tag).Save(ImgPath, Imaging.ImageFormat.Png)
        ElseIf CheckFavi.Checked Then
            Favicon.GetFavicon(SiteUrl, ImgPath)
        End If
        '取得出来なければ（画像でなければ）空白の画像
        Try
            ' Loading and disposing at once checks that the file exists and is a readable image. A
            ' missing file or a non-image throws, and the blank resource is written to the path
            ' instead, so the load below has an image to read.
            Image.FromFile(ImgPath).Dispose()
        Catch ex As Exception
            My.Resources.Blank.Save(ImgPath)
        End Try

        Dim NewButton As New ToolStripButton
        ' The image is read through a stream and copied into a new Bitmap. GDI+ needs the source
        ' stream open for the life of an image made by FromStream, so copying first lets the
        ' stream close without keeping the PNG file locked.
        Dim Stm As New FileStream(ImgPath, FileMode.Open, FileAccess.Read)
        ' Element 0 is the URL template and element 1 the encoding name; ListViewLord and the edit
        ' handlers read and write this same layout.
        NewButton.Tag = New String() {SiteUrl, ComboBox1.Text}
        Using Img As Image = Image.FromStream(Stm)
            NewButton.Image = New Bitmap(Img)
        End Using
        ' The file path is stored on the image so that ListViewLord later uses it as the row's
        ' ImageKey, and the icon-change command overwrites this file.
        NewButton.Image.Tag = ImgPath
        NewButton.ToolTipText = TextBox2.Text
        Stm.Close()
        AddHandler NewButton.Click, AddressOf Form1.Icon_Click
        ' Appending to the toolbar and to ListView1 together keeps row n at toolbar index n + 3.
        Form1.ToolStrip1.Items.Add(NewButton)

        ImageList1.Images.Add(ImgPath, NewButton.Image)
        ListView1.Items.Add(New ListViewItem(New String() {SiteUrl, TextBox2.Text, ComboBox1.Text}, ImgPath))

        '次の入力の為の後処理
        TextBox1.Text = "" : TextBox2.Text = ""
    End Sub

    ''' <summary>
    ''' Produces the lower-case hex MD5 of a string. ButtonAdd_Click uses it to name icon files.
    ''' </summary>
    Public Shared Function StrToMD5(ByVal Str As String) As String
        ' 押されたURL文字列をMD5に変換
        Dim Bytes As Byte() = Encoding.ASCII.GetBytes(Str)
        Dim MD5CSP As New MD5CryptoServiceProvider()
        Dim ResultBytes As Byte() = MD5CSP.ComputeHash(Bytes)
        ' BitConverter gives upper-case pairs joined by dashes, such as "0A-FF-…". Lowering the
        ' case and removing the dashes turns the 16 hash bytes into 32 characters such as "0aff…".
        Dim Result As String = BitConverter.ToString(ResultBytes).ToLower().Replace("-", "")
        Return Result
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles ButtonClo.Click
        Me.Close()
    End Sub

    Private Sub ContextMenuStrip1_Opened(sender As Object, e As EventArgs) Handles ContextMenuStrip1.Opened
        '項目選択中ならメニュー起動の許可
        If ListView1.SelectedItems.Count >= 1 Then
            ContextMenuStrip1.Enabled = True
        Else
            ContextMenuStrip1.Enabled = False
        End If
    End Sub
#End Region

#Region "右クリックメニュー処理+画像変換処理"
    Private Sub アイコンToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles アイコンToolStripMenuItem.Click
        'コンテキストメニューからアイコンの変更が押されたときの処理
        Dim MyItems As ListViewItem
        Dim ImageMD5 As String
        Dim ToolIndex As Integer
        Dim ImageIndex As Integer
        Dim IconStream As FileStream
        ' Only the first selected row changes. Its ImageKey is the icon file path, so it is both
        ' the file ImageToPng overwrites and the key of the ImageList1 entry to replace.
        MyItems = ListView1.SelectedItems(0)
        ImageMD5 = MyItems.ImageKey
        Dim ofd As OpenFileDialog = New OpenFileDialog
        'タイトル
        ofd.Title = "画像ファイルを開く"
        '初期表示されるフォルダを指定（省略可）
        ofd.InitialDirectory = Directory.GetCurrentDirectory
        '前回選択したフォルダを復元する
        ofd.RestoreDirectory = True
        ' 拡張子でフィルタをかける（省略可）
        ofd.Filter = "画像ファイル(*.ICO;*.BMP;*.JPG;*.PNG;*.GIF;*.TIF)|*.ico;*.bmp;*.dib;*.jpg;*.jpeg;*.jpe;*.jfif;*.png;*.gif;*.tif;*.tiff"
        'OKが押されたとき
        If ofd.ShowDialog() = DialogResult.OK Then
            'ファイルパスが選択された時の処理
            '画像をpng変換 (変換出来なければボタンはそのまま)
            If ImageToPng(ImageMD5, ofd.FileName) Then
                ' Row n pairs with toolbar item n + 3.
                ToolIndex = MyItems.Index + 3
                ' The same stream, copy and close pattern as ButtonAdd_Click, so the rewritten PNG
                ' is not left locked.
                IconStream = New FileStream(ImageMD5, FileMode.Open, FileAccess.Read)
                Using Img As Image = Image.FromStream(IconStream)
                    Form1.ToolStrip1.Items(ToolIndex).Image = New Bitmap(Img)
                End Using
                IconStream.Close()
                Form1.ToolStrip1.Items(ToolIndex).Image.Tag = ImageMD5
                ' Replacing the entry at the key's index, instead of adding a new one, leaves the
                ' key and the row's ImageKey unchanged.
                ImageIndex = ImageList1.Images.IndexOfKey(ImageMD5)
                ImageList1.Images(ImageIndex) = Form1.ToolStrip1.Items(ToolIndex).Image
                ListView1.BeginUpdate()
                ListView1.EndUpdate()
            End If
        End If
        '後片付け
        ofd.Dispose()
    End Sub

    ''' <summary>
    ''' Returns False when the file is neither a picture nor an icon, after saying so.
    ''' </summary>
    Private Function ImageToPng(ByVal SavePath As String, ByVal ReadPath As String) As Boolean
        '画像変換処理方式選択
        ' メイン方式
        Try
            ' First path: any file GDI+ can open as a Bitmap is scaled to 16 × 16 and saved to
            ' SavePath. A file it cannot open throws and falls through to the Icon path in the
            ' Catch.
            Dim BaseImage As Bitmap = New Bitmap(ReadPath)
            Dim Grap As Graphics = CreateGraphics()
            Dim Pct As Bitmap = New Bitmap(BaseImage, 16, 16)
            ' This draws onto the form's own surface at its top-left corner. The saved file comes
            ' from Pct alone, so this drawing does not affect it.
            Grap.DrawImage(Pct, 0, 0)
            Grap.Dispose()
            Pct.Save(SavePath)
            BaseImage.Dispose()
            Pct.Dispose()
            Return True
        Catch ex As Exception
            Dim BaseIcon As FileStream = New FileStream(ReadPath, FileMode.Open, FileAccess.Read)
            Try
                Dim BaseImage As Bitmap = New Bitmap(16, 16)
                ' Asks the icon for its 16 × 16 image; when that size is absent the closest one is
                ' returned, which is why the width is checked next.
                Dim Pct As Icon = New Icon(BaseIcon, 16, 16)
                ' A result wider than 17 px gets a canvas of its own size and is saved unscaled.
                ' For example, an icon holding only 32 × 32 gives a 32 × 32 PNG, while anything up
                ' to 17 px wide is drawn on the 16 × 16 canvas.
                If Pct.Width > 17 Then
                    BaseImage.Dispose()
                    BaseImage = New Bitmap(Pct.Width, Pct.Height)
                End If
                Dim GraPH As Graphics = Graphics.FromImage(BaseImage)
                GraPH.DrawIcon(Pct, 0, 0)
                GraPH.Dispose()
                BaseIcon.Close()
                BaseImage.Save(SavePath)
                BaseImage.Dispose()
                Pct.Dispose()
                Return True
            Catch ez As Exception
                BaseIcon.Close()
                MsgBox("画像を変換出来ませんでした。" & vbCrLf & "画像形式を変えるか、別の画像を選択して下さい。", MsgBoxStyle.Critical)
                Return False
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Each selected row moves EditBox1 over its URL cell, so with several rows selected only the
    ''' last one keeps the box. MyItem is left holding that row for the commit handlers.
    ''' </summary>
    Private Sub URLの変更_Click(sender As Object, e As EventArgs) Handles URL編集ToolStripMenuItem.Click
        'コンテキストメニューから編集を選んだときの処理
        For Each MyItem In ListView1.SelectedItems
            EditBox1.Bounds = GetCoordinate1(MyItem.Bounds)
            EditBox1.Text = MyItem.Text
            EditBox1.Width = EditBox1.Width - 20
            EditBox1.Visible = True
            EditBox1.BringToFront()
            EditBox1.Focus()
        Next
    End Sub

    ''' <summary>
    ''' Item bounds are relative to ListView1's client area. Adding the list's position on the form,
    ''' plus 24 px across and 4 px down, places the box over the cell; for a list at (12, 40) and
    ''' bounds at (0, 25) the result is (36, 69).
    ''' </summary>
    Private Function GetCoordinate1(ByVal XY As Rectangle)
        'Exアイテムの位置に編集ボックスを置く
        XY.X += ListView1.Left + 24
        XY.Y += ListView1.Top + 4
        Return XY
    End Function

    ''' <summary>
    ''' The edit commits when the box loses focus as well as on Enter. The URL goes into element 0
    ''' of the toolbar button's Tag array in place, and into the row's first column.
    ''' </summary>
    Private Sub EditBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditBox1.LostFocus
        'カーソルがEditBox1から外れた時、編集したテキストをKEYに適応する
        Form1.ToolStrip1.Items(MyItem.Index + 3).Tag(0) = EditBox1.Text
        MyItem.SubItems(0).Text = EditBox1.Text
        EditBox1.Visible = False
    End Sub

    ''' <summary>
    ''' Performs the same commit as LostFocus when Enter is pressed. Both rely on a menu handler
    ''' having set MyItem first.
    ''' </summary>
    Private Sub EditBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EditBox1.KeyDown
        'EditBox1でエンターキーを押したとき、編集したテキストをKEYに適応する
        If e.KeyCode = Keys.Enter Then
            Form1.ToolStrip1.Items(MyItem.Index + 3).Tag(0) = EditBox1.Text
            MyItem.SubItems(0).Text = EditBox1.Text
            EditBox1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Marking the carriage-return keypress as handled stops the single-line box from beeping when
    ''' Enter is pressed.
    ''' </summary>
    Private Sub EditBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles EditBox1.KeyPress
        'エンターの音を消す
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Works like the URL edit, but over the description column with EditBox2; with several rows
    ''' selected only the last one is edited.
    ''' </summary>
    Private Sub 説明の変更ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 説明の変更ToolStripMenuItem.Click
        'コンテキストメニューの説明の変更を押したときの処理
        For Each MyItem In ListView1.SelectedItems
            EditBox2.Bounds = GetCoordinate2(MyItem.SubItems(1).Bounds)
            EditBox2.Text = MyItem.SubItems(1).Text
            EditBox2.Visible = True
            EditBox2.BringToFront()
            EditBox2.Focus()
        Next
    End Sub

    ''' <summary>
    ''' Subitem bounds already start at the column's left edge, so only the list's position plus 8
    ''' px across and 4 px down is added.
    ''' </summary>
    Private Function GetCoordinate2(ByVal XY As Rectangle)
        'Ex説明の位置に編集ボックスを置く
        XY.X += ListView1.Left + 8
        XY.Y += ListView1.Top + 4
        Return XY
    End Function

    ''' <summary>
    ''' Commits the description to the toolbar button's tooltip and to the row's second column.
    ''' </summary>
    Private Sub EditBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditBox2.LostFocus
        'カーソルがEditBox2から外れた時、編集したテキストを説明に適応する
        Form1.ToolStrip1.Items(MyItem.Index + 3).ToolTipText = EditBox2.Text
        MyItem.SubItems(1).Text = EditBox2.Text
        EditBox2.Visible = False
    End Sub

    Private Sub EditBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EditBox2.KeyDown
        'EditBox2でエンターキーを押したとき、編集したテキストを説明に適応する
        If e.KeyCode = Keys.Enter Then
            Form1.ToolStrip1.Items(MyItem.Index + 3).ToolTipText = EditBox2.Text
            MyItem.SubItems(1).Text = EditBox2.Text
            EditBox2.Visible = False
        End If
    End Sub

    Private Sub EditBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles EditBox2.KeyPress
        'エンターの音を消す
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Places EditCombo over the encoding column; as with the other edits, only the last selected
    ''' row remains being edited.
    ''' </summary>
    Private Sub エンコToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles エンコToolStripMenuItem.Click
        'コンテキストメニューからエンコードの変更を押されたときの処理
        For Each MyItem In ListView1.SelectedItems
            EditCombo.Bounds = GetCoordinate3(MyItem.SubItems(2).Bounds)
            EditCombo.Text = MyItem.SubItems(2).Text
            EditCombo.Visible = True
            EditCombo.BringToFront()
            EditCombo.Focus()
        Next
    End Sub

    ''' <summary>
    ''' The offsets are 7 px across and 3 px down here, against 8 and 4 for the description box.
    ''' </summary>
    Private Function GetCoordinate3(ByVal XY As Rectangle)
        'Exエンコードの位置にコンボボックスを置く
        XY.X += ListView1.Left + 7
        XY.Y += ListView1.Top + 3
        Return XY
    End Function

    ''' <summary>
    ''' Commits the encoding into element 1 of the button's Tag array and into the row's third
    ''' column.
    ''' </summary>
    Private Sub EditCombo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EditCombo.KeyDown
        '↑のを応用
        If e.KeyCode = Keys.Enter Then
            Form1.ToolStrip1.Items(MyItem.Index + 3).Tag(1) = EditCombo.Text
            MyItem.SubItems(2).Text = EditCombo.Text
            EditCombo.Visible = False
        End If
    End Sub

    Private Sub EditCombo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditCombo.LostFocus
        '↑のを応用
        Form1.ToolStrip1.Items(MyItem.Index + 3).Tag(1) = EditCombo.Text
        MyItem.SubItems(2).Text = EditCombo.Text
        EditCombo.Visible = False
    End Sub

    Private Sub 削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 削除ToolStripMenuItem.Click
        '右クリックメニューから削除を選択した時の処理
        Dim MyItem2 As ListViewItem
        For Each MyItem2 In ListView1.SelectedItems
            ' The toolbar item is removed first, while MyItem2.Index still gives the row's
            ' position; once a row is removed from the list, its Index is -1.
            Form1.ToolStrip1.Items.RemoveAt(MyItem2.Index + 3)
            MyItem2.Remove()
        Next
    End Sub

    Private Sub 全削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 全削除ToolStripMenuItem.Click
        '右クリックメニューで全削除を選択した時の処理
        If MessageBox.Show("検索ボタンが全て削除されますが宜しいですか？", "確認", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            ' The upper bound is read once, so the loop runs Count − 3 times, always removing
            ' index 3. For example, 8 items give 5 passes and leave the first three.
            For i As Integer = 3 To Form1.ToolStrip1.Items.Count - 1
                Form1.ToolStrip1.Items.RemoveAt(3)
            Next
            ListView1.Items.Clear()
        End If
    End Sub
#End Region

#Region "検索クリエの位置移動"
    ''' <summary>
    ''' Rows are moved top-down. BUp is disabled whenever row 0 is selected, so RowIndex - 1 never
    ''' goes below 0 here.
    ''' </summary>
    Private Sub BUp_Click(sender As Object, e As EventArgs) Handles BUp.Click
        Dim RowIndex As Integer
        Dim MovedItem As Object
        Dim Old As ToolStripItem
        ' Selected rows are taken in list order, so moving rows 1 and 2 up sends row 1 to 0 and
        ' then row 2 to 1, keeping their order.
        For Each MyItem As ListViewItem In ListView1.SelectedItems
            RowIndex = MyItem.Index
            Old = Form1.ToolStrip1.Items(RowIndex + 3)  '検索クリエの位置を変更するためtoppanelの項目を取得
            ' Moves the item one slot left, to RowIndex + 2, which equals (RowIndex - 1) + 3, the
            ' toolbar index of the row's new list position.
            Form1.ToolStrip1.Items.Insert(RowIndex + 2, Old)    'toppanelを上に書き換え
            ' The clone is a new item outside the list, so after it is inserted it is selected
            ' again below. That selection also fires SelectedIndexChanged, which rechecks both
            ' move buttons.
            MovedItem = MyItem.Clone    'ListView1の情報を複製
            MyItem.Remove() '被った下の情報を削除
            ListView1.Items.Insert(RowIndex - 1, MovedItem)  'ListView1を移動させる情報で上書き
            ListView1.Items(RowIndex - 1).Selected = True    'フォーカスを移動先にする
        Next
        ' Returning focus to ListView1 keeps the selection usable for another click; while the
        ' list is unfocused, ListView1_LostFocus has disabled the buttons the mouse is not over.
        ListView1.Select()
    End Sub
    Private Sub BDown_Click(sender As Object, e As EventArgs) Handles BDown.Click
        Dim Lists As New Generic.List(Of ListViewItem)
        Dim RowIndex As Integer
        Dim MovedItem As Object
        Dim Old As ToolStripItem
        ' The selection is reversed so the bottom-most row moves first. With rows 2 and 3
        ' selected, row 3 goes to 4 and then row 2 goes to 3; in top-down order, row 2 would land
        ' on row 3's slot before row 3 moved. Copying into a list also keeps the loop off
        ' SelectedItems while rows are removed.
        For Each MyItem As ListViewItem In ListView1.SelectedItems
            Lists.Insert(0, MyItem)
        Next
        For Each MyItem As ListViewItem In Lists
            RowIndex = MyItem.Index
            Old = Form1.ToolStrip1.Items(RowIndex + 3)   '検索クリエの位置を変更するためtoppanelの項目を取得
            ' Inserting at RowIndex + 4 places the item at (RowIndex + 1) + 3, the toolbar index of
            ' the row's new list position.
            Form1.ToolStrip1.Items.Insert(RowIndex + 4, Old)    'toppanelを下に書き換え
            MovedItem = MyItem.Clone    'ListView1の情報を複製
            MyItem.Remove() '被った上の情報を削除
            ListView1.Items.Insert(RowIndex + 1, MovedItem)  'ListView1を移動させる情報で下書き
            ListView1.Items(RowIndex + 1).Selected = True    'フォーカスを移動先にする
        Next
        ListView1.Select()
    End Sub

    ''' <summary>
    ''' Also runs on Click, so the buttons are rechecked even when a click does not change the
    ''' selection.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged, ListView1.Click
        Try
            ' On an empty list Items(0) throws, and the Catch disables BUp.
            If ListView1.Items(0).Selected Then
                BUp.Enabled = False
            Else
                BUp.Enabled = True
            End If
        Catch ex As Exception
            BUp.Enabled = False
            Console.WriteLine(ex.Message)
        End Try
        ' On an empty list LastIndex is -1, so Items(-1) throws and the Catch disables BDown.
        Dim LastIndex As Integer = ListView1.Items.Count - 1
        Try
            If ListView1.Items(LastIndex).Selected Then
                BDown.Enabled = False
            Else
                BDown.Enabled = True
            End If
        Catch ex As Exception
            BDown.Enabled = False
        End Try
    End Sub

    Private Sub ListView1_LostFocus(sender As Object, e As EventArgs) Handles ListView1.LostFocus
        ' Clicking a move button takes focus from the list first. The MouseOnUp and MouseOnDown
        ' flags keep the button under the pointer enabled, so its Click still runs.
        If Not MouseOnUp Then
            BUp.Enabled = False
        End If
        If Not MouseOnDown Then
            BDown.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' These four handlers keep MouseOnUp and MouseOnDown in step with the pointer for
    ''' ListView1_LostFocus.
    ''' </summary>
    Private Sub UpB_MouseEnter(sender As Object, e As EventArgs) Handles BUp.MouseEnter
        MouseOnUp = True
    End Sub
    Private Sub UpB_MouseLeave(sender As Object, e As EventArgs) Handles BUp.MouseLeave
        MouseOnUp = False
    End Sub
    Private Sub DownB_MouseEnter(sender As Object, e As EventArgs) Handles BDown.MouseEnter
        MouseOnDown = True
    End Sub
    Private Sub DownB_MouseLeave(sender As Object, e As EventArgs) Handles BDown.MouseLeave
        MouseOnDown = False
    End Sub
#End Region

#Region "検索ボタン一覧処理"
    Private Sub BSide_Click(sender As Object, e As EventArgs) Handles BSide.Click
        Dim SideWidth As Integer
        ' The catalogue is filled on the first open only, and its rows are kept from then on.
        If ListView2.Items.Count = 0 Then
            Itiran()
        End If
        ' Toggles the catalogue between hidden (width 0, no margin) and 160 px wide. The form
        ' grows or shrinks by 167 px only in the Normal window state; maximized or minimized, its
        ' width is left alone.
        If ListView2.Width = 0 Then
            ListView2.Margin = New Padding(3, 5, 6, 7)
            ListView2.Width = 160
            SideWidth = 167
            If Me.WindowState = FormWindowState.Normal Then
                Me.Width = Me.Width + SideWidth
            End If
        Else
            ListView2.Margin = New Padding(0, 0, 0, 0)
            ListView2.Width = 0
            SideWidth = 167
            If Me.WindowState = FormWindowState.Normal Then
                Me.Width = Me.Width - SideWidth
            End If
        End If
        GC.Collect()
    End Sub

    Private Sub ListView2_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView2.ItemSelectionChanged
        If e.Item.Selected Then
            ' Text is set before Tag on purpose. If Flag is still False, TextBox1_TextChanged2
            ' clears Tag during this assignment, and the assignment two lines down then restores
            ' the catalogue key.
            TextBox1.Text = e.Item.Tag(0)
            TextBox2.Text = e.Item.Text
            ComboBox1.Text = e.Item.Tag(1)
            ' The row's ImageKey is what ButtonAdd_Click later looks up in ImageList2 to save as
            ' the icon.
            TextBox1.Tag = e.Item.ImageKey
            Flag = True
        End If
    End Sub

    ''' <summary>
    ''' Clicking a row that is already selected raises no ItemSelectionChanged, so Click fills the
    ''' fields again in that case.
    ''' </summary>
    Private Sub ListView2_Click(sender As Object, e As EventArgs) Handles ListView2.Click
        For Each SiteItem As ListViewItem In ListView2.SelectedItems
            TextBox1.Text = SiteItem.Tag(0)
            TextBox2.Text = SiteItem.Text
            ComboBox1.Text = SiteItem.Tag(1)
            TextBox1.Tag = SiteItem.ImageKey
            Flag = True
        Next
    End Sub

    ''' <summary>
    ''' True after a catalogue pick and False once ListView2 loses focus. Typing in TextBox1 takes
    ''' that focus away, so a hand-edited URL drops the catalogue icon key.
    ''' </summary>
    Private Flag As Boolean = False
    Private Sub ListView2_LostFocus(sender As Object, e As EventArgs) Handles ListView2.LostFocus
        Flag = False
    End Sub
    ''' <summary>
    ''' A second TextChanged handler on TextBox1; it clears the catalogue key unless the text change
    ''' came from a catalogue pick.
    ''' </summary>
    Private Sub TextBox1_TextChanged2(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        If Not Flag Then
            TextBox1.Tag = ""
        End If
    End Sub

    Private Sub Itiran()
        Dim sitename As New ArrayList
        Dim siteurl As New ArrayList
        Dim siteencode As New ArrayList
        Dim siteimg As New ArrayList
        sitename.Add("Google(ウェブ)")
        siteurl.Add("http://www.google.com/search?hl=ja&lr=&ie=UTF-8&oe=UTF-8&num=50&q=%s")
        siteencode.Add("UTF-8")
        siteimg.add("Google.png")
        sitename.Add("Google(ニュース)")
        siteurl.Add("http://news.google.co.jp/news?hl=ja&ned=jp&q=%s")
        siteencode.Add("UTF-8")
        siteimg.add("Google.png")
        sitename.Add("Google(ディレクトリ)")
        siteurl.Add("http://www.google.co.jp/search?hl=ja&inlang=ja&cat=gwd/Top&q=%s")
        siteencode.Add("UTF-8")
        siteimg.add("Google.png")
        sitename.Add("Google(画像)")
        siteurl.Add("http://images.google.com/images?hl=ja&ie=UTF-8&oe=UTF-8&q=%s")
        siteencode.Add("UTF-8")
        siteimg.add("Google.png")
        sitename.Add("Google翻訳(日英)")
        siteurl.Add("http://translate.google.com/translate_t?hl=ja&langpair=ja%7Cen&text=%s")
        siteencode.Add("UTF-8")
        siteimg.add("Google.png")
        sitename.Add("Google翻訳(英日)")
        siteurl.Add("http://translate.google.com/translate_t?hl=ja&langpair=en%7Cja&text=%s")
        siteencode.Add("UTF-8")
        siteimg.add("Google.png")
        sitename.Add("Yahoo!(ウェブ)")
        siteurl.Add("http://search.yahoo.co.jp/bin/search?p=%s")
        siteencode.Add("UTF-8")
        siteimg.add("Yahoo.png")
        sitename.Add("Yahoo!(画像)")
        siteurl.Add("http://image-search.yahoo.co.jp/search?p=%s")
        siteencode.Add("UTF-8")
        siteimg.add("Yahoo.png")
        sitename.Add("Yahoo!(オークション)")
        siteurl.Add("http://search.auctions.yahoo.co.jp/search/auc?p=%s")
        siteencode.Add("EUC-JP")
        siteimg.Add("Yahoo.png")
        sitename.Add("Excite(ニュース)")
        siteurl.Add("http://www.excite.co.jp/search.gw?target=hourly&search=%s&collection=web&l")
        siteencode.Add("SHIFT-JIS")
        siteimg.add("Excite.png")
        sitename.Add("Excite(画像)")
        siteurl.Add("http://www.excite.co.jp/search.gw?search=%s&look=excite_jp&target=image")
        siteencode.Add("SHIFT-JIS")
        siteimg.add("Excite.png")
        sitename.Add("Infoseek(ウェブ)")
        siteurl.Add("http://search.www.infoseek.co.jp/Web?qt=%s&col=OW&svx=101102")
        siteencode.Add("UTF-8")
        siteimg.add("Rakuten.png")
        sitename.Add("goo")
        siteurl.Add("http://mix.search.goo.ne.jp/#web,oshiete/%s")
        siteencode.Add("UTF-8")
        siteimg.add("goo.png")
        sitename.Add("Wikipedia(英語)")
        siteurl.Add("http://en.wikipedia.org/w/wiki.phtml?search=%s")
        siteencode.Add("UTF-8")
        siteimg.add("Wikipedia.png")
        sitename.Add("FreshEye")
        siteurl.Add("http://news.fresheye.com/search/?kw=%s&gnavRadio=on&type=2&ord=t&rt=kj&emo=news&cs=utf-8")
        siteencode.Add("UTF-8")
        siteimg.add("FreshEye.png")
        sitename.Add("Goo-net(中古車)")
        siteurl.Add("http://www.goo-net.com/cgi-bin/fsearch/goo_used_search.cgi?baitai=goo&code=sjis&phrase=%s&x=47&y=18&sg=on")
        siteencode.Add("SHIFT-JIS")
        siteimg.add("Goo-net.png")
        sitename.Add("ECナビ")
        siteurl.Add("http://kakaku.ecnavi.jp/keyword_search/?keyword=%s&loc=keyword_search%25header_main&price_low=&price_hi=&orderby=recommend&no_log=")
        siteencode.Add("EUC-JP")
        siteimg.add("ECnavi.png")
        sitename.Add("NAMAAN")
        siteurl.Add("http://www.namaan.net/result?query=%s&ei=EUC-JP")
        siteencode.Add("EUC-JP")
        siteimg.add("NAMAAN.png")
        sitename.Add("楽天トラベル")
        siteurl.Add("http://web.travel.rakuten.co.jp/portal/my/tabimado_search.main?f_query=%s&f_max=20&f_format=long")
        siteencode.Add("SHIFT-JIS")
        siteimg.add("Rakuten.png")
        sitename.Add("楽天市場")
        siteurl.Add("http://esearch.rakuten.co.jp/rms/sd/esearch/vc?sv=2&sitem=%s")
        siteencode.Add("EUC-JP")
        siteimg.add("Rakuten.png")
        sitename.Add("Wikipedia(日本)")
        siteurl.Add("http://ja.wikipedia.org/w/wiki.phtml?search=%s")
        siteencode.Add("UTF-8")
        siteimg.add("Wikipedia.png")
        sitename.Add("2ch検索")
        siteurl.Add("http://find.2ch.net/?STR=%s")
        siteencode.Add("EUC-JP")
        siteimg.add("find2ch.png")
        sitename.Add("2ch スレッド検索")
        siteurl.Add("http://ttsearch.net/s2.cgi?k=%s&c=utf8&o=r")
        siteencode.Add("UTF-8")
        siteimg.add("Blank.png")
        sitename.Add("Google(Map)")
        siteurl.Add("http://maps.google.co.jp/maps?q=%s&hl=ja")
        siteencode.Add("UTF-8")
        siteimg.add("Google.png")
        sitename.Add("MapFan")
        siteurl.Add("http://www.mapfan.com/keywordsrch.cgi?SRCHKIND=SRCH_ADR&PARAM=%s")
        siteencode.Add("EUC-JP")
        siteimg.add("MapFan.png")
        sitename.Add("Live Search")
        siteurl.Add("http://search.live.com/results.aspx?q=%s&x=0&y=0&FORM=BMMENO")
        siteencode.Add("UTF-8")
        siteimg.add("LiveSearch.png")
        sitename.Add("Excite翻訳(日英)")
        siteurl.Add("http://www.excite.co.jp/world/english/?wb_lp=JAEN&before=%s")
        siteencode.Add("SHIFT-JIS")
        siteimg.add("Excite.png")
        sitename.Add("Excite翻訳(英日)")
        siteurl.Add("http://www.excite.co.jp/world/english/?wb_lp=ENJA&before=%s")
        siteencode.Add("SHIFT-JIS")
        siteimg.add("Excite.png")
        sitename.Add("goo辞書(国語)")
        siteurl.Add("http://dictionary.goo.ne.jp/srch/jn/%s/m0u/")
        siteencode.Add("UTF-8")
        siteimg.add("goo.png")
        sitename.Add("goo辞書(英日)")
        siteurl.Add("http://dictionary.goo.ne.jp/srch/ej/%s/m0u/")
        siteencode.Add("UTF-8")
        siteimg.add("goo.png")
        sitename.Add("goo辞書(日英)")
        siteurl.Add("http://dictionary.goo.ne.jp/leaf/je/30007/m0u/%s/")
        siteencode.Add("UTF-8")
        siteimg.add("goo.png")
        sitename.Add("goo辞書(全て)")
        siteurl.Add("http://dictionary.goo.ne.jp/srch/all/%s/m0u/")
        siteencode.Add("UTF-8")
        siteimg.add("goo.png")
        sitename.Add("Yahoo(天気)")
        siteurl.Add("http://search.weather.yahoo.co.jp/bin/search?pref=all&p=%s")
        siteencode.Add("EUC-JP")
        siteimg.add("Yahoo.png")
        sitename.Add("goo(天気)")
        siteurl.Add("http://weather.goo.ne.jp/search.html?keyword=%s")
        siteencode.Add("EUC-JP")
        siteimg.add("goo.png")
        sitename.Add("ぐるなび")
        siteurl.Add("http://gsearch.gnavi.co.jp/rest/search.php?key=%s")
        siteencode.Add("EUC-JP")
        siteimg.add("gnavi.png")
        sitename.Add("Yahoo!(グルメ)")
        siteurl.Add("http://gourmet.yahoo.co.jp/bin/gsearch?p=%s")
        siteencode.Add("EUC-JP")
        siteimg.add("Yahoo.png")
        sitename.Add("窓の杜サーチ")
        siteurl.Add("http://search.impress.co.jp/cgi-bin/forest/library/namazu.cgi?query=%s&whence=0&max=20&sort=score")
        siteencode.Add("SHIFT-JIS")
        siteimg.add("Blank.png")
        sitename.Add("Vector")
        siteurl.Add("http://search.vector.co.jp/search?query=%s")
        siteencode.Add("SHIFT-JIS")
        siteimg.add("Vector.png")
        sitename.Add("Yahoo!(チケット)")
        siteurl.Add("http://tickets.yahoo.co.jp/search?p=%s&f=-1")
        siteencode.Add("UTF-8")
        siteimg.add("Yahoo.png")
        sitename.Add("楽天チケット")
        siteurl.Add("http://apl.ticket.rakuten.co.jp/l/ap/SearchKeywords.php?p1=00&qt=%s&h=17&slflg=1")
        siteencode.Add("EUC-JP")
        siteimg.add("Rakuten.png")
        sitename.Add("Yahoo!(音楽)")
        siteurl.Add("http://search.music.yahoo.co.jp/bin/musicsearch?cp=%s&cc=fs")
        siteencode.Add("UTF-8")
        siteimg.add("Yahoo.png")
        sitename.Add("読売新聞")
        siteurl.Add("http://www.yahoo-search.jp/?kw=%s&ord=t&cs=sjis&id=300069")
        siteencode.Add("SHIFT-JIS")
        siteimg.add("Blank.png")
        sitename.Add("産経新聞")
        siteurl.Add("http://insite.search.goo.ne.jp/sankei/search.php?SORT=date&PT=sankeiweb&MT=%s&SEL=sankeiweb&FM=")
        siteencode.Add("EUC-JP")
        siteimg.add("goo.png")
        sitename.Add("朝日新聞")
        siteurl.Add("http://sitesearch.asahi.com/.cgi/sitesearch/sitesearch.pl?Keywords=%s&site=Asahi")
        siteencode.Add("EUC-JP")
        siteimg.add("asahi.png")
        sitename.Add("はてなブックマーク")
        siteurl.Add("http://b.hatena.ne.jp/t/%s")
        siteencode.Add("UTF-8")
        siteimg.add("hatena.png")
        sitename.Add("フロッグ")
        siteurl.Add("http://www.flog.jp/search.php?query=%s")
        siteencode.Add("SHIFT-JIS")
        siteimg.add("flog.png")
        sitename.Add("YouTube")
        siteurl.Add("http://jp.youtube.com/results?search_query=%s")
        siteencode.Add("UTF-8")
        siteimg.add("YouTube.png")
        sitename.Add("Delicious")
        siteurl.Add("http://delicious.com/search?p=%s")
        siteencode.Add("UTF-8")
        siteimg.add("Delicious.png")
        sitename.Add("百度(ウェブ)")
        siteurl.Add("http://www.baidu.jp/s?wd=%s&cl=3&ie=utf-8&tn=baidujp")
        siteencode.Add("UTF-8")
        siteimg.add("baidu.png")
        sitename.Add("百度(画像)")
        siteurl.Add("http://image.baidu.jp/i?tn=baiduimage&ct=201326592&cl=2&lm=-1&word=%s")
        siteencode.Add("UTF-8")
        siteimg.add("baidu.png")
        sitename.Add("ニコニコ動画")
        siteurl.Add("http://www.nicovideo.jp/search/%s")
        siteencode.Add("UTF-8")
        siteimg.add("nicovideo.png")
        sitename.Add("Flickr")
        siteurl.Add("http://www.flickr.com/search/?q=%s")
        siteencode.Add("UTF-8")
        siteimg.add("Flickr.png")
        sitename.Add("codeなにがし")
        siteurl.Add("http://code.nanigac.com/code/search?q=%s")
        siteencode.Add("UTF-8")
        siteimg.add("codenanigasi.png")
        sitename.Add("スラッシュドット・ジャパン")
        siteurl.Add("http://slashdot.jp/search/estseek.cgi?phrase=%s")
        siteencode.Add("UTF-8")
        siteimg.add("slashdot.png")
        Dim I As Integer = 0
        Dim Row As ListViewItem
        ' Each row shows the site name and carries the same {URL, encoding} Tag layout as a
        ' toolbar button, so picking a row can fill the input fields directly.
        For I = 0 To sitename.Count - 1
            Row = New ListViewItem
            Row.Text = sitename.Item(I)
            Row.Tag = New String() {siteurl.Item(I), siteencode.Item(I)}
            Row.ImageKey = siteimg.Item(I)
            ListView2.Items.Add(Row)
        Next I
    End Sub

    ''' <summary>
    ''' Turns a results URL from a search for the word shown in the message below into a template.
    ''' The encoded form of that word found in the URL is replaced with %s, and the matching
    ''' encoding is chosen.
    ''' </summary>
    Private Sub ButtonAuto_Click(sender As Object, e As EventArgs) Handles ButtonAuto.Click
        If TextBox1.Text Like "http://?*" Then
            Dim QueryUrl As String = String.Empty
            If TextBox1.Text.ToLower.Contains("%e4%b8%87%e8%83%bd") Then
                'コード 万能 URLエンコード UTF-8
                QueryUrl = Replace(TextBox1.Text, "%e4%b8%87%e8%83%bd", "%s", Compare:=CompareMethod.Text)
                ComboBox1.Text = "UTF-8"
                TextBox1.Text = QueryUrl
            ElseIf TextBox1.Text.Contains("万能") Then
                'コード 万能 UTF-8
                QueryUrl = TextBox1.Text.Replace("万能", "%s")
                ComboBox1.Text = "UTF-8"
                TextBox1.Text = QueryUrl
            ElseIf TextBox1.Text.ToLower.Contains("%cb%fc%c7%bd") Then
                'コード 万能 EUC-JP
                QueryUrl = Replace(TextBox1.Text, "%cb%fc%c7%bd", "%s", Compare:=CompareMethod.Text)
                ComboBox1.Text = "EUC-JP"
                TextBox1.Text = QueryUrl
            ElseIf TextBox1.Text.ToLower.Contains("%96%9c%94%5c") Then
                'コード 万能 SHIFT-JIS
                QueryUrl = Replace(TextBox1.Text, "%96%9c%94%5c", "%s", Compare:=CompareMethod.Text)
                ComboBox1.Text = "SHIFT-JIS"
                TextBox1.Text = QueryUrl
            ElseIf TextBox1.Text.ToLower.Contains("%s") Then
                MsgBox("既に検索クエリである可能性があります。")
            Else
                MsgBox("生成出来ませんでした、アドレスが間違っているか" & vbCrLf _
                     & "対応出来ないサイトの可能性があります。")
            End If
        Else
            MsgBox("検索クエリ半自動生成するには、検索機能のあるサイトで 万能 と検索し" & vbCrLf _
                 & "検索結果が表示された http:// から始まるアドレスをURLに入力して下さい。")
        End If
    End Sub
#End Region

End Class
