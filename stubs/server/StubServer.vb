' Stands in for the program's web servers that MAIN.vb names: KRW_URL (random_wallpaper.php),
' WV_Kategorije (getCategories.php), Slike_na_Strezniku (images/safe-wallpapers/), Prog_Download_URL and
' KRW_Update_URL (download/krw/), Page_URL (/), KAM_URL (application_monitor.php) and dl.php.
' Usage: mono bin/server/StubServer.exe PORT [DATAROOT]   (DATAROOT: ../../stubs/server/data from the exe)
' The program reaches it through http_proxy=http://127.0.0.1:PORT, so it routes on the path only.
' Data: DATAROOT/wallpapers/<Main>/<Sub>/*.jpg and DATAROOT/krw/...
' Formats:
'   /getCategories.php -> one line per category, "ID|PARENT_ID|NAME|COUNT", lines joined by "\n"; main categories
'       (PARENT_ID 0) are the folders in wallpapers/ by name, each followed by its subfolders by name; ids 1,2,3...
'       in that order; COUNT = the .jpg files in the category (a main category: with its subcategories').
'   /random_wallpaper.php?cat=ID&w=W&h=H&diff=D&style=S -> the path of a random fitting image relative to
'       wallpapers/ ("Animals/Birds/bird1.jpg"); cat 0 = all. diff=0: exactly WxH; diff=1: style 0 any size,
'       style 1 the aspect ratio of W:H, style 2 at least WxH. Unknown category, bad query or no image: a PHP
'       style warning that contains "<B>Warning</B>:".
'   /images/safe-wallpapers/<path> -> the image's bytes (image/jpeg, Content-Length).
'   /download/krw/<path> -> the file DATAROOT/krw/<path> (version_krw.txt, update.txt, update/<name>).
'   /, /application_monitor.php, /dl.php -> 200 with a short text; anything else: 404 "HTTP 404".
Module StubServer

    Private Class Category
        Public Id As Integer
        Public Parent As Integer
        Public Name As String
        Public Folder As String
    End Class

    Private Wallpapers As String
    Private Krw As String
    Private Rnd As New Random()

    Sub Main(args As String())
        If args.Length < 1 Then
            Console.WriteLine("Usage: mono StubServer.exe PORT [DATAROOT]")
            Return
        End If
        Dim root As String = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "stubs", "server", "data"))
        Wallpapers = Path.GetFullPath(Path.Combine(root, "wallpapers"))
        Krw = Path.GetFullPath(Path.Combine(root, "krw"))
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://*:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("Stub server on port " & args(0) & ", data in " & Path.GetFullPath(root))
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Try
                Answer(ctx)
            Catch ex As Exception
                Console.WriteLine(ctx.Request.Url.ToString() & ": " & ex.Message)
                Try
                    ctx.Response.Abort()
                Catch
                End Try
            End Try
        Loop
    End Sub

    Private Sub Answer(ctx As HttpListenerContext)
        Dim p As String = Uri.UnescapeDataString(ctx.Request.Url.AbsolutePath)
        Console.WriteLine(ctx.Request.HttpMethod & " " & ctx.Request.Url.ToString())
        If p = "/getCategories.php" Then
            SendText(ctx, 200, String.Join(vbLf, Categories().Select(Function(c) c.Id & "|" & c.Parent & "|" & c.Name & "|" & CountImages(c.Folder))))
        ElseIf p = "/random_wallpaper.php" Then
            SendText(ctx, 200, RandomWallpaper(ctx.Request.QueryString))
        ElseIf p.StartsWith("/images/safe-wallpapers/") Then
            SendFile(ctx, Wallpapers, p.Substring("/images/safe-wallpapers/".Length), "image/jpeg")
        ElseIf p.StartsWith("/download/krw/") Then
            SendFile(ctx, Krw, p.Substring("/download/krw/".Length), "text/plain")
        ElseIf p = "/" OrElse p = "/application_monitor.php" OrElse p = "/dl.php" Then
            SendText(ctx, 200, "Stub server: " & p)
        Else
            SendText(ctx, 404, "<html><body><h1>HTTP 404 - Not Found</h1></body></html>")
        End If
    End Sub

    ' Main categories by folder name, each followed by its subcategories; ids in that order.
    Private Function Categories() As List(Of Category)
        Dim list As New List(Of Category)
        Dim mains As String() = Directory.GetDirectories(Wallpapers)
        Array.Sort(mains, StringComparer.Ordinal)
        For Each m As String In mains
            Dim main As New Category With {.Id = list.Count + 1, .Parent = 0, .Name = Path.GetFileName(m), .Folder = m}
            list.Add(main)
            Dim subs As String() = Directory.GetDirectories(m)
            Array.Sort(subs, StringComparer.Ordinal)
            For Each s As String In subs
                list.Add(New Category With {.Id = list.Count + 1, .Parent = main.Id, .Name = Path.GetFileName(s), .Folder = s})
            Next
        Next
        Return list
    End Function

    Private Function CountImages(folder As String) As Integer
        Return Directory.GetFiles(folder, "*.jpg", SearchOption.AllDirectories).Length
    End Function

    Private Function RandomWallpaper(q As Specialized.NameValueCollection) As String
        Dim v(4) As Integer
        Dim names As String() = {"cat", "w", "h", "diff", "style"}
        For i As Integer = 0 To 4
            If Not Integer.TryParse(q(names(i)), v(i)) Then Return Warning("missing or bad parameter '" & names(i) & "'")
        Next
        Dim folder As String = Wallpapers
        If v(0) <> 0 Then
            Dim c As Category = Categories().FirstOrDefault(Function(x) x.Id = v(0))
            If c Is Nothing Then Return Warning("unknown category " & v(0))
            folder = c.Folder
        End If
        Dim found As String() = Directory.GetFiles(folder, "*.jpg", SearchOption.AllDirectories).Where(Function(f) Fits(f, v(1), v(2), v(3), v(4))).ToArray()
        If found.Length = 0 Then Return Warning("array_rand(): no wallpaper of category " & v(0) & " fits " & v(1) & "x" & v(2))
        Return found(Rnd.Next(found.Length)).Substring(Wallpapers.Length + 1).Replace("\", "/")
    End Function

    Private Function Fits(file As String, w As Integer, h As Integer, diff As Integer, style As Integer) As Boolean
        Dim iw, ih As Integer
        Using fs As New FileStream(file, FileMode.Open, FileAccess.Read), img As Image = Image.FromStream(fs, False, False)
            iw = img.Width
            ih = img.Height
        End Using
        If diff = 0 Then Return iw = w AndAlso ih = h
        If style = 1 Then Return CLng(iw) * h = CLng(ih) * w
        If style = 2 Then Return iw >= w AndAlso ih >= h
        Return True
    End Function

    Private Function Warning(message As String) As String
        Return "<br />" & vbLf & "<B>Warning</B>:  " & message & " in <b>random_wallpaper.php</b> on line <b>12</b><br />" & vbLf
    End Function

    Private Sub SendText(ctx As HttpListenerContext, status As Integer, body As String)
        Send(ctx, status, "text/html; charset=utf-8", Text.Encoding.UTF8.GetBytes(body))
    End Sub

    ' A file below folder; 404 when it is missing or the path leaves the folder.
    Private Sub SendFile(ctx As HttpListenerContext, folder As String, relative As String, type As String)
        Dim full As String = Path.GetFullPath(Path.Combine(folder, relative))
        If full.StartsWith(folder & Path.DirectorySeparatorChar) AndAlso File.Exists(full) Then
            Send(ctx, 200, type, File.ReadAllBytes(full))
        Else
            SendText(ctx, 404, "<html><body><h1>HTTP 404 - Not Found</h1></body></html>")
        End If
    End Sub

    Private Sub Send(ctx As HttpListenerContext, status As Integer, type As String, data As Byte())
        ctx.Response.StatusCode = status
        ctx.Response.ContentType = type
        ctx.Response.ContentLength64 = data.Length
        If ctx.Request.HttpMethod <> "HEAD" Then ctx.Response.OutputStream.Write(data, 0, data.Length)
        ctx.Response.Close()
    End Sub

End Module
