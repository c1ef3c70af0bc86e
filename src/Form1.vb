''' <summary>
''' Schedules a shutdown, logoff, restart, workstation lock or file launch, either after a countdown
''' or at a chosen date and time, from a window with a tray icon. Button1_Click stores the countdown
''' seconds in odpocet and starts zaurcitycas, whose ticks count down to zero. Button4_Click starts
''' urcitycas, whose ticks compare the two date pickers with the clock. Starting either one disables
''' the other tab page and the quick-action menu, and zrusit or the tick that performs the action
''' re-enables them. jazyk, set by nastav_jazyk, picks which of three text sets every message uses,
''' while Nastaveni_load and Nastaveni_edit read and write key=value lines in nastaveni_text.
''' </summary>
Public Class Form1
    '----------------------------------------------------
    'Deklarace proměnný
    '----------------------------------------------------
    Dim settings As New My.MySettings 'Nazev nastaveni pro ulozeni natsaveni
    ''' <summary>
    ''' Holds one of the codes "cz", "sk" or "en". Every language branch in this class tests only
    ''' these three, so any other value leaves status texts and message boxes unset. nastav_jazyk
    ''' writes it after relabelling the controls.
    ''' </summary>
    Public jazyk As String = "cz" 'Vychozi jazyk ceskoslovensky
    ''' <summary>
    ''' Read in Form1_SizeChanged: when 1, minimizing also hides the window so it is reached only
    ''' through the tray icon. Any other value leaves the minimized window on the taskbar.
    ''' </summary>
    Public skryt_minim As Integer = 1 'Nastaveni jestli se ma skryt do lisy v minimalizovat
    ''' <summary>
    ''' Read by proved_prikaz: when 1, the switch -f is appended to every shutdown command, so
    ''' running applications are closed without waiting for them.
    ''' </summary>
    Public vynuceneuk As Integer = 1 'Nastaveni vynuceneho ukonceni aplikaci
    Public kontrolaver As Integer = 1 'Nastaveni kontrolace verzi
    ''' <summary>
    ''' When 1, both tick handlers show a warning balloon two minutes before the action. Any other
    ''' value suppresses it.
    ''' </summary>
    Public zobrazoznam As Integer = 1 'Nastaveni aby se zobrazoval baloonTooTip
    Public server As String = "zendavik.example" 'Server pro kontrolu verze

    '----------------------------------------------------
    'Funkce pro real-time
    '----------------------------------------------------
    Dim odpocet As Integer = 1

    '----------------------------------------------------
    'Nastaveni pomoci textoveho soubor
    '----------------------------------------------------
    Public nastaveni_text As String = ""

    '----------------------------------------------------
    'Pouzite pro baloontooltip
    '----------------------------------------------------
    Dim datumprovedeni As String
    ''' <summary>
    ''' Flag for the at-time schedule: 0 until its two-minute warning has been shown, then 1.
    ''' </summary>
    Dim oznameno As Integer = 0

    '----------------------------------------------------
    'Funkce pro nastaveni textoveho souboru
    '----------------------------------------------------
    Public Function Nastaveni_load(Identifikator As String, vychozi As String, Optional text As String = "") As String
        ' Looks up the value for Identifikator in text, or in nastaveni_text when text is empty,
        ' and returns vychozi when no line matches. The key is compared without regard to case and
        ' must be followed directly by "=". When the key appears on more than one line, the last
        ' one wins, because the loop keeps overwriting output.
        Try
            Dim output As String = vychozi

            Dim radky As String()
            If text = "" Then
                ' Splitting on Lf alone leaves the CR of each CrLf at the end of the line, and the
                ' Trim on the result removes it. Example: "Jazyk=en" & vbCrLf & "Skryt=1" looked
                ' up with "jazyk" gives the line "Jazyk=en" plus CR. Substring(6) keeps "en" plus
                ' CR, and Trim returns "en".
                radky = nastaveni_text.Split(ControlChars.Lf)
            Else
                radky = text.Split(ControlChars.Lf)
            End If

            For Each radek In radky
                If radek.ToLower.StartsWith(Identifikator.ToLower + "=") Then
                    ' Cuts by the key's length plus one for "=", so the value keeps the casing it
                    ' has in the line even though the key was compared in lower case.
                    output = radek.Substring(Identifikator.Length + 1)
                End If
            Next

            ' The default also goes through Trim, so a vychozi with surrounding spaces comes back
            ' without them.
            Return output.Trim

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Sets Identifikator to ulozit inside nastaveni_text, either by replacing the existing entry
    ''' or by appending a new line. The String return type turns the Boolean result into "True" or
    ''' "False". It is "False" only when an exception is caught.
    ''' </summary>
    Public Function Nastaveni_edit(Identifikator As String, ulozit As String) As String
        Try
            ' Unlike Nastaveni_load, this search is case-sensitive. A key stored as "Jazyk" is not
            ' found when edited as "jazyk", so a second line is appended instead.
            Dim zacatek As Integer = nastaveni_text.IndexOf(Identifikator + "=")
            If zacatek <> -1 Then
                ' The old entry runs from the key to the next CrLf, or to the end of the text when
                ' it is the last line. Example: in "a=1" & vbCrLf & "b=2", editing "b" to "5"
                ' finds start 5 and no CrLf after it, so the end is 8 and "b=2" becomes "b=5".
                Dim konec As Integer = nastaveni_text.IndexOf(vbCrLf, zacatek)
                If konec = -1 Then konec = nastaveni_text.Length
                ' Replace swaps every occurrence of the old key=value text, not only the one found
                ' at zacatek, so an identical entry elsewhere in the text changes too.
                nastaveni_text = nastaveni_text.Replace(nastaveni_text.Substring(zacatek, konec - zacatek), Identifikator + "=" + ulozit)
            Else
                ' An empty text gets the entry without a leading CrLf, so the first line never
                ' starts blank.
                If nastaveni_text <> "" Then
                    nastaveni_text = nastaveni_text + vbCrLf + Identifikator + "=" + ulozit
                Else
                    nastaveni_text = Identifikator + "=" + ulozit
                End If
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '----------------------------------------------------
    'Funkce pro zadavani prikazu prikazove radky
    '----------------------------------------------------
    Function proved_prikaz(prikaz As String)
        Dim prikaz_vynut As String
        ' When vynuceneuk is not 1, prikaz_vynut stays Nothing, which & joins as an empty string,
        ' so the command runs unchanged. Otherwise the force switch is added, giving for example
        ' "Shutdown -s -t 0 -f".
        If vynuceneuk = 1 Then prikaz_vynut = " -f"
        ' Shell starts the command without waiting for it to finish, in a minimized window that
        ' takes focus.
        Shell(prikaz & prikaz_vynut, AppWinStyle.MinimizedFocus)
    End Function

    '----------------------------------------------------
    'Funkce pro zruseni vypusteni pc
    '----------------------------------------------------
    Function zrusit(co As Integer)
        ' co selects the schedule to cancel. 1 stops the at-time timer urcitycas and re-enables
        ' TabPage2, Panel1 and Button4. 2 stops the countdown timer zaurcitycas and re-enables
        ' TabPage1, Panel2 and Button1. Any other value only resets the shared tray items and the
        ' status text below.
        If co = 1 Then
            urcitycas.Stop()
            TabPage2.Enabled = True
            Panel1.Enabled = True
            Button2.Enabled = False
            Button4.Enabled = True
        ElseIf co = 2 Then
            zaurcitycas.Stop()
            TabPage1.Enabled = True
            Panel2.Enabled = True
            Button3.Enabled = False
            Button1.Enabled = True
        End If
        ' These two tray items are reset for either schedule, because starting either one disables
        ' the quick-action menu and enables the cancel item.
        ToolStripMenuItem1.Enabled = True
        ZrušitToolStripMenuItem.Enabled = False
        ' Replaces the remaining-time text that the tick handlers keep writing into the tray
        ' tooltip.
        NotifyIcon1.Text = "Automatické Vypnutí PC"
        If jazyk = "cz" Then
            ToolStripStatusLabel2.Text = "Akce byla přerušena, vyberte novou."
        ElseIf jazyk = "sk" Then
            ToolStripStatusLabel2.Text = "Akcia bola prerušená, vyberte novú."
        ElseIf jazyk = "en" Then
            ToolStripStatusLabel2.Text = "The event was interrupted, select a new."
        End If

    End Function

    '----------------------------------------------------
    'Funkce pro funkci Rychlych akci z lisy
    '----------------------------------------------------
    Function rychla_akce(cas As String)
        ' Show comes before restoring the state, because Form1_SizeChanged may have hidden the
        ' minimized window.
        If WindowState = FormWindowState.Minimized Then     'Zjisteni jestli je okno minimalizvane
            Show()                              'Zobrazit okno
            WindowState = FormWindowState.Normal
        End If
        ' Quick actions always schedule a shutdown on the countdown tab. Their menu is disabled
        ' while either schedule runs, so this path starts only from an idle form.
        RadioButton1.Checked = True
        ' Button1_Click reads only the hour, minute and second of DateTimePicker3. Today's date is
        ' there just to form a complete date string, in the yyyy-MM-dd form that parses under every
        ' culture. Example: "00:05:00" gives a countdown of 300 seconds.
        DateTimePicker3.Value = Format(Date.Now, "yyyy-MM-dd") + " " + cas
        ' Selecting the tab at this index brings Button1 into view. PerformClick acts only on a
        ' button that can be selected, so the click would be lost if another tab were showing.
        TabControl1.SelectedIndex = 1
        ' Runs the same validation and start-up as a manual click, so a quick action is checked
        ' and started exactly like one typed in by hand.
        Button1.PerformClick()
    End Function

    '----------------------------------------------------
    'Funkce pro nastaveni jazyka aplikace
    '----------------------------------------------------
    Function nastav_jazyk(jazyk_ As String)
        ' Relabels this form, its tray menu and the settings form for jazyk_, and stores the code
        ' in jazyk only at the end of a matching branch. An unknown code changes nothing and
        ' leaves jazyk and every text as they were.
        If jazyk_ = "cz" Then

            'Radiobtn pro akci za urcity cas
            RadioButton1.Text = "Vypnout"
            RadioButton2.Text = "Odhlásit"
            RadioButton3.Text = "Restartovat"
            RadioButton8.Text = "Spustit soubor"
            Label1.Text = "Za:"
            TabPage2.Text = "Za určitý čas"

            'Radiobtn pro akci v urcity cas
            TabPage1.Text = "V určitý čas"
            RadioButton4.Text = "Vypnout"
            RadioButton5.Text = "Odhlásit"
            RadioButton6.Text = "Restartovat"
            RadioButton7.Text = "Spustit soubor"
            Label4.Text = "V:"
            Label2.Text = "Dne:"
            ToolStripMenuItem2.Text = "Možnosti"

            'Tray menu
            If WindowState = FormWindowState.Normal Then
                ' The show/hide tray item is labelled from the current window state, matching the
                ' text Form1_SizeChanged sets. A maximized window matches neither test and keeps
                ' its old label.
                ZobrazitToolStripMenuItem.Text = "Skrýt"
            ElseIf WindowState = FormWindowState.Minimized Then
                ZobrazitToolStripMenuItem.Text = "Zobrazit"
            End If
            ' These items only carry labels. Each click handler further down passes its fixed
            ' duration to rychla_akce.
            VypnoutNyníToolStripMenuItem.Text = "Vypnout nyní"
            RestartovatNyníToolStripMenuItem.Text = "Restartovat nyní"
            OdhlásitNyníToolStripMenuItem.Text = "Odhlásit nyní"
            UzamknoutNyníToolStripMenuItem.Text = "Uzamknout nyní"
            VypnoutZa5MinutToolStripMenuItem1.Text = "Vypnout za 5 minut"
            VypnoutZa15MinutToolStripMenuItem1.Text = "Vypnout za 15 minut"
            VypnoutZa30MinutToolStripMenuItem1.Text = "Vypnout za 30 minut"
            VypnoutZa45MinutToolStripMenuItem1.Text = "Vypnout za 45 minut"
            VypnoutZa1HodinuToolStripMenuItem1.Text = "Vypnout za 1 hodinu"
            VypnoutZa2HodinyToolStripMenuItem1.Text = "Vypnout za 2 hodiny"
            ZrušitToolStripMenuItem.Text = "Zrušit"
            OAutoroviToolStripMenuItem.Text = "O Programu"
            NastaveníToolStripMenuItem.Text = "Nastavení"
            KonecToolStripMenuItem.Text = "Konec"

            ToolStripMenuItem1.Text = "Rychlé akce"

            RadioButton9.Text = "Uzamknout" 'zaurcitycas
            RadioButton10.Text = "Uzamknout" 'urcitycas

            ' Nastaveni okno
            nastaveni.Text = "Automatické Vypnutí PC | Nastavení"
            ' nastaveni is reached through its default form instance, so these texts land on the
            ' same window that NastaveníToolStripMenuItem_Click shows.
            nastaveni.Label1.Text = "Jazyk:"
            nastaveni.CheckBox1.Text = "Skrýt program do lišty při minimalizování"
            nastaveni.CheckBox4.Text = "Vynucené ukončení aplikací"
            nastaveni.CheckBox2.Text = "Kontrolovat dostupnost nové verze při spuštění"
            nastaveni.CheckBox3.Text = "Zobrazovat oznámení před provedením akce (2 min)"
            nastaveni.Button1.Text = "Uložit"
            nastaveni.Button2.Text = "Zrušit"

            ' The idle hint is written only when neither timer runs, so changing the language
            ' mid-schedule does not overwrite the countdown text. The next tick rewrites the
            ' status in the new language.
            If urcitycas.Enabled = False And zaurcitycas.Enabled = False Then
                ToolStripStatusLabel2.Text = "Vyberte požadovanou akci."
            End If

            Button5.Text = "Vybrat soubor"
            Button6.Text = "Vybrat soubor"
            ' Set last, after every caption is in place, so every handler that tests jazyk
            ' afterwards uses the language just applied.
            jazyk = "cz"

        ElseIf jazyk_ = "sk" Then
            'Radiobtn pro akci za urcity cas
            RadioButton1.Text = "Vypnúť"
            RadioButton2.Text = "Odhlásiť"
            RadioButton3.Text = "Reštartovať"
            RadioButton8.Text = "Spustiť súbor"
            Label1.Text = "Za:"
            TabPage2.Text = "Za určitý čas"

            'Radiobtn pro akci v urcity cas
            TabPage1.Text = "V určitý čas"
            RadioButton4.Text = "Vypnúť"
            RadioButton5.Text = "Odhlásiť"
            RadioButton6.Text = "Reštartovať"
            RadioButton7.Text = "Spustiť súbor"
            Label4.Text = "V:"
            Label2.Text = "Dňa:"
            ToolStripMenuItem2.Text = "Možnosti"

            'Tray menu
            If WindowState = FormWindowState.Normal Then
                ZobrazitToolStripMenuItem.Text = "Skryť"
            ElseIf WindowState = FormWindowState.Minimized Then
                ZobrazitToolStripMenuItem.Text = "Zobraziť"
            End If
            VypnoutNyníToolStripMenuItem.Text = "Vypnúť teraz"
            RestartovatNyníToolStripMenuItem.Text = "Reštartovať teraz"
            OdhlásitNyníToolStripMenuItem.Text = "Odhlásiť teraz"
            UzamknoutNyníToolStripMenuItem.Text = "Zamknúť teraz"
            VypnoutZa5MinutToolStripMenuItem1.Text = "Vypnúť za 5 minút"
            VypnoutZa15MinutToolStripMenuItem1.Text = "Vypnúť za 15 minút"
            VypnoutZa30MinutToolStripMenuItem1.Text = "Vypnúť za 30 minút"
            VypnoutZa45MinutToolStripMenuItem1.Text = "Vypnúť za 45 minút"
            VypnoutZa1HodinuToolStripMenuItem1.Text = "Vypnúť za 1 hodinu"
            VypnoutZa2HodinyToolStripMenuItem1.Text = "Vypnúť za 2 hodiny"
            ZrušitToolStripMenuItem.Text = "Zrušiť"
            OAutoroviToolStripMenuItem.Text = "O Programu"
            NastaveníToolStripMenuItem.Text = "Nastavenie"
            KonecToolStripMenuItem.Text = "Koniec"

            ToolStripMenuItem1.Text = "Rychlé akcie"

            RadioButton9.Text = "Zamknúť" 'zaurcitycas
            RadioButton10.Text = "Zamknúť" 'urcitycas

            ' Nastaveni okno
            nastaveni.Text = "Automatické Vypnutí PC | Nastavenie"
            nastaveni.Label1.Text = "Jazyk:"
            nastaveni.CheckBox1.Text = "Skryť program do lišty pri minimalizovaní"
            nastaveni.CheckBox4.Text = "Vynútené ukončenie aplikácií"
            nastaveni.CheckBox2.Text = "Kontrolovať dostupnosť novej verzie pri spustení"
            nastaveni.CheckBox3.Text = "Zobrazovať upozornenia pred uskutočnením akcie (2 min)"
            nastaveni.Button1.Text = "Uložiť"
            nastaveni.Button2.Text = "Zrušiť"

            If urcitycas.Enabled = False And zaurcitycas.Enabled = False Then
                ToolStripStatusLabel2.Text = "Vyberte požadovanú akciu."
            End If

            Button5.Text = "Vybrať súbor"
            Button6.Text = "Vybrať súbor"
            jazyk = "sk"


        ElseIf jazyk_ = "en" Then
            'Radiobtn pro akci za urcity cas
            RadioButton1.Text = "Turn Off"
            RadioButton2.Text = "Log Off"
            RadioButton3.Text = "Restart"
            RadioButton8.Text = "Run file"
            Label1.Text = "In:"
            TabPage2.Text = "In the appointed time"

            'Radiobtn pro akci v urcity cas
            TabPage1.Text = "At the appointed time"
            RadioButton4.Text = "Turn Off"
            RadioButton5.Text = "Log Off"
            RadioButton6.Text = "Restart"
            RadioButton7.Text = "Run file"
            Label4.Text = "At:"
            Label2.Text = "On:"
            ToolStripMenuItem2.Text = "Options"

            'Tray menu
            If WindowState = FormWindowState.Normal Then
                ZobrazitToolStripMenuItem.Text = "Hide"
            ElseIf WindowState = FormWindowState.Minimized Then
                ZobrazitToolStripMenuItem.Text = "Show"
            End If
            VypnoutNyníToolStripMenuItem.Text = "Turn off now"
            RestartovatNyníToolStripMenuItem.Text = "Restart now"
            OdhlásitNyníToolStripMenuItem.Text = "Logout now"
            UzamknoutNyníToolStripMenuItem.Text = "Lock now"
            VypnoutZa5MinutToolStripMenuItem1.Text = "Turn off in 5 minutes"
            VypnoutZa15MinutToolStripMenuItem1.Text = "Turn off in 15 minutes"
            VypnoutZa30MinutToolStripMenuItem1.Text = "Turn off in 30 minutes"
            VypnoutZa45MinutToolStripMenuItem1.Text = "Turn off in 45 minutes"
            VypnoutZa1HodinuToolStripMenuItem1.Text = "Turn off in 1 hour"
            VypnoutZa2HodinyToolStripMenuItem1.Text = "Turn off in 2 hours"
            ZrušitToolStripMenuItem.Text = "Cancel"
            OAutoroviToolStripMenuItem.Text = "About"
            NastaveníToolStripMenuItem.Text = "Settings"
            KonecToolStripMenuItem.Text = "End"

            ToolStripMenuItem1.Text = "Quick actions"

            RadioButton9.Text = "Lock" 'zaurcitycas
            RadioButton10.Text = "Lock" 'urcitycas

            ' Nastaveni okno
            nastaveni.Text = "Automatické Vypnutí PC | Settings"
            nastaveni.Label1.Text = "Langu.:"
            nastaveni.CheckBox1.Text = "Hide the program to the tray while minimizing"
            nastaveni.CheckBox4.Text = "Forced termination of applications"
            nastaveni.CheckBox2.Text = "Check for new versions"
            nastaveni.CheckBox3.Text = "Display a notification before performing the action (2 min)"
            nastaveni.Button1.Text = "Save"
            nastaveni.Button2.Text = "Cancel"

            If urcitycas.Enabled = False And zaurcitycas.Enabled = False Then
                ToolStripStatusLabel2.Text = "Select the desired action."
            End If

            Button5.Text = "Select file"
            Button6.Text = "Select file"
            jazyk = "en"
        End If

    End Function

    '----------------------------------------------------
    'Proveden akce
    '----------------------------------------------------
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The time is compared as text. The zero-padded HH:mm:ss form sorts in the same order as
        ' the times, so any value from 00:00:01 upward passes and only 00:00:00 is rejected.
        If Format(DateTimePicker3.Value, "HH:mm:ss") > "00:00:00" Then
            ' And binds tighter than Or, so this reads as (run file chosen And the file exists) Or
            ' run file not chosen. Only the run-file action needs an existing file from
            ' OpenFileDialog1.
            If RadioButton8.Checked = True And My.Computer.FileSystem.FileExists(OpenFileDialog1.FileName) Or RadioButton8.Checked = False Then
                ' Only the time of day counts, so the countdown is at most 23 h 59 m 59 s, that is
                ' 86399 seconds. Example: 01:02:05 gives 3600 + 120 + 5 = 3725.
                odpocet = (DateTimePicker3.Value.Hour * 60 * 60) + (DateTimePicker3.Value.Minute * 60) + DateTimePicker3.Value.Second
                ' Ticks arrive on the UI thread, so the first one can run only after this handler
                ' has returned and the controls below are locked.
                zaurcitycas.Start()
                ' Disabling the other tab page and this tab's panel stops a second schedule or a
                ' changed action while the countdown runs. Button3 becomes the cancel button.
                TabPage1.Enabled = False
                Panel2.Enabled = False
                ToolStripMenuItem1.Enabled = False
                ZrušitToolStripMenuItem.Enabled = True
                Button3.Enabled = True
                Button1.Enabled = False
                ' The expected finish is computed once from the current clock and is shown
                ' unchanged in every tick's status text. Example: at 14:00:00 with odpocet 3725,
                ' the time part reads 15:02:05.
                datumprovedeni = Format(Date.Now.AddSeconds(odpocet), "d.MM.yyyy HH:mm:ss")
            Else
                If jazyk = "cz" Then
                    MsgBox("Musí být vybrán existující soubor pro spuštění!", vbExclamation)
                ElseIf jazyk = "sk" Then
                    MsgBox("Musí byť vybraný existujúci súbor pre spustenie!", vbExclamation)
                ElseIf jazyk = "en" Then
                    MsgBox("Must be selected an existing file to run!", vbExclamation)
                End If
            End If
        Else
            If jazyk = "cz" Then
                MsgBox("Minimální hodnota může být '00:00:01'!", vbExclamation)
            ElseIf jazyk = "sk" Then
                MsgBox("Minimálna hodnota môže byť '00:00:01'!", vbExclamation)
            ElseIf jazyk = "en" Then
                MsgBox("The minimum value can be '00:00:01'!", vbExclamation)
            End If
        End If
    End Sub

    '----------------------------------------------------
    'Zruseni vypnuti PC
    '----------------------------------------------------
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        ' Cancels the countdown schedule, which is code 2 in zrusit.
        zrusit(2)
    End Sub

    '----------------------------------------------------
    'Udalost pro load
    '----------------------------------------------------
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Applies the language held in jazyk, "cz" unless it was set earlier, so every caption is
        ' set before the form is first shown.
        nastav_jazyk(jazyk)
        ' Both at-time pickers start at the current moment, so Button4_Click rejects them until a
        ' later date or time is chosen.
        DateTimePicker1.Value = Date.Now
        DateTimePicker2.Value = Date.Now
        ' The tray icon is shown from the start, because it is the way back to a window hidden on
        ' minimize.
        NotifyIcon1.Visible = True
    End Sub

    '----------------------------------------------------
    'Oznameni pri zmene velikosti okna
    '----------------------------------------------------
    Private Sub Form1_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged

        ' Runs on every resize as well as on minimize and restore. Only the minimized state hides
        ' the window, and the tray item then offers the opposite action.
        If WindowState = FormWindowState.Minimized Then
            If skryt_minim = 1 Then
                NotifyIcon1.Visible = True
                Hide()
            End If
            If jazyk = "cz" Then
                ZobrazitToolStripMenuItem.Text = "Zobrazit"
            ElseIf jazyk = "sk" Then
                ZobrazitToolStripMenuItem.Text = "Zobraziť"
            ElseIf jazyk = "en" Then
                ZobrazitToolStripMenuItem.Text = "Show"
            End If
        Else
            ' Any state that is not minimized, maximized included, labels the item as hide.
            If jazyk = "cz" Then
                ZobrazitToolStripMenuItem.Text = "Skrýt"
            ElseIf jazyk = "sk" Then
                ZobrazitToolStripMenuItem.Text = "Skryť"
            ElseIf jazyk = "en" Then
                ZobrazitToolStripMenuItem.Text = "Hide"
            End If
        End If
    End Sub

    '----------------------------------------------------
    'Zobrazeni Menu v lise
    '----------------------------------------------------
    Private Sub ZobrazitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZobrazitToolStripMenuItem.Click
        ' A hidden window fails the Visible test, so a click while the window sits in the tray
        ' always takes the Else branch and brings it back.
        If Visible = True And WindowState = FormWindowState.Normal Then      'Zjisteni jestli je okno normalni
            ' Minimizing fires Form1_SizeChanged, which updates the tray label and may already
            ' hide the form. The Hide below hides it even when skryt_minim is off.
            WindowState = FormWindowState.Minimized
            Hide()                              'Zrychleni zmizeni okna
        Else                                    'Okno je minimalizovane...
            ' Show makes the window visible again, then Normal restores it from minimized. The
            ' resize fires Form1_SizeChanged, which relabels the item as hide.
            Show()                              'Zobrazit okno
            WindowState = FormWindowState.Normal
        End If
    End Sub

    '----------------------------------------------------
    'Ukoceni aplikace
    '----------------------------------------------------
    Private Sub KonecToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KonecToolStripMenuItem.Click
        ' Goes through the normal Close path, so closing runs the same way as with the window's
        ' own close button, with no check for a running schedule.
        Me.Close()
    End Sub

    '----------------------------------------------------
    'Zruseni vypnuti PC
    '----------------------------------------------------
    Private Sub Button2_Click_2(sender As Object, e As EventArgs) Handles Button2.Click
        ' Cancels the at-time schedule, which is code 1 in zrusit.
        zrusit(1)
    End Sub

    '----------------------------------------------------
    'click na prvni tab
    '----------------------------------------------------
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' The date from DateTimePicker2 and the time from DateTimePicker1 are joined and compared
        ' with the clock as yyyy-MM-dd HH:mm:ss text. Being fixed-width and zero-padded, that text
        ' sorts like the moments themselves: a later day, or a later second on the same day,
        ' compares greater. The current second itself is rejected.
        If Format(DateTimePicker2.Value, "yyyy-MM-dd") + " " + Format(DateTimePicker1.Value, "HH:mm:ss") > Format(Date.Now, "yyyy-MM-dd HH:mm:ss") Then
            ' Same rule as on the countdown tab: an existing file from OpenFileDialog2 is needed
            ' only when RadioButton7, run file, is chosen.
            If RadioButton7.Checked = True And My.Computer.FileSystem.FileExists(OpenFileDialog2.FileName) Or RadioButton7.Checked = False Then
                ' No duration is stored here. Each urcitycas tick reads both pickers again and
                ' recomputes the time left from them.
                urcitycas.Start()
                TabPage2.Enabled = False
                Panel1.Enabled = False
                ToolStripMenuItem1.Enabled = False
                ZrušitToolStripMenuItem.Enabled = True
                Button2.Enabled = True
                Button4.Enabled = False
                ' Cleared at the start of each schedule, so a warning already shown for an earlier
                ' schedule does not suppress this one's.
                oznameno = 0
            Else
                If jazyk = "cz" Then
                    MsgBox("Musí být vybrán existující soubor pro spuštění!", vbExclamation)
                ElseIf jazyk = "sk" Then
                    MsgBox("Musí byť vybraný existujúci súbor pre spustenie!", vbExclamation)
                ElseIf jazyk = "en" Then
                    MsgBox("Must be selected an existing file to run!", vbExclamation)
                End If
            End If
        Else
            If jazyk = "cz" Then
                MsgBox("Datum musí být větší jak aktuální!", vbExclamation)
            ElseIf jazyk = "sk" Then
                MsgBox("Dátum musí byť väčší ako aktuálny!", vbExclamation)
            ElseIf jazyk = "en" Then
                MsgBox("Date must be larger than the current!", vbExclamation)
            End If
        End If
    End Sub

    '----------------------------------------------------
    'Zobrazeni casu v nadpisu
    '----------------------------------------------------
    Private Sub datum_Tick(sender As Object, e As EventArgs) Handles datum.Tick
        ' Refreshes the clock label on each tick of the datum timer, independently of either
        ' schedule.
        Label18.Text = Format(Date.Now, "dd.MM.yyyy HH:mm:ss")
    End Sub

    '----------------------------------------------------
    'Funkce pro zrusit cas prostrednictvim kontextoveho menu
    '----------------------------------------------------
    Private Sub ZrušitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZrušitToolStripMenuItem.Click
        ' The tray cancel item serves both schedules and stops whichever timer is enabled,
        ' checking the at-time one first. With neither enabled it does nothing.
        If urcitycas.Enabled = True Then
            zrusit(1)
        ElseIf zaurcitycas.Enabled = True Then
            zrusit(2)
        End If
    End Sub

    '----------------------------------------------------
    'Double Click na ikona v tray
    '----------------------------------------------------
    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        ' Same toggle as the tray menu's show/hide item, but here the form is hidden before it is
        ' minimized, so Form1_SizeChanged finds it already hidden.
        If Visible = True And WindowState = FormWindowState.Normal Then      'Zjisteni jestli je okno normalni
            Hide()                              'Zrychleni zmizeni okna
            WindowState = FormWindowState.Minimized
        Else                                    'Okno je minimalizovane...
            Show()                              'Zobrazit okno
            WindowState = FormWindowState.Normal
        End If
    End Sub

    '----------------------------------------------------
    'Vyber souboru k spusteni
    '----------------------------------------------------
    Private Sub Button5_Click_1(sender As Object, e As EventArgs)
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs)
        OpenFileDialog2.ShowDialog()
    End Sub

    '----------------------------------------------------
    'Zpracovani 2 casovac (vypnuti v urcity cas)
    '----------------------------------------------------
    Private Sub vypnoutV_Tick(sender As Object, e As EventArgs) Handles urcitycas.Tick
        ' Runs on each urcitycas tick. It rebuilds the target moment from the pickers and compares
        ' it with the clock. It then either performs the chosen action and restores the form, or
        ' refreshes the remaining-time texts and, once, shows the two-minute warning.
        Try
            ' Formatting to whole seconds and converting back drops the milliseconds, so both
            ' values fall on whole seconds and their difference is a whole number of seconds.
            Dim datum_potom As DateTime = Format(DateTimePicker2.Value, "yyyy-MM-dd") + " " + Format(DateTimePicker1.Value, "HH:mm:ss")
            Dim datum_ted As DateTime = Format(Date.Now, "yyyy-MM-dd HH:mm:ss")
            ' Compare returns a negative number, zero or a positive number as the target lies
            ' before, at or after the current second.
            Dim cas = DateTime.Compare(datum_potom, datum_ted)

            ' The action fires once the target second is reached or has passed, so a tick missed
            ' while the computer sleeps or the window is busy does not skip it.
            If cas <= 0 Then
                ' The branches test RadioButton4, 5, 6, 7 and 10 in that order, and the first
                ' checked one decides the action.
                If RadioButton4.Checked = True Then             'Vypnout
                    If jazyk = "cz" Then
                        ToolStripStatusLabel2.Text = "Počítač se vypíná."
                    ElseIf jazyk = "sk" Then
                        ToolStripStatusLabel2.Text = "Počítač sa vypíná."
                    ElseIf jazyk = "en" Then
                        ToolStripStatusLabel2.Text = "Computer shuts down."
                    End If
                    ' With -t 0 the shutdown has no delay, and proved_prikaz adds -f when forced
                    ' closing is on.
                    proved_prikaz("Shutdown -s -t 0")
                ElseIf RadioButton5.Checked = True Then         'Odhlasit
                    If jazyk = "cz" Then
                        ToolStripStatusLabel2.Text = "Uživatel bude odhlášen."
                    ElseIf jazyk = "sk" Then
                        ToolStripStatusLabel2.Text = "Užívateľ bude odhlásený."
                    ElseIf jazyk = "en" Then
                        ToolStripStatusLabel2.Text = "User will be logged off."
                    End If
                    proved_prikaz("Shutdown -l -t 0")
                ElseIf RadioButton6.Checked = True Then         'Restartovat
                    If jazyk = "cz" Then
                        ToolStripStatusLabel2.Text = "Počítač bude restartován."
                    ElseIf jazyk = "sk" Then
                        ToolStripStatusLabel2.Text = "Počítač sa reštartuje."
                    ElseIf jazyk = "en" Then
                        ToolStripStatusLabel2.Text = "The computer will reboot."
                    End If
                    proved_prikaz("Shutdown -r -t 0")
                ElseIf RadioButton7.Checked = True Then         'Spustit soubor
                    Try
                        ' The timer is halted before the launch. A failed launch is caught here
                        ' and only reported in the status bar, and the form is restored below
                        ' either way.
                        urcitycas.Stop()
                        Process.Start(OpenFileDialog2.FileName)
                        If jazyk = "cz" Then
                            ToolStripStatusLabel2.Text = "Soubor byl spuštěn."
                        ElseIf jazyk = "sk" Then
                            ToolStripStatusLabel2.Text = "Súbor bol spustený."
                        ElseIf jazyk = "en" Then
                            ToolStripStatusLabel2.Text = "The file has been run."
                        End If
                    Catch ex As Exception
                        If jazyk = "cz" Then
                            ToolStripStatusLabel2.Text = "Při spouštění souboru nastala chyba."
                        ElseIf jazyk = "sk" Then
                            ToolStripStatusLabel2.Text = "Pri spustení súboru nastala chyba."
                        ElseIf jazyk = "en" Then
                            ToolStripStatusLabel2.Text = "An error occurred during start file."
                        End If
                    End Try
                ElseIf RadioButton10.Checked = True Then         'Uzamknout
                    If jazyk = "cz" Then
                        ToolStripStatusLabel2.Text = "Počítač byl uzamčen."
                    ElseIf jazyk = "sk" Then
                        ToolStripStatusLabel2.Text = "Počítač bol uzamknutý."
                    ElseIf jazyk = "en" Then
                        ToolStripStatusLabel2.Text = "The computer has been locked."
                    End If
                    ' Locking goes through rundll32 calling LockWorkStation in user32 directly,
                    ' not through proved_prikaz, so the force setting plays no part.
                    Shell("rundll32.exe user32.dll,LockWorkStation", AppWinStyle.MinimizedFocus)
                End If
                ' Returns the form to its idle state after any action, undoing what Button4_Click
                ' disabled.
                TabPage2.Enabled = True
                Panel1.Enabled = True
                ToolStripMenuItem1.Enabled = True
                ZrušitToolStripMenuItem.Enabled = False
                Button2.Enabled = False
                Button4.Enabled = True
                ' Stopping the timer ends the schedule. Without it, the next tick would find the
                ' target still reached and perform the action again.
                urcitycas.Stop()
                NotifyIcon1.Text = "Automatické Vypnutí PC"
            Else
                ' Whole days count into the hours. Example: 1 day, 2 h and 5 min left shows as
                ' 26 h, 5 m.
                Dim diff = datum_potom - datum_ted
                Dim sekundy = diff.Seconds
                Dim hodiny = diff.Days * 24 + diff.Hours
                Dim minuty = diff.Minutes
                ' akce is the status-bar phrase and akce2 the short label for the tray tooltip.
                ' Both follow whichever radio button is checked.
                Dim akce As String
                Dim akce2 As String
                If jazyk = "cz" Then
                    If RadioButton4.Checked = True Then             'Vypnout
                        akce = "Počítač se vypne"
                        akce2 = "Vypnutí"

                    ElseIf RadioButton5.Checked = True Then         'Odhlasit
                        akce = "Uživatel bude odhlášen"
                        akce2 = "Odhlášení"

                    ElseIf RadioButton6.Checked = True Then         'Restartovat
                        akce = "Počítač se restartuje"
                        akce2 = "Restartování"
                    ElseIf RadioButton7.Checked = True Then         'Spustit soubor
                        akce = "Soubor se spustí"
                        akce2 = "Spuštění souboru"
                    ElseIf RadioButton10.Checked = True Then        'Uzamknout
                        akce = "Počítač bude uzamčen"
                        akce2 = "Uzamknutí"
                    End If
                    ' The status repeats the chosen date and time from the pickers, then the time
                    ' left. Example: 1 h 2 m 5 s left ends the text with "(za 1 h, 2 m, 5 s)."
                    ToolStripStatusLabel2.Text = akce & " dne " & Format(DateTimePicker2.Value, "d.MM.yyyy") & " v " & Format(DateTimePicker1.Value, "HH:mm:ss") & " hodin (za " & hodiny & " h, " & minuty & " m, " & sekundy & " s)."
                ElseIf jazyk = "sk" Then
                    If RadioButton4.Checked = True Then             'Vypnout
                        akce = "Počítač sa vypne"
                        akce2 = "Vypnutie"
                    ElseIf RadioButton5.Checked = True Then         'Odhlasit
                        akce = "Užívateľ bude odhlásený"
                        akce2 = "Odhlásenie"
                    ElseIf RadioButton6.Checked = True Then         'Restartovat
                        akce = "Počítač sa reštartuje"
                        akce2 = "Reštartovanie"
                    ElseIf RadioButton7.Checked = True Then         'Spustit soubor
                        akce = "Súbor sa spustí"
                        akce2 = "Spustenie súboru"
                    ElseIf RadioButton10.Checked = True Then        'Uzamknout
                        akce = "Počítač bude uzamknutý"
                        akce2 = "Uzamknutie"
                    End If
                    ToolStripStatusLabel2.Text = akce & " dne " & Format(DateTimePicker2.Value, "d.MM.yyyy") & " v " & Format(DateTimePicker1.Value, "HH:mm:ss") & " hodín (za " & hodiny & " h, " & minuty & " m, " & sekundy & " s)."
                ElseIf jazyk = "en" Then
                    If RadioButton4.Checked = True Then             'Vypnout
                        akce = "The computer will shutdown"
                        akce2 = "Shutdown"
                    ElseIf RadioButton5.Checked = True Then         'Odhlasit
                        akce = "User will be logged off"
                        akce2 = "Log off"
                    ElseIf RadioButton6.Checked = True Then         'Restartovat
                        akce = "The computer will reboot"
                        akce2 = "Reboot"
                    ElseIf RadioButton7.Checked = True Then         'Spustit soubor
                        akce = "The file will start"
                        akce2 = "File execution"
                    ElseIf RadioButton10.Checked = True Then        'Uzamknout
                        akce = "The computer will be locked"
                        akce2 = "Lock"
                    End If
                    ToolStripStatusLabel2.Text = akce & " on " & Format(DateTimePicker2.Value, "d.MM.yyyy") & " at " & Format(DateTimePicker1.Value, "HH:mm:ss") & " (in " & hodiny & " h, " & minuty & " m, " & sekundy & " s)."
                End If
                ' The tray tooltip gets the short form, for example "Vypnutí - 1 h, 2 m, 5s.", and
                ' changes on every tick.
                NotifyIcon1.Text = akce2 & " - " & hodiny & " h, " & minuty & " m, " & sekundy & "s."

                ' The warning needs notifications switched on and no warning shown yet for this
                ' schedule.
                If zobrazoznam = 1 And oznameno = 0 Then
                    ' Because the difference is whole seconds, TotalMinutes is exactly 2 only on a
                    ' tick that falls 120 seconds before the target. Setting oznameno keeps a
                    ' second tick in that same second from showing the balloon again. Example:
                    ' target 22:30:00 and now 22:28:00 give 120 s, so 2.0.
                    If diff.TotalMinutes = 2 Then
                        oznameno = 1
                        If jazyk = "cz" Then
                            If RadioButton4.Checked = True Then             'Vypnout
                                akce = "vypnutí počítače"
                            ElseIf RadioButton5.Checked = True Then         'Odhlasit
                                akce = "odhlášení uživatele"
                            ElseIf RadioButton6.Checked = True Then         'Restartovat
                                akce = "restartování počítače"
                            ElseIf RadioButton7.Checked = True Then         'Spustit soubor
                                akce = "spuštění souboru"
                            ElseIf RadioButton10.Checked = True Then        'Zamknout
                                akce = "uzamčení počítače"
                            End If
                            ' The balloon is requested for 8000 ms with a warning icon. The action
                            ' phrase here is a separate wording that fits after "until" in each
                            ' language.
                            NotifyIcon1.ShowBalloonTip(8000, "Pozor", "Zbývají 2 minuty do " + akce + ".", ToolTipIcon.Warning)
                        ElseIf jazyk = "sk" Then

                            If RadioButton4.Checked = True Then             'Vypnout
                                akce = "vypnutia počítača"
                            ElseIf RadioButton5.Checked = True Then         'Odhlasit
                                akce = "odhlásenia užívateľa"
                            ElseIf RadioButton6.Checked = True Then         'Restartovat
                                akce = "reštartovania počítača"
                            ElseIf RadioButton7.Checked = True Then         'Spustit soubor
                                akce = "spustenia súboru"
                            ElseIf RadioButton10.Checked = True Then        'Zamknout
                                akce = "uzamknutie počítača"
                            End If
                            NotifyIcon1.ShowBalloonTip(8000, "Pozor", "Ostávajú 2 minúty do " + akce + ".", ToolTipIcon.Warning)
                        ElseIf jazyk = "en" Then

                            If RadioButton4.Checked = True Then             'Vypnout
                                akce = "shut down the computer"
                            ElseIf RadioButton5.Checked = True Then         'Odhlasit
                                akce = "the user logs off"
                            ElseIf RadioButton6.Checked = True Then         'Restartovat
                                akce = "restart the computer"
                            ElseIf RadioButton7.Checked = True Then         'Spustit soubor
                                akce = "run the file"
                            ElseIf RadioButton10.Checked = True Then        'Zamknout
                                akce = "lock the computer"
                            End If
                            NotifyIcon1.ShowBalloonTip(8000, "Warning", "Remaining 2 minutes to " + akce + ".", ToolTipIcon.Warning)
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            ' Stopping first keeps more failing ticks from following the message box. The controls
            ' stay as Button4_Click left them, and Button2 restores them through zrusit(1).
            urcitycas.Stop()
            MsgBox(ex.Message, vbCritical)
        End Try
    End Sub

    ''' <summary>
    ''' Shuts down at once without touching either schedule. The status text is set first so it
    ''' shows while the command starts.
    ''' </summary>
    Private Sub VypnoutNyníToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VypnoutNyníToolStripMenuItem.Click
        If jazyk = "cz" Then
            ToolStripStatusLabel2.Text = "Počítač se vypíná."
        ElseIf jazyk = "sk" Then
            ToolStripStatusLabel2.Text = "Počítač sa vypíná."
        ElseIf jazyk = "en" Then
            ToolStripStatusLabel2.Text = "Computer shuts down."
        End If
        proved_prikaz("Shutdown -s -t 0")
    End Sub

    ''' <summary>
    ''' Logs off at once through the same command path, so the force setting applies here as well.
    ''' </summary>
    Private Sub OdhlásitNyníToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OdhlásitNyníToolStripMenuItem.Click
        If jazyk = "cz" Then
            ToolStripStatusLabel2.Text = "Uživatel bude odhlášen."
        ElseIf jazyk = "sk" Then
            ToolStripStatusLabel2.Text = "Užívateľ bude odhlásený."
        ElseIf jazyk = "en" Then
            ToolStripStatusLabel2.Text = "User will be logged off."
        End If
        proved_prikaz("Shutdown -l -t 0")
    End Sub

    ''' <summary>
    ''' Restarts at once. Like the other immediate items, it bypasses both timers.
    ''' </summary>
    Private Sub RestartovatNyníToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestartovatNyníToolStripMenuItem.Click
        If jazyk = "cz" Then
            ToolStripStatusLabel2.Text = "Počítač bude restartován."
        ElseIf jazyk = "sk" Then
            ToolStripStatusLabel2.Text = "Počítač sa reštartuje."
        ElseIf jazyk = "en" Then
            ToolStripStatusLabel2.Text = "The computer will reboot."
        End If
        proved_prikaz("Shutdown -r -t 0")
    End Sub

    '----------------------------------------------------
    'Zpracovani 1 casovac (vypnuti za urcity cas)
    '----------------------------------------------------
    Private Sub zaurcitycas_Tick(sender As Object, e As EventArgs) Handles zaurcitycas.Tick
        ' Runs on each countdown tick. It takes one second off odpocet and performs the chosen
        ' action at zero. Otherwise it refreshes the status and tray texts and shows the warning
        ' at 120 seconds left.
        Try
            ' Each tick counts as one second, matching the seconds Button1_Click computed. The
            ' remaining time is never recomputed from the clock.
            odpocet -= 1
            ' Equality is enough because odpocet starts at 1 or more and falls by exactly one, so
            ' it equals 0 on exactly one tick. Example: a start of 3 acts on the third tick.
            If odpocet = 0 Then
                If RadioButton1.Checked = True Then             'Vypnout
                    If jazyk = "cz" Then
                        ToolStripStatusLabel2.Text = "Počítač se vypíná."
                    ElseIf jazyk = "sk" Then
                        ToolStripStatusLabel2.Text = "Počítač sa vypíná."
                    ElseIf jazyk = "en" Then
                        ToolStripStatusLabel2.Text = "Computer shuts down."
                    End If
                    proved_prikaz("Shutdown -s -t 0")
                ElseIf RadioButton2.Checked = True Then         'Odhlasit
                    If jazyk = "cz" Then
                        ToolStripStatusLabel2.Text = "Uživatel bude odhlášen."
                    ElseIf jazyk = "sk" Then
                        ToolStripStatusLabel2.Text = "Užívateľ bude odhlásený."
                    ElseIf jazyk = "en" Then
                        ToolStripStatusLabel2.Text = "User will be logged off."
                    End If
                    proved_prikaz("Shutdown -l -t 0")
                ElseIf RadioButton3.Checked = True Then         'Restartovat
                    If jazyk = "cz" Then
                        ToolStripStatusLabel2.Text = "Počítač bude restartován."
                    ElseIf jazyk = "sk" Then
                        ToolStripStatusLabel2.Text = "Počítač sa reštartuje."
                    ElseIf jazyk = "en" Then
                        ToolStripStatusLabel2.Text = "The computer will reboot."
                    End If
                    proved_prikaz("Shutdown -r -t 0")
                ElseIf RadioButton8.Checked = True Then         'Spustit soubor
                    Try
                        ' Halted before the launch. A failure to start the file is only reported
                        ' in the status bar, and the form is restored below either way.
                        zaurcitycas.Stop()
                        Process.Start(OpenFileDialog1.FileName)
                        If jazyk = "cz" Then
                            ToolStripStatusLabel2.Text = "Soubor byl spuštěn."
                        ElseIf jazyk = "sk" Then
                            ToolStripStatusLabel2.Text = "Súbor bol spustený."
                        ElseIf jazyk = "en" Then
                            ToolStripStatusLabel2.Text = "The file has been run."
                        End If
                    Catch ex As Exception
                        If jazyk = "cz" Then
                            ToolStripStatusLabel2.Text = "Při spouštění souboru nastala chyba."
                        ElseIf jazyk = "sk" Then
                            ToolStripStatusLabel2.Text = "Pri spustení súboru nastala chyba."
                        ElseIf jazyk = "en" Then
                            ToolStripStatusLabel2.Text = "An error occurred during start file."
                        End If
                    End Try
                ElseIf RadioButton9.Checked = True Then         'Uzamknout
                    If jazyk = "cz" Then
                        ToolStripStatusLabel2.Text = "Počítač byl uzamčen."
                    ElseIf jazyk = "sk" Then
                        ToolStripStatusLabel2.Text = "Počítač bol uzamknutý."
                    ElseIf jazyk = "en" Then
                        ToolStripStatusLabel2.Text = "The computer has been locked."
                    End If
                    Shell("rundll32.exe user32.dll,LockWorkStation", AppWinStyle.MinimizedFocus)
                End If
                ' Restores the controls Button1_Click disabled, for every action including a
                ' failed file launch.
                TabPage1.Enabled = True
                Panel2.Enabled = True
                ToolStripMenuItem1.Enabled = True
                ZrušitToolStripMenuItem.Enabled = False
                Button3.Enabled = False
                Button1.Enabled = True
                ' Stopping here ends the countdown. Otherwise odpocet would go negative and never
                ' equal 0 again, leaving the timer running.
                zaurcitycas.Stop()
                NotifyIcon1.Text = "Automatické Vypnutí PC"
            Else
                ' odpocet is at most 86399, so Hours alone covers the whole span and Days is
                ' always 0. Example: 3725 becomes 1 h, 2 m, 5 s.
                Dim span As TimeSpan = TimeSpan.FromSeconds(odpocet)
                Dim sekundy = span.Seconds
                Dim hodiny = span.Hours
                Dim minuty = span.Minutes
                Dim akce As String
                Dim akce2 As String
                If jazyk = "cz" Then
                    If RadioButton1.Checked = True Then             'Vypnout
                        akce = "Počítač se vypne"
                        akce2 = "Vypnutí"

                    ElseIf RadioButton2.Checked = True Then         'Odhlasit
                        akce = "Uživatel bude odhlášen"
                        akce2 = "Odhlášení"

                    ElseIf RadioButton3.Checked = True Then         'Restartovat
                        akce = "Počítač se restartuje"
                        akce2 = "Restartování"

                    ElseIf RadioButton8.Checked = True Then         'Spustit soubor
                        akce = "Soubor se spustí"
                        akce2 = "Spuštění souboru"
                    ElseIf RadioButton9.Checked = True Then         'Uzamknout
                        akce = "Počítač bude uzamčen"
                        akce2 = "Uzamknutí"
                    End If
                    ' datumprovedeni, fixed when the countdown started, is appended as the
                    ' expected finish time.
                    ToolStripStatusLabel2.Text = akce & " za " & hodiny & " h, " & minuty & " m, " & sekundy & "s (" & datumprovedeni & ")."
                ElseIf jazyk = "sk" Then
                    If RadioButton1.Checked = True Then             'Vypnout
                        akce = "Počítač sa vypne"
                        akce2 = "Vypnutie"

                    ElseIf RadioButton2.Checked = True Then         'Odhlasit
                        akce = "Užívateľ bude odhlásený"
                        akce2 = "Odhlásenie"

                    ElseIf RadioButton3.Checked = True Then         'Restartovat
                        akce = "Počítač sa reštartuje"
                        akce2 = "Reštartovanie"

                    ElseIf RadioButton8.Checked = True Then         'Spustit soubor
                        akce = "Súbor sa spustí"
                        akce2 = "Spustenie súboru"
                    ElseIf RadioButton9.Checked = True Then         'Uzamknout
                        akce = "Počítač bude uzamknutý"
                        akce2 = "Uzamknutie"
                    End If
                    ToolStripStatusLabel2.Text = akce & " za " & hodiny & " h, " & minuty & " m, " & sekundy & "s (" & datumprovedeni & ")."
                ElseIf jazyk = "en" Then
                    If RadioButton1.Checked = True Then             'Vypnout
                        akce = "The computer will shutdown"
                        akce2 = "Shutdown"

                    ElseIf RadioButton2.Checked = True Then         'Odhlasit
                        akce = "User will be logged off"
                        akce2 = "Log off"

                    ElseIf RadioButton3.Checked = True Then         'Restartovat
                        akce = "The computer will reboot"
                        akce2 = "Reboot"

                    ElseIf RadioButton8.Checked = True Then         'Spustit soubor
                        akce = "The file will start"
                        akce2 = "File execution"
                    ElseIf RadioButton9.Checked = True Then         'Uzamknout
                        akce = "The computer will be locked"
                        akce2 = "Lock"
                    End If
                    ToolStripStatusLabel2.Text = akce & " in " & hodiny & " h, " & minuty & " m, " & sekundy & "s (" & datumprovedeni & ")."
                End If
                NotifyIcon1.Text = akce2 & " - " & hodiny & " h, " & minuty & " m, " & sekundy & "s."

                ' odpocet equals 120 on one tick only, so the balloon appears once per countdown
                ' without a flag. A countdown of 120 seconds or less starts at or below 120 before
                ' its first decrement and never shows it.
                If zobrazoznam = 1 And odpocet = 120 Then
                    If jazyk = "cz" Then
                        If RadioButton1.Checked = True Then             'Vypnout
                            akce = "vypnutí počítače"
                        ElseIf RadioButton2.Checked = True Then         'Odhlasit
                            akce = "odhlášení uživatele"
                        ElseIf RadioButton3.Checked = True Then         'Restartovat
                            akce = "restartování počítače"
                        ElseIf RadioButton8.Checked = True Then         'Spustit soubor
                            akce = "spuštění souboru"
                        ElseIf RadioButton9.Checked = True Then         'Uzamknout
                            akce = "uzamčení počítače"
                        End If
                        NotifyIcon1.ShowBalloonTip(8000, "Pozor", "Zbývají 2 minuty do " + akce + ".", ToolTipIcon.Warning)
                    ElseIf jazyk = "sk" Then

                        If RadioButton1.Checked = True Then             'Vypnout
                            akce = "vypnutia počítača"
                        ElseIf RadioButton2.Checked = True Then         'Odhlasit
                            akce = "odhlásenia užívateľa"
                        ElseIf RadioButton3.Checked = True Then         'Restartovat
                            akce = "reštartovania počítača"
                        ElseIf RadioButton8.Checked = True Then         'Spustit soubor
                            akce = "spustenia súboru"
                        ElseIf RadioButton9.Checked = True Then         'Uzamknout
                            akce = "uzamknutie počítača"
                        End If
                        NotifyIcon1.ShowBalloonTip(8000, "Pozor", "Ostávajú 2 minúty do " + akce + ".", ToolTipIcon.Warning)
                    ElseIf jazyk = "en" Then

                        If RadioButton1.Checked = True Then             'Vypnout
                            akce = "shut down the computer"
                        ElseIf RadioButton2.Checked = True Then         'Odhlasit
                            akce = "the user logs off"
                        ElseIf RadioButton3.Checked = True Then         'Restartovat
                            akce = "restart the computer"
                        ElseIf RadioButton8.Checked = True Then         'Spustit soubor
                            akce = "run the file"
                        ElseIf RadioButton9.Checked = True Then         'Uzamknout
                            akce = "lock the computer"
                        End If
                        NotifyIcon1.ShowBalloonTip(8000, "Warning", "Remaining 2 minutes to " + akce + ".", ToolTipIcon.Warning)
                    End If
                End If
            End If
        Catch ex As Exception
            ' A failing tick stops the countdown where it is. The controls stay as Button1_Click
            ' left them, and Button3 restores them through zrusit(2).
            zaurcitycas.Stop()
            MsgBox(ex.Message, vbCritical)
        End Try
    End Sub

    ''' <summary>
    ''' Each quick-action item passes a fixed HH:mm:ss duration to rychla_akce, which schedules a
    ''' shutdown after it. 00:05:00 becomes 300 seconds.
    ''' </summary>
    Private Sub VypnoutZa5MinutToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles VypnoutZa5MinutToolStripMenuItem1.Click
        rychla_akce("00:05:00")
    End Sub

    Private Sub VypnoutZa15MinutToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles VypnoutZa15MinutToolStripMenuItem1.Click
        rychla_akce("00:15:00")
    End Sub

    Private Sub VypnoutZa30MinutToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles VypnoutZa30MinutToolStripMenuItem1.Click
        rychla_akce("00:30:00")
    End Sub

    Private Sub VypnoutZa45MinutToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles VypnoutZa45MinutToolStripMenuItem1.Click
        rychla_akce("00:45:00")
    End Sub

    Private Sub VypnoutZa1HodinuToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles VypnoutZa1HodinuToolStripMenuItem1.Click
        rychla_akce("01:00:00")
    End Sub

    Private Sub VypnoutZa2HodinyToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles VypnoutZa2HodinyToolStripMenuItem1.Click
        ' Two hours becomes 7200 seconds, well inside the 86399-second range of the countdown
        ' picker.
        rychla_akce("02:00:00")
    End Sub

    Private Sub OAutoroviToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OAutoroviToolStripMenuItem.Click
        ' Shows the about form modally through its default instance. The modal loop keeps
        ' dispatching timer ticks, so a running schedule continues meanwhile.
        about.ShowDialog()
    End Sub

    Private Sub UzamknoutNyníToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UzamknoutNyníToolStripMenuItem.Click
        If jazyk = "cz" Then
            ToolStripStatusLabel2.Text = "Počítač byl uzamčen."
        ElseIf jazyk = "sk" Then
            ToolStripStatusLabel2.Text = "Počítač bol uzamknutý."
        ElseIf jazyk = "en" Then
            ToolStripStatusLabel2.Text = "The computer has been locked."
        End If
        ' Locks at once. No timer is involved, and the force setting does not apply, since Shell
        ' is called directly rather than through proved_prikaz.
        Shell("rundll32.exe user32.dll,LockWorkStation", AppWinStyle.MinimizedFocus)
    End Sub


    Private Sub Button6_Click_1(sender As Object, e As EventArgs) Handles Button6.Click
        ' Opens the file picker for the at-time tab. The dialog result is not checked;
        ' Button4_Click and vypnoutV_Tick read its FileName later.
        OpenFileDialog2.ShowDialog()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Opens the file picker for the countdown tab. Button1_Click checks that the chosen file
        ' exists before starting, and zaurcitycas_Tick launches it.
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub RadioButton7_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton7.CheckedChanged, RadioButton10.CheckedChanged
        ' Button6 is enabled only while RadioButton7, run file, is checked. Both handled buttons
        ' raise this event, but only RadioButton7's state decides.
        If RadioButton7.Checked = True Then
            Button6.Enabled = True
        Else
            Button6.Enabled = False
        End If
    End Sub

    Private Sub RadioButton8_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton9.CheckedChanged, RadioButton8.CheckedChanged
        ' Button5 is enabled only while RadioButton8, run file on the countdown tab, is checked.
        ' Both handled buttons raise this event, but only RadioButton8's state decides.
        If RadioButton8.Checked = True Then
            Button5.Enabled = True
        Else
            Button5.Enabled = False
        End If
    End Sub

    Private Sub NastaveníToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NastaveníToolStripMenuItem.Click
        ' Opens the settings form modally. Its captions were already set by nastav_jazyk for the
        ' current language.
        nastaveni.ShowDialog()
    End Sub
End Class
