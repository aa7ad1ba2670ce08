' Downloads a site's favicon and saves it as an image file, trying several sources in turn.
' GetFavicon fetches /favicon.ico from the page's host and saves the decoded picture. If that
' fails, it stores the page URL and save path in shared fields and hands over to FaviconDL, which
' downloads the same file and redraws it as an icon. If that also fails, HtmlRead scans the page
' for a line mentioning .ico, and GetFavicon2 turns that line's link href into candidate URLs and
' tries each until one decodes. No method returns a result, so the file at the save path is the
' only outcome.
Imports System.Net
Imports System.IO
Imports System.Text.RegularExpressions

Public Class Favicon

    ''' <summary>
    ''' Favicon.icoを取得する
    ''' </summary>
    ''' <param name="Text">取得したいWebページのURL</param>
    ''' <param name="Path">Favicon.icoの保存フルパス</param>
    Public Shared Sub GetFavicon(ByVal Text As String, ByVal Path As String)
        ' Faviconが1つの場合
        Dim IcoURL = "http://" + New System.Uri(Text).Host + "/favicon.ico"

        ' Only the host of Text is kept: the scheme is always http and the path is always
        ' /favicon.ico.
        Try
            ' 通常通りDLを試みる
            Dim req As System.Net.WebRequest
            req = System.Net.WebRequest.Create(IcoURL)

            Using res As System.Net.WebResponse = req.GetResponse()
                Using resSt As System.IO.Stream = res.GetResponseStream()
                    Dim srcIcon As New System.Drawing.Bitmap(System.Drawing.Image.FromStream(resSt))

                    ' 画像の加工をしない (the stream is used up by the decode above, so its picture is saved)
                    srcIcon.Save(Path)
                    srcIcon.Dispose()
                    Exit Sub
                End Using
            End Using
        Catch ex As Exception
            ' その他の画像を取得する例外処理
            FavURL = Text
            ' The fallbacks read their inputs from these shared fields, so both must be set before
            ' FaviconDL runs; calling FaviconDL directly uses whatever an earlier call left here.
            SavePath = Path
            Favicon.FaviconDL(IcoURL)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' These hold the save path and page URL of the current request; only GetFavicon writes them,
    ''' and FaviconDL, HtmlRead and GetFavicon2 read them.
    ''' </summary>
    Private Shared SavePath As String
    Private Shared FavURL As String

    Public Shared Sub FaviconDL(ByVal fURL As String)
        Dim DLFile As Bitmap
        Dim SrcIcon As FileStream

        Try
            Dim FavClient As New WebClient()
            ' The raw bytes land at SavePath first; the same file is then reopened below and
            ' overwritten with the redrawn picture.
            FavClient.DownloadFile(fURL, SavePath)
            FavClient.Dispose()
        Catch ex As Exception
            ' この場合は<linkの箇所を参照する方法をとる
            ' 読み込む
            HtmlRead()
            Exit Sub
        End Try

        SrcIcon = New FileStream(SavePath, FileMode.Open)
        DLFile = New Bitmap(16, 16)

        ' Icon takes the image in the file whose size is closest to 16x16; a file that is not a
        ' valid icon throws here, which sends control to the page scan.
        Try
            ' Iconを返す
            Dim Icon As System.Drawing.Icon = New Icon(SrcIcon, 16, 16)

            ' Favicon.icoの大きさが16x16より
            ' 大きい場合はその大きさに変更する
            If Icon.Width > (16 + 1) Then
                ' The canvas is enlarged only when the chosen image is wider than 17 pixels, so a
                ' 17 pixel image still goes onto the 16x16 bitmap.
                DLFile.Dispose()
                DLFile = New Bitmap(Icon.Width, Icon.Height)
            End If

            ' 描写
            Dim xGraphics As Graphics = Graphics.FromImage(DLFile)
            xGraphics.DrawIcon(Icon, 0, 0)
            xGraphics.Dispose()
            Icon.Dispose()
        Catch ex As Exception
            ' フォーマットが異なる場合
            ' 読み込む
            SrcIcon.Close()
            DLFile.Dispose()
            Console.WriteLine(ex.Message)
            HtmlRead()
            Exit Sub
        End Try

        ' The stream must be closed before saving, because the bitmap is written back to the very
        ' file it still holds open.
        SrcIcon.Close()

        ' 保存
        DLFile.Save(SavePath)
        DLFile.Dispose()

        Exit Sub
    End Sub

    Private Shared Sub HtmlRead()
        ' 文字コードを指定する
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("EUC-JP")

        ' The page is always decoded as EUC-JP, whatever charset the server declares.
        Try
            ' WebRequestを作成する
            Dim req As System.Net.WebRequest = System.Net.WebRequest.Create(FavURL)
            ' サーバーからの応答を受信するためのWebResponseを取得する
            Using res As System.Net.WebResponse = req.GetResponse()
                ' 応答データを受信するためのStreamを取得する
                Dim resSt As System.IO.Stream = res.GetResponseStream()

                '受信する
                Dim sr As New System.IO.StreamReader(resSt, enc)

                While sr.EndOfStream = False

                    ' 1行読み込む
                    Dim tempStr As String = sr.ReadLine

                    ' Only the first line containing .ico is used, and it is passed whole, so the
                    ' link tag must sit on that line for the regex to find it.
                    If tempStr Like "*.ico*" Then
                        GetFavicon2(tempStr)
                        Exit While
                    End If

                End While
                sr.Close()

                'すべて閉じる
                resSt.Close()
            End Using
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    Private Shared Sub GetFavicon2(ByVal HtmlStr As String)
        Dim List As New ArrayList()

        ' <(link)+MARK+ href="MARK">+MARK+</link>
        Dim mr1 As New Regex( _
            "<link\s+" & _
                "[^>]*s*" & _
                "href\s*=\s*(?:""(?<1>[^""]*)""|(?<1>[^\s>]+))" & _
            "[^>]*>(?<2>[^<]*)", _
            RegexOptions.IgnoreCase Or RegexOptions.Compiled _
        )

        ' Group 1 is the href of the first link tag in the line, quoted or not; with no match it
        ' is an empty string.
        Dim tempg As String = mr1.Match(HtmlStr).Groups(1).Value
        If tempg Like "http:*" Or tempg Like "https:*" Or tempg Like "//*" Then
            List.Add(New Uri(New Uri(FavURL), tempg).AbsoluteUri)
        Else
            ' The leading slash is dropped because each directory prefix below already ends in
            ' one, so root-relative paths are also tried under subfolders.
            If tempg.IndexOf("/") = 0 Then
                tempg = tempg.Remove(0, 1)
            End If
            ' この時点でIndex 0でない
            For i = 6 To FavURL.Length - 1
                i = FavURL.IndexOf("/", i + 1)
                If i = -1 Then
                    Exit For
                End If
                List.Insert(0, FavURL.Substring(0, i + 1) + tempg)
            Next
        End If

        ' この中に戻り値はなくif文を多用するより
        ' 抜ける可能性のある仕様にするため
        ' Subルーチン内に取得処理を書くものとする
        For Each f As String In List
            Dim DLFile As Bitmap
            Dim SrcIcon As FileStream

            Try
                Dim FavClient As New WebClient()
                ' Each candidate overwrites the file at SavePath, and a failed download moves on
                ' to the next.
                FavClient.DownloadFile(f, SavePath)
                FavClient.Dispose()
            Catch ex As Exception
                ' この場合はスルー
                Continue For
            End Try

            SrcIcon = New FileStream(SavePath, FileMode.Open)
            DLFile = New Bitmap(16, 16)

            Try
                ' Iconを返す
                Dim Icon As System.Drawing.Icon = New Icon(SrcIcon, 16, 16)

                ' Favicon.icoの大きさが16x16より
                ' 大きい場合はその大きさに変更する
                If Icon.Width > (16 + 1) Then
                    DLFile.Dispose()
                    DLFile = New Bitmap(Icon.Width, Icon.Height)
                End If

                ' 描写
                Dim xGraphics As Graphics = Graphics.FromImage(DLFile)
                xGraphics.DrawIcon(Icon, 0, 0)
                xGraphics.Dispose()
                Icon.Dispose()
            Catch ex As Exception
                ' この場合はスルー
                SrcIcon.Close()
                DLFile.Dispose()
                Continue For
            End Try

            SrcIcon.Close()

            ' 保存
            DLFile.Save(SavePath)
            DLFile.Dispose()

            ' The first candidate that downloads and decodes as an icon ends the search; if none
            ' does, nothing further is tried.
            Exit Sub
        Next
    End Sub

End Class
