Imports System.Net
Imports System.Text

Public Class Form2
    ''' <summary>
    ''' Set to True only by the worker when the server reports a newer version; the completion
    ''' handler reads it afterwards on the UI thread.
    ''' </summary>
    Dim novav As Object = False
    Dim update_verze As String
    ''' <summary>
    ''' Defaults to 1, so the version check runs unless the settings file gives another value; it is
    ''' copied at load so the worker reads this form's field and not Form1.
    ''' </summary>
    Dim kontrolaver As Integer = 1
    Private Sub Form2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' The settings file is optional: without it Form1 keeps its defaults, and any read
            ' error is swallowed so the splash still starts the check.
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "/nastaveni.dat") Then
                Form1.nastaveni_text = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "/nastaveni.dat")
                Form1.jazyk = Form1.Nastaveni_load("jazyk", Form1.jazyk, "")
                Form1.skryt_minim = Form1.Nastaveni_load("skryt_minim", Form1.skryt_minim, "")
                Form1.vynuceneuk = Form1.Nastaveni_load("vynuceneuk", Form1.vynuceneuk, "")
                Form1.kontrolaver = Form1.Nastaveni_load("kontrolaver", Form1.kontrolaver, "")
                Form1.zobrazoznam = Form1.Nastaveni_load("zobrazoznam", Form1.zobrazoznam, "")
                Form1.server = Form1.Nastaveni_load("server", Form1.server, "")
                kontrolaver = Form1.kontrolaver
            End If
        Catch ex As Exception
        End Try
        Label3.Text = Application.ProductVersion
        ' Only "sk" and "en" are handled here; "cz" or any other value leaves the texts already on
        ' the form.
        If Form1.jazyk = "sk" Then
            Label1.Text = "Načítanie a kontrola dostupnosti novej verzie.."
            Me.Text = "Automatické Vypnutí PC | Načítanie"
        ElseIf Form1.jazyk = "en" Then
            Me.Text = "Automatické Vypnutí PC | Loading"
            Label1.Text = "Loading program and checking for new version.."
        End If
        ' The worker gets the server as its argument: on its own thread, Form1 is another instance.
        BackgroundWorker1.RunWorkerAsync(Form1.server)
    End Sub

    ''' <summary>
    ''' Every failure here (no network, download error, unparsable version text) is swallowed and
    ''' leaves novav False, so the completion handler just opens Form1.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            If kontrolaver = 1 Then
                If My.Computer.Network.IsAvailable Then
                    Dim wc As New WebClient()
                    wc.Encoding = Encoding.UTF8
                    Dim source_code As String = wc.DownloadString("http://" & e.Argument & "/automatvyppc/verze.dat")
                    update_verze = source_code.Trim()
                    ' Version compares number by number, so "1.10.0" beats "1.9.0", unlike a
                    ' string comparison; text with fewer than two parts or non-numbers throws and
                    ' is caught below.
                    If New Version(update_verze) > New Version(Application.ProductVersion) Then
                        novav = True
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Runs on the UI thread after DoWork ends, so it can use the default Form1 instance and the
    ''' other forms directly.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If novav = True Then
            updater.verze = update_verze
            Try
                Dim wc As New WebClient()
                wc.Encoding = Encoding.UTF8
                Dim source_code As String = wc.DownloadString("http://" & Form1.server & "/automatvyppc/data.dat")
                ' The settings loader is reused on the downloaded text, with 1 passed as the
                ' default for each of these four values.
                updater.urldown = Form1.Nastaveni_load("url", 1, source_code)
                updater.filesdown = Form1.Nastaveni_load("down", 1, source_code)
                updater.filesname = Form1.Nastaveni_load("nazvy", 1, source_code)
                updater.velikost = Form1.Nastaveni_load("velikost", 1, source_code)
            Catch ex As Exception
                ' Without the update details there is nothing to update: go on as with no new version.
                Form1.Show()
                Me.Close()
                Return
            End Try
            ' The news page is chosen by the new version and the current language, both passed in
            ' the query string.
            new_ver.WebBrowser1.Navigate("http://" & Form1.server & "/automatvyppc/news.php?verze=" & updater.verze & "&jazyk=" & Form1.jazyk)
            If Form1.jazyk = "cz" Then
                new_ver.Label2.Text = "Novinky ve verzi " & updater.verze & ":"
                new_ver.Label1.Text = "Nová verze programu je dostupná!"
                new_ver.Button1.Text = "Aktualizovat"
                new_ver.Button2.Text = "Zrušit"
            ElseIf Form1.jazyk = "sk" Then
                new_ver.Label2.Text = "Novinky vo verzii " & updater.verze & ":"
                new_ver.Label1.Text = "Nová verzia programu je dostupná!"
                new_ver.Button1.Text = "Aktualizovať"
                new_ver.Button2.Text = "Zrušiť"
            ElseIf Form1.jazyk = "en" Then
                new_ver.Label2.Text = "New features in version " & updater.verze & ":"
                new_ver.Label1.Text = "The new version is available!"
                new_ver.Button1.Text = "Update"
                new_ver.Button2.Text = "Cancel"
            End If
            ' Blocks until new_ver closes; whatever the user chose there, execution then falls
            ' through to open Form1.
            new_ver.ShowDialog()
        End If
        ' Reached both with and without a new version, so the main form always follows the splash.
        Form1.Show()
        Me.Close()
    End Sub
End Class
