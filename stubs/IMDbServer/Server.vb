' Stand-in for the IMDb web site: serves search results, title pages, trailer pages and cover
' pictures rendered from catalogue.xml, in the form that the program's IMDb.xml patterns read.
' Start: mono IMDbServer.exe <port>  (listens on 127.0.0.1 only)

Imports System.Drawing
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

Module Server
    Private catalogue As New XmlDocument()
    Private site As String

    Sub Main(ByVal args As String())
        Dim port As String = If(args.Length > 0, args(0), "8081")
        site = "http://127.0.0.1:" & port & "/"
        catalogue.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "catalogue.xml"))
        Dim listener As New HttpListener()
        listener.Prefixes.Add(site)
        listener.Start()
        Console.WriteLine("IMDb stand-in on " & site)
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Try
                Answer(ctx)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
            ctx.Response.Close()
        Loop
    End Sub

    Private Sub Answer(ByVal ctx As HttpListenerContext)
        Dim page As String = ctx.Request.Url.AbsolutePath.TrimStart("/"c)
        Dim query As String = Uri.UnescapeDataString(ctx.Request.Url.Query.TrimStart("?"c))
        Dim movie As XmlElement = CType(catalogue.SelectSingleNode("/catalogue/movie[@number='" & query.Replace("'", "") & "']"), XmlElement)
        Select Case True
            Case page = "Find"
                Dim links As New StringBuilder()
                For Each m As XmlElement In catalogue.SelectNodes("/catalogue/movie")
                    If m.GetAttribute("title").IndexOf(query, StringComparison.OrdinalIgnoreCase) >= 0 OrElse m.GetAttribute("number") = query Then
                        links.Append("<p><a href=""/title/tt" & m.GetAttribute("number") & "/"">" & Html(m.GetAttribute("title")) & "</a> (" & m.GetAttribute("year") & ")</p>" & vbCrLf)
                    End If
                Next
                Send(ctx, "Search results", If(links.Length = 0, "<p>No matches.</p>", links.ToString()))
            Case page = "Title" AndAlso movie IsNot Nothing
                Send(ctx, movie.GetAttribute("title"), TitlePage(movie))
            Case page = "Trailers"
                ' The page carries only a heading naming the title number and lists no trailers,
                ' unlike the real site's trailer page.
                Send(ctx, "Trailers", "<h1>Trailers for title " & Html(query) & "</h1>")
            Case page.StartsWith("media/") OrElse page = "npa.gif"
                ' Every cover and the no-cover picture are the same blank 100 by 150 block of one
                ' colour, not a real poster as on the site.
                Using bmp As New Bitmap(100, 150), ms As New MemoryStream()
                    Using g As Graphics = Graphics.FromImage(bmp)
                        g.Clear(Color.LightSteelBlue)
                    End Using
                    bmp.Save(ms, If(page = "npa.gif", Imaging.ImageFormat.Gif, Imaging.ImageFormat.Jpeg))
                    ctx.Response.ContentType = If(page = "npa.gif", "image/gif", "image/jpeg")
                    ctx.Response.OutputStream.Write(ms.ToArray(), 0, CInt(ms.Length))
                End Using
            Case Else
                ctx.Response.StatusCode = 404
                Send(ctx, "Not found", "<p>Not found.</p>")
        End Select
    End Sub

    Private Function TitlePage(ByVal m As XmlElement) As String
        Dim b As New StringBuilder()
        b.Append("<strong class=""title"">" & Html(m.GetAttribute("title")) & " <small>(<a href=""/Sections/Years/" & m.GetAttribute("year") & "/"">" & m.GetAttribute("year") & "</a>)</small></strong>" & vbCrLf)
        If m.GetAttribute("cover") = "yes" Then
            b.Append("<img alt=""cover"" src=""" & site & "media/tt" & m.GetAttribute("number") & ".jpg"">" & vbCrLf)
        Else
            b.Append("<img alt=""no cover"" src=""" & site & "npa.gif"">" & vbCrLf)
        End If
        b.Append("<b>Directed by</b><br><a href=""/name/nm" & Id(m.GetAttribute("director")) & "/"">" & Html(m.GetAttribute("director")) & "</a><br>" & vbCrLf)
        b.Append("<b>Writing credits</b><table>")
        For Each w As XmlElement In m.SelectNodes("writer")
            b.Append("<tr><td><a href=""/name/nm" & Id(w.InnerText) & "/"">" & Html(w.InnerText) & "</a> (written by)</td></tr>")
        Next
        b.Append("</table>" & vbCrLf & "<b>Genre:</b> ")
        For Each g As XmlElement In m.SelectNodes("genre")
            b.Append("<a href=""/Sections/Genres/" & g.InnerText & "/"">" & g.InnerText & "</a> ")
        Next
        b.Append(vbCrLf & "<b class=""ch"">Plot Outline:</b> " & Html(m.SelectSingleNode("plot").InnerText) & " <a href=""plotsummary"">(more)</a>" & vbCrLf)
        b.Append("<table>" & vbCrLf)
        For Each c As XmlElement In m.SelectNodes("cast")
            b.Append("<TR><TD vAlign=top><A href=""/name/nm" & Id(c.GetAttribute("actor")) & "/"">" & Html(c.GetAttribute("actor")) & "</A></TD>" & vbCrLf & "<TD vAlign=top noWrap> ... </TD>" & vbCrLf & "<TD vAlign=top>" & Html(c.GetAttribute("character")) & "</TD></TR>" & vbCrLf)
        Next
        b.Append("</table>" & vbCrLf)
        b.Append("<b><a href=""/mpaa"">MPAA</a>:</b> " & Html(m.GetAttribute("rating")) & "<br>" & vbCrLf)
        b.Append("<b>Runtime:</b> " & m.GetAttribute("runtime") & " min<br>" & vbCrLf & "<b>Language:</b> ")
        For Each l As XmlElement In m.SelectNodes("language")
            b.Append("<a href=""/Sections/Languages/" & l.InnerText & "/"">" & l.InnerText & "</a> ")
        Next
        b.Append("<br>" & vbCrLf & "<b>Country:</b> ")
        For Each c As XmlElement In m.SelectNodes("country")
            b.Append("<a href=""/Sections/Countries/" & c.InnerText & "/"">" & c.InnerText & "</a> ")
        Next
        b.Append("<br>" & vbCrLf & "<b>Color:</b> <a href=""/List?color-info=" & Uri.EscapeDataString(m.GetAttribute("color")) & "&amp;&amp;heading=19;Color"">" & Html(m.GetAttribute("color")) & "</a> <br>" & vbCrLf)
        Return b.ToString()
    End Function

    ''' <summary>
    ''' A stable seven-digit name number for a person.
    ''' </summary>
    Private Function Id(ByVal name As String) As String
        ' Name numbers come from a hash of the name, not from the site's own numbering, so two
        ' people can share one; for example "Ab" gives 65, then 65 * 31 + 98 = 2113, sent as
        ' 0002113.
        Dim n As Integer = 0
        For Each ch As Char In name
            n = (n * 31 + AscW(ch)) Mod 10000000
        Next
        Return n.ToString("0000000")
    End Function

    Private Function Html(ByVal s As String) As String
        Return s.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;")
    End Function

    Private Sub Send(ByVal ctx As HttpListenerContext, ByVal title As String, ByVal body As String)
        Dim bytes As Byte() = Encoding.UTF8.GetBytes("<html><head><title>" & Html(title) & "</title></head>" & vbCrLf & "<body>" & vbCrLf & body & "</body></html>")
        ctx.Response.ContentType = "text/html; charset=utf-8"
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub
End Module
