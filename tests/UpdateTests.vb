Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Update tests that run against a local HTTP server serving the folder Server builds, with the
''' address passed to the program through server= in nastaveni.dat.
''' </summary>
Public Class UpdateTests
    ''' <summary>
    ''' Starts the update server stand-in on a free port with a folder of its own: verze.dat holds
    ''' verze, data.dat lists down and nazvy, and the version's folder holds soubory. Returns the
    ''' server's address for nastaveni.dat.
    ''' </summary>
    Shared Function Server(verze As String, down As String, nazvy As String, ParamArray soubory As String()) As String
        ' Port 0 lets the system pick a free port; stopping the listener frees it again so the
        ' HttpListener can take it.
        Dim volny As New TcpListener(IPAddress.Loopback, 0)
        volny.Start()
        Dim adresa = "127.0.0.1:" & CType(volny.LocalEndpoint, IPEndPoint).Port
        volny.Stop()
        Dim slozka = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Dim data = Path.Combine(slozka, "automatvyppc")
        Directory.CreateDirectory(Path.Combine(data, verze))
        File.WriteAllText(Path.Combine(data, "verze.dat"), verze)
        ' The url= line tells the server where to listen and the program where to download from;
        ' velikost=1 reaches the updater as its velikost.
        File.WriteAllText(Path.Combine(data, "data.dat"), "url=http://" & adresa & "/automatvyppc" & vbCrLf & "down=" & down & vbCrLf & "nazvy=" & nazvy & vbCrLf & "velikost=1")
        For Each soubor In soubory
            ' Each file holds "new " plus its name, so the tests can tell which file ended up
            ' where.
            File.WriteAllText(Path.Combine(data, verze, soubor), "new " & soubor)
        Next
        ' The server keeps serving on a background thread until the test run ends.
        Global.UpdateServer.UpdateServer.Spust(slozka)
        Return adresa
    End Function

    <Fact>
    Sub Newer_version_opens_notice_and_fills_updater()
        ' down lists the names on the server and nazvy the names the files get in the program's
        ' folder, in the same order.
        Dim adresa = Server("9.0.0", "a.txt;b.txt", "x.txt;y.txt")
        Run("jazyk=en" & vbCrLf & "server=" & adresa,
            Sub()
                Dim texty As String = Nothing
                ' The notice opens while Start runs, so the handler is registered first; Button2
                ' is Cancel.
                Potom(Function() Forms.new_ver.Visible, Sub()
                                                            With Forms.new_ver
                                                                texty = .Label1.Text & "|" & .Label2.Text & "|" & .Button1.Text & "|" & .Button2.Text
                                                                .Button2.PerformClick()
                                                            End With
                                                        End Sub)
                Start()
                Assert.Equal("The new version is available!|New features in version 9.0.0:|Update|Cancel", texty)
                ' The updater is filled from data.dat even though the notice was cancelled.
                With Forms.updater
                    Assert.Equal("9.0.0", .verze)
                    Assert.Equal("http://" & adresa & "/automatvyppc", .urldown)
                    Assert.Equal("a.txt;b.txt", .filesdown)
                    Assert.Equal("x.txt;y.txt", .filesname)
                    Assert.Equal(1, .velikost)
                End With
            End Sub)
    End Sub

    <Fact>
    Sub Same_or_older_version_or_check_off_goes_straight_to_Form1()
        ' The three cases are an equal version followed by a line feed, an older one, and a newer
        ' one with checking turned off.
        For Each nastaveni In {"server=" & Server("1.0.0" & vbLf, "", ""), "server=" & Server("0.9.0", "", ""), "kontrolaver=0" & vbCrLf & "server=" & Server("9.0.0", "", "")}
            Run(nastaveni,
                Sub()
                    Dim otevreno = False
                    Potom(Function() Forms.new_ver.Visible, Sub()
                                                                otevreno = True
                                                                Forms.new_ver.Close()
                                                            End Sub)
                    Start()
                    Assert.False(otevreno)
                End Sub)
        Next
    End Sub

    <Fact>
    Sub Failed_download_restores_backups_and_says_so()
        ' chybi.txt is not on the server, so downloading the second file fails.
        Dim adresa = Server("9.0.0", "a.txt;chybi.txt", "upd_a.txt;upd_b.txt", "a.txt")
        Run("jazyk=en" & vbCrLf & "server=" & adresa,
            Sub()
                File.WriteAllText(Path.Combine(ProgramDir, "upd_a.txt"), "old a")
                File.WriteAllText(Path.Combine(ProgramDir, "upd_b.txt"), "old b")
                Dim text As String = Nothing
                Potom(Function() Forms.new_ver.Visible, Sub()
                                                            Forms.new_ver.Button1.PerformClick()
                                                            Forms.new_ver.Close()
                                                        End Sub)
                ' A red label marks the failure message, and the window is closed once it appears.
                Potom(Function() Forms.updater.Visible AndAlso Forms.updater.Label1.ForeColor = Color.Red,
                      Sub()
                          text = Forms.updater.Label1.Text
                          Forms.updater.Close()
                      End Sub)
                Start()
                Assert.Equal("File no. 2 was downloaded wrongly! Update failed!", text)
                ' Both local files keep their old contents and no .bck file is left behind.
                Assert.Equal("old a", File.ReadAllText(Path.Combine(ProgramDir, "upd_a.txt")))
                Assert.Equal("old b", File.ReadAllText(Path.Combine(ProgramDir, "upd_b.txt")))
                Assert.Empty(Directory.GetFiles(ProgramDir, "*.bck"))
            End Sub)
    End Sub

    <Fact>
    Sub Empty_list_or_name_outside_folder_downloads_nothing()
        Dim adresa = Server("9.0.0", "a.txt", "a.txt", "a.txt")
        For Each nazvy In {"", "../venku.txt"}
            Run("jazyk=en" & vbCrLf & "kontrolaver=0",
                Sub()
                    Start()
                    With Forms.updater
                        .verze = "9.0.0"
                        .urldown = "http://" & adresa & "/automatvyppc"
                        ' In the second case the download list is not empty, so the refusal comes
                        ' from the name that points outside the folder.
                        .filesdown = If(nazvy = "", "", "a.txt")
                        .filesname = nazvy
                        .Show()
                        Assert.Equal("There is nothing to download! Update failed!", .Label1.Text)
                        Assert.Equal(Color.Red, .Label1.ForeColor)
                    End With
                    Wait(Function() False, 1)
                    ' After another second of pumping, nothing has been written next to the
                    ' program's folder.
                    Assert.False(File.Exists(Path.Combine(ProgramDir, "..", "venku.txt")))
                End Sub)
        Next
    End Sub

    <Fact>
    Sub Update_downloads_every_file_and_removes_backups()
        Dim adresa = Server("9.0.0", "a.txt;b.txt", "upd_a.txt;upd_b.txt", "a.txt", "b.txt")
        ' The test assembly itself is started under mono, and its Aktualizace.Main runs the
        ' program in the child process.
        Dim exe = New Uri(GetType(UpdateTests).Assembly.CodeBase).LocalPath
        Dim slozka = Path.GetDirectoryName(exe)
        File.WriteAllText(Path.Combine(slozka, "nastaveni.dat"), "jazyk=en" & vbCrLf & "server=" & adresa)
        File.WriteAllText(Path.Combine(slozka, "upd_a.txt"), "old a")
        ' Deleting upd_b.txt covers a file that did not exist before the update.
        File.Delete(Path.Combine(slozka, "upd_b.txt"))
        Using dite = Process.Start("mono", """" & exe & """")
            ' The child is killed after 30 seconds so a hang cannot stall the run; exit code 0
            ' shows the program ended itself, since Aktualizace returns 1 on a timeout.
            If Not dite.WaitForExit(30000) Then dite.Kill()
            Assert.Equal(0, dite.ExitCode)
        End Using
        Assert.Equal("new a.txt", File.ReadAllText(Path.Combine(slozka, "upd_a.txt")))
        Assert.Equal("new b.txt", File.ReadAllText(Path.Combine(slozka, "upd_b.txt")))
        Assert.Empty(Directory.GetFiles(slozka, "*.bck"))
    End Sub
End Class

''' <summary>
''' The test run's child process for the successful update, whose updater ends the program with End:
''' it starts the program as its start does, presses Update in the new version notice and fails with
''' 1 when the program has not ended within 25 seconds.
''' </summary>
Module Aktualizace
    Function Main() As Integer
        ' A condition that never holds keeps this timer closing message boxes for the whole run,
        ' as Run does for tests.
        Potom(Function() False, Nothing)
        Potom(Function() Forms.new_ver.Visible, Sub() Forms.new_ver.Button1.PerformClick())
        Forms.Form2.Show()
        ' Pumps messages for 25 seconds while the update should end the process, so reaching the
        ' return means it did not.
        Wait(Function() False, 25)
        Return 1
    End Function
End Module
