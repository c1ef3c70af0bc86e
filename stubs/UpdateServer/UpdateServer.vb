' Stand-in for the program's update server (the host that Form1.server names). It serves a folder
' of its own over HTTP: verze.dat, data.dat and the update files under /automatvyppc/, each with
' its length, and answers /automatvyppc/news.php?verze=V&jazyk=L with automatvyppc/news/V/L.html.
' It listens at the address that the folder's automatvyppc/data.dat names in url=.
Imports System.IO
Imports System.Net
Imports System.Threading

Public Module UpdateServer
    Sub Main(args As String())
        Console.WriteLine("Update server for " & args(0) & " at " & Spust(args(0)))
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>Serves slozka in the background and returns the address it listens at.</summary>
    Public Function Spust(slozka As String) As String
        Dim url = File.ReadAllLines(Path.Combine(slozka, "automatvyppc", "data.dat")).First(Function(r) r.StartsWith("url=")).Substring(4)
        Dim adresa = New Uri(url).GetLeftPart(UriPartial.Authority) & "/"
        Dim listener As New HttpListener()
        listener.Prefixes.Add(adresa)
        listener.Start()
        Dim vlakno As New Thread(Sub()
                                     Do
                                         Odpovez(slozka, listener.GetContext())
                                     Loop
                                 End Sub) With {.IsBackground = True}
        vlakno.Start()
        Return adresa
    End Function

    Private Sub Odpovez(slozka As String, kontext As HttpListenerContext)
        Dim dotaz = kontext.Request
        Dim cesta = Uri.UnescapeDataString(dotaz.Url.AbsolutePath).TrimStart("/"c)
        If cesta.EndsWith("news.php") Then
            cesta = Path.Combine(Path.GetDirectoryName(cesta), "news", dotaz.QueryString("verze"), dotaz.QueryString("jazyk") & ".html")
        End If
        Dim soubor = Path.Combine(slozka, cesta)
        With kontext.Response
            If File.Exists(soubor) Then
                Dim obsah = File.ReadAllBytes(soubor)
                If soubor.EndsWith(".html") Then .ContentType = "text/html; charset=utf-8"
                .ContentLength64 = obsah.Length
                .OutputStream.Write(obsah, 0, obsah.Length)
            Else
                .StatusCode = 404
            End If
            .Close()
        End With
    End Sub
End Module
