Imports System.ComponentModel
Imports System.Net
Imports System.IO
Public Class updater
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses on the progress and completion handlers below are
    ''' bound to this one client, which downloads every file in turn.
    ''' </summary>
    Public WithEvents download As New System.Net.WebClient
    Public verze As String
    Public urldown As String
    Public filesdown As String
    Public filesname As String
    Public velikost As Integer
    ''' <summary>
    ''' One-based number of the file now downloading; entry soubor_poradi - 1 of both soubory and
    ''' nazvy is the current pair.
    ''' </summary>
    Private soubor_poradi As Integer
    Private pocet_souboru As Integer
    ''' <summary>
    ''' KB of files already finished, added to the current file's KB so progress covers the whole
    ''' update.
    ''' </summary>
    Private stazeno As Integer
    Private procenta As Integer
    Private soubor_velikost As Integer
    ''' <summary>
    ''' Byte counts from the last progress report, compared in the completion handler to decide
    ''' whether the file arrived whole.
    ''' </summary>
    Private soubor_velikost_bytes As Integer
    Private stazeno_soubor As Integer
    Private stazeno_soubor_bytes As Integer
    Dim soubory As String()
    Dim nazvy As String()
    Private Sub updater_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Colour and bar are reset here because the failure and success paths turn the label red
        ' or green.
        Label1.ForeColor = Color.Black
        ProgressBar1.Value = 0
        ' Only "cz", "sk" and "en" are handled; any other value of Form1.jazyk leaves the label
        ' and title unchanged.
        If Form1.jazyk = "cz" Then
            Label1.Text = "Připravuje se stahování nové verze programu..."
            Me.Text = "Automatické Vypnutí PC | Aktualizace"
        ElseIf Form1.jazyk = "sk" Then
            Label1.Text = "Pripravuje sa sťahovanie novej verzie programu..."
            Me.Text = "Automatické Vypnutí PC | Aktualizácie"
        ElseIf Form1.jazyk = "en" Then
            Label1.Text = "Preparing for download a new version..."
            Me.Text = "Automatické Vypnutí PC | Update"
        End If
        soubory = filesdown.Split(";")
        nazvy = filesname.Split(";")
        pocet_souboru = soubory.Count
        ' Downloads start only if every target name resolves inside the program folder.
        If filesdown <> "" AndAlso NazvyVeSlozce(nazvy) Then
            soubor_poradi = 1
            Try
                ' An existing file is renamed to .bck so the failure path can restore it. If a
                ' .bck already exists, File.Move throws, the error is swallowed, and the download
                ' then writes over the current file.
                If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\" & nazvy(soubor_poradi - 1)) = True Then
                    File.Move(My.Application.Info.DirectoryPath & "\" & nazvy(soubor_poradi - 1), My.Application.Info.DirectoryPath & "\" & nazvy(soubor_poradi - 1) & ".bck")
                End If
            Catch ex As Exception
            End Try
            ' The source address is urldown, verze and the file name joined by slashes; the result
            ' goes to the program folder under the matching name from nazvy.
            download.DownloadFileAsync(New Uri(urldown & "/" & verze & "/" & soubory(soubor_poradi - 1)), My.Application.Info.DirectoryPath & "\" & nazvy(soubor_poradi - 1))
        Else
            Label1.ForeColor = Color.Red
            If Form1.jazyk = "cz" Then
                Label1.Text = "Není nic ke stažení! Aktualizace se nezdařila!"
            ElseIf Form1.jazyk = "sk" Then
                Label1.Text = "Nie je nič na stiahnutie! Aktualizácie nebola úspešná!"
            ElseIf Form1.jazyk = "en" Then
                Label1.Text = "There is nothing to download! Update failed!"
            End If
        End If
    End Sub
    Private Sub download_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles download.DownloadProgressChanged
        ' Worked example: velikost 2000, stazeno 500, 512000 bytes received gives 500 + 500 = 1000
        ' KB, and 1000 / 20 = 50 percent; the result is stored as an Integer.
        procenta = Math.Round((Math.Round(e.BytesReceived / 1024) + stazeno) / (velikost / 100), 2)
        If Form1.jazyk = "cz" Then
            Label1.Text = "Stahování aktualizace programu, soubor č. " & soubor_poradi & " z " & pocet_souboru & ", " & procenta & "% (" & (Math.Round(e.BytesReceived / 1024) + stazeno) & " KB z " & velikost & " KB)."
        ElseIf Form1.jazyk = "sk" Then
            Label1.Text = "Sťahovanie aktualizácie programu, súbor č. " & soubor_poradi & " z " & pocet_souboru & ", " & procenta & "% (" & (Math.Round(e.BytesReceived / 1024) + stazeno) & " KB z " & velikost & " KB)."
        ElseIf Form1.jazyk = "en" Then
            Label1.Text = "Downloading update of the program, file no. " & soubor_poradi & " of " & pocet_souboru & ", " & procenta & "% (" & (Math.Round(e.BytesReceived / 1024) + stazeno) & " KB of " & velikost & " KB)."
        End If
        ' Values above 100 are not written to the bar, so it keeps its last value.
        If procenta <= 100 Then ProgressBar1.Value = procenta
        ' Kept in fields because the completion event carries no byte counts.
        soubor_velikost = Math.Round(e.TotalBytesToReceive / 1024)
        soubor_velikost_bytes = e.TotalBytesToReceive
        stazeno_soubor = Math.Round(e.BytesReceived / 1024)
        stazeno_soubor_bytes = e.BytesReceived
    End Sub
    Private Sub download_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles download.DownloadFileCompleted
        ' A server that sends no length gives a total of -1: then the file counts as whole when its
        ' download ends without an error.
        If (stazeno_soubor_bytes = soubor_velikost_bytes Or (soubor_velikost_bytes < 0 And e.Error Is Nothing)) And stazeno_soubor_bytes > 0 Then
            stazeno += stazeno_soubor
            ' Clearing these stops the next file's completion check from seeing this file's
            ' counts.
            stazeno_soubor = 0
            soubor_velikost = 0
            stazeno_soubor_bytes = 0
            soubor_velikost_bytes = 0
            ' More files remain: back up and start the next one from the same client, chaining
            ' downloads through this handler.
            If pocet_souboru > soubor_poradi Then
                soubor_poradi += 1
                Try
                    If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\" & nazvy(soubor_poradi - 1)) = True Then
                        File.Move(My.Application.Info.DirectoryPath & "\" & nazvy(soubor_poradi - 1), My.Application.Info.DirectoryPath & "\" & nazvy(soubor_poradi - 1) & ".bck")
                    End If
                Catch ex As Exception
                End Try
                download.DownloadFileAsync(New Uri(urldown & "/" & verze & "/" & soubory(soubor_poradi - 1)), My.Application.Info.DirectoryPath & "\" & nazvy(soubor_poradi - 1))
            Else
                ' All files finished, so backups are no longer needed and are deleted.
                For Each soubor As String In nazvy
                    Try
                        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\" & soubor & ".bck") = True Then File.Delete(My.Application.Info.DirectoryPath & "\" & soubor & ".bck")
                    Catch ex As Exception
                    End Try
                Next
                ' After the message box, the bare End statement terminates the whole application.
                Label1.ForeColor = Color.Green
                If Form1.jazyk = "cz" Then
                    Label1.Text = "Nová verze (" & verze & ") programu úspěšně stažena."
                    MsgBox("Nová verze (" & verze & ") programu úspěšně stažena." & vbNewLine & "Novou verzi naleznete ve složce s programem.", MsgBoxStyle.Information)
                ElseIf Form1.jazyk = "sk" Then
                    Label1.Text = "Nová verzia (" & verze & ") programu úspešne stiahnutá."
                    MsgBox("Nová verzia (" & verze & ") programu úspešne stiahnutá." & vbNewLine & "Novú verziu nájdete v priečinku s programom.", MsgBoxStyle.Information)
                ElseIf Form1.jazyk = "en" Then
                    Label1.Text = "The new version (" & verze & ") of the program successfully downloaded."
                    MsgBox("The new version (" & verze & ") of the program successfully downloaded." & vbNewLine & "The new version can be found in the folder with the program.", MsgBoxStyle.Information)
                End If
                End
            End If
        Else
            ' Every .bck found is copied back over its file and removed, including backups of
            ' files finished earlier in this run; files that had no original keep the downloaded
            ' copy.
            For Each soubor As String In nazvy
                Try
                    If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\" & soubor & ".bck") = True Then
                        File.Copy(My.Application.Info.DirectoryPath & "\" & soubor & ".bck", My.Application.Info.DirectoryPath & "\" & soubor, True)
                        File.Delete(My.Application.Info.DirectoryPath & "\" & soubor & ".bck")
                    End If
                Catch ex As Exception
                End Try
            Next
            Label1.ForeColor = Color.Red
            If Form1.jazyk = "cz" Then
                Label1.Text = "Soubor č. " & soubor_poradi & " byl bohužel stažen špatně! Aktualizace se nezdařila!"
            ElseIf Form1.jazyk = "sk" Then
                Label1.Text = "Súbor č. " & soubor_poradi & " bol bohužiaľ stiahnutý zle! Aktualizácie nebola úspešná!"
            ElseIf Form1.jazyk = "en" Then
                Label1.Text = "File no. " & soubor_poradi & " was downloaded wrongly! Update failed!"
            End If
        End If
    End Sub

    Private Function NazvyVeSlozce(ByVal seznam As String()) As Boolean
        ' The trailing separator stops a sibling folder such as C:\App2 from matching the base
        ' C:\App\.
        Dim zaklad As String = Path.GetFullPath(My.Application.Info.DirectoryPath).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        For Each nazev As String In seznam
            Dim cesta As String
            Try
                ' A name like "..\x.exe" resolves outside the folder and fails the prefix test; a
                ' name GetFullPath rejects fails as well. Only nazvy is checked here.
                cesta = Path.GetFullPath(My.Application.Info.DirectoryPath & "\" & nazev)
            Catch ex As Exception
                Return False
            End Try
            If Not cesta.StartsWith(zaklad, StringComparison.OrdinalIgnoreCase) Then Return False
        Next
        Return True
    End Function

    Private Sub updater_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' CancelAsync stops a transfer in progress, and WebClient then raises
        ' DownloadFileCompleted with Cancelled set.
        download.CancelAsync()
    End Sub
End Class
