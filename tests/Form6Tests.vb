Imports System.Net

' Runs Form6 against pages that an HttpListener serves on 127.0.0.1.
Public Class Form6Tests
    Inherits InCFolder

    ''' <summary>
    ''' Shared with Serve, which runs on a pool thread; Dispose closes it to end that thread.
    ''' </summary>
    ReadOnly listener As New HttpListener
    ReadOnly site As String
    ''' <summary>
    ''' Holds each served body by absolute path; tests fill it before Load, and any path not here
    ''' gets a 404.
    ''' </summary>
    ReadOnly files As New Dictionary(Of String, Byte())

    Sub New()
        ' Binding to port 0 lets the system pick a free port; the probe is stopped so the
        ' HttpListener can take that port.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        site = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
        listener.Prefixes.Add(site)
        listener.Start()
        ' Serve answers on a pool thread, so its blocking GetContext never holds up the test
        ' thread while the form fetches pages.
        Threading.ThreadPool.QueueUserWorkItem(AddressOf Serve)
    End Sub

    Sub Serve(state As Object)
        Do While listener.IsListening
            Dim context As HttpListenerContext
            Try
                ' Once Dispose closes the listener this call throws, and the Return ends the
                ' thread.
                context = listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Dim body As Byte() = Nothing
            If files.TryGetValue(context.Request.Url.AbsolutePath, body) Then
                context.Response.OutputStream.Write(body, 0, body.Length)
            Else
                context.Response.StatusCode = 404
            End If
            ' Close sends the response: status 200 with the body, or 404 with nothing.
            context.Response.Close()
        Loop
    End Sub

    Function Load(address As String) As Form6
        Dim form As New Form6
        ' The form is shown before the address is set, because showing it fills TextBox1 with its
        ' default address (see OpensOnGalleryAndGuideSwitchesToMagazine).
        form.Show()
        form.TextBox1.Text = address
        ' PerformClick runs the handler to its end, so the listing and saved files are ready when
        ' Load returns.
        form.Button1.PerformClick()
        Return form
    End Function

    <Fact>
    Sub LoadListsEachImageOnceAndSavesThem()
        files("/red.jpg") = {1, 2, 3}
        files("/blue.gif") = {4, 5}
        ' red.jpg appears twice, blue.gif has an unquoted source, and missing.jpg gets a 404, so
        ' three distinct addresses are expected.
        files("/page.htm") = Text.Encoding.ASCII.GetBytes(
            "<p><img src=""" & site & "red.jpg"" width=9></p>" & vbLf &
            "<img src=" & site & "blue.gif><img src=""" & site & "red.jpg"">" & vbLf &
            "<img src=""" & site & "missing.jpg"">")
        Dim form = Load(site & "page.htm")
        Dim listed = form.TextBox2.Text.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        ' Sorted first, because the test does not fix the order in which addresses are listed.
        Assert.Equal({site & "blue.gif", site & "missing.jpg", site & "red.jpg"}, listed.OrderBy(Function(x) x))
        ' The count includes missing.jpg, even though it is never saved.
        Assert.Equal("3", form.cntimg.Text)
        ' The missing image takes no number, so the two saved ones are 0001 and 0002.
        Dim saved = Directory.GetFiles("c:", "getimg*").OrderBy(Function(x) x).ToArray()
        Assert.Equal(2, saved.Length)
        For n = 0 To 1
            Dim name = If(saved(n).EndsWith(".gif"), "blue.gif", "red.jpg")
            ' For example, at n = 0 the saved file is blue.gif, and "getimg000" & 1 & ".gif" gives
            ' getimg0001.gif.
            Assert.Equal("getimg000" & (n + 1) & name.Substring(name.Length - 4), Path.GetFileName(saved(n)))
            Assert.Equal(files("/" & name), File.ReadAllBytes(saved(n)))
        Next
        ' A second press lists and saves the same three again, not the first press's lines too.
        form.Button1.PerformClick()
        Assert.Equal(listed, form.TextBox2.Text.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries))
        ' Still two files: the second press reuses the names 0001 and 0002 rather than counting
        ' on.
        Assert.Equal(2, Directory.GetFiles("c:", "getimg*").Length)
        form.Close()
    End Sub

    <Fact>
    Sub AddressEndingInSlashPrefixesRelativeSources()
        ' The page address ends in "/", so the relative source is appended to it.
        files("/") = Text.Encoding.ASCII.GetBytes("<img src=""pics/one.gif"">")
        files("/pics/one.gif") = {7}
        Dim form = Load(site)
        Assert.Equal(site & "pics/one.gif" & vbCrLf, form.TextBox2.Text)
        Assert.Equal({CByte(7)}, File.ReadAllBytes("c:/getimg0001.gif"))
        form.Close()
    End Sub

    <Fact>
    Sub PageWithoutImagesShowsItsText()
        ' The one img source here is relative while the address does not end in "/", so no image
        ' is found: the count is 0 and the page text is shown as served.
        files("/plain.htm") = Text.Encoding.ASCII.GetBytes("<p>no pictures <img src=""logo.png""></p>")
        Dim form = Load(site & "plain.htm")
        Assert.Equal("<p>no pictures <img src=""logo.png""></p>", form.TextBox2.Text)
        Assert.Equal("0", form.cntimg.Text)
        form.Close()
    End Sub

    <Fact>
    Sub OpensOnGalleryAndGuideSwitchesToMagazine()
        Dim form As New Form6
        form.Show()
        Assert.Equal("http://www.gallery.example/actress/joom.htm", form.TextBox1.Text)
        ' Button2 switches between the two addresses, back and forth.
        form.Button2.PerformClick()
        Assert.Equal("http://www.magazinedee.com/", form.TextBox1.Text)
        form.Button2.PerformClick()
        Assert.Equal("http://www.gallery.example/actress/joom.htm", form.TextBox1.Text)
        form.Close()
    End Sub

    Overrides Sub Dispose()
        ' The listener is closed before the base class deletes the folder.
        listener.Close()
        MyBase.Dispose()
    End Sub
End Class
