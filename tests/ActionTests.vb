''' <summary>
''' Tests that drive Form1's two timed tabs the way a user would and then check the status text, the
''' tray tooltip, the command lines written to the log and whether the form returns to idle. Each
''' test calls Run and Start from Ui. Odpocet sets up and starts the countdown tab, Necinny checks
''' the idle state after an action ends or is refused, and Bubliny collects the texts of tray
''' balloons. Every test begins with Anglicky, whose kontrolaver=0 lets Form2 go straight to Form1
''' without the version notice.
''' </summary>
Public Class ActionTests
    ''' <summary>
    ''' Ends with a line break so that a test can append one more key=value line, as in Anglicky
    ''' &amp; "vynuceneuk=1".
    ''' </summary>
    Friend Const Anglicky = "jazyk=en" & vbCrLf & "kontrolaver=0" & vbCrLf

    ''' <summary>Starts the countdown tab's action after cas ("HH:mm:ss") as a user does.</summary>
    Shared Sub Odpocet(cas As String)
        With Forms.Form1
            ' Index 1 is the countdown tab, which the start button acts on.
            .TabControl1.SelectedIndex = 1
            ' The duration is carried in the picker's time of day, so "00:00:02" becomes today at
            ' midnight plus two seconds.
            .DateTimePicker3.Value = Date.Today + TimeSpan.Parse(cas)
            .Button1.PerformClick()
        End With
    End Sub

    ''' <summary>
    ''' Idle means both tabs, both panels, both start buttons and the quick action menu are enabled,
    ''' while both cancel buttons, the tray's cancel item, urcitycas and zaurcitycas are disabled.
    ''' </summary>
    Shared Function Necinny() As Boolean
        With Forms.Form1
            Return .TabPage1.Enabled And .TabPage2.Enabled And .Panel1.Enabled And .Panel2.Enabled And .Button1.Enabled And .Button4.Enabled _
                And Not .Button2.Enabled And Not .Button3.Enabled And .ToolStripMenuItem1.Enabled And Not .ZrušitToolStripMenuItem.Enabled _
                And Not .urcitycas.Enabled And Not .zaurcitycas.Enabled
        End With
    End Function

    <Fact>
    Sub Countdown_shuts_down_once_with_forced_switch()
        ' With vynuceneuk=1 the shutdown command gets -f; the next test, with 0, logs the command
        ' without it.
        Run(Anglicky & "vynuceneuk=1",
            Sub()
                Start()
                With Forms.Form1
                    Odpocet("00:00:02")
                    Assert.True(.zaurcitycas.Enabled)
                    Assert.False(.TabPage1.Enabled)
                    ' Wait pumps messages, so the form's own ticks run; with two seconds set, the
                    ' tooltip shows 1 s left after the first tick.
                    Assert.True(Wait(Function() .NotifyIcon1.Text = "Shutdown - 0 h, 0 m, 1s."))
                    Assert.StartsWith("The computer will shutdown in 0 h, 0 m, 1s (", .ToolStripStatusLabel2.Text)
                    Assert.True(Wait(Function() Log() <> ""))
                    ' A condition that is always false just pumps messages for two more seconds,
                    ' giving a second firing time to happen, so the exact comparison below shows
                    ' the command ran once.
                    Wait(Function() False, 2)
                    Assert.Equal("Shutdown -s -t 0 -f" & vbLf, Log())
                    Assert.Equal("Computer shuts down.", .ToolStripStatusLabel2.Text)
                    Assert.True(Necinny())
                End With
            End Sub)
    End Sub

    <Fact>
    Sub Countdown_restarts_without_forced_switch_and_locks()
        Run(Anglicky & "vynuceneuk=0",
            Sub()
                Start()
                With Forms.Form1
                    ' RadioButton3 picks restart, which the logged -r confirms.
                    .RadioButton3.Checked = True
                    Odpocet("00:00:01")
                    Assert.True(Wait(Function() Log() <> ""))
                    Assert.Equal("Shutdown -r -t 0" & vbLf, Log())
                    ' RadioButton9 picks locking, which is logged as the rundll32 line.
                    .RadioButton9.Checked = True
                    Odpocet("00:00:01")
                    Assert.True(Wait(Function() Log().Contains("rundll32")))
                    ' Run empties the log only once per test, so both commands appear in the order
                    ' they ran.
                    Assert.Equal("Shutdown -r -t 0" & vbLf & "rundll32.exe user32.dll,LockWorkStation" & vbLf, Log())
                End With
            End Sub)
    End Sub

    <Fact>
    Sub Countdown_runs_chosen_file()
        Run(Anglicky,
            Sub()
                Dim soubor = Path.Combine(ProgramDir, "spust.sh")
                ' The script appends one line to the file that AVPC_STUB_LOG names, so the log
                ' shows whether the chosen file really ran.
                File.WriteAllText(soubor, "#!/bin/sh" & vbLf & "echo spusteno >> ""$AVPC_STUB_LOG""" & vbLf)
                ' The execute bit is needed for the file to start directly through its #! line.
                Process.Start("chmod", "+x " & soubor).WaitForExit()
                Start()
                With Forms.Form1
                    ' Picking the run-a-file action enables Button5, which the next line checks.
                    .RadioButton8.Checked = True
                    Assert.True(.Button5.Enabled)
                    ' The form takes the path from the dialog's FileName, so setting it here
                    ' replaces a user's choice in the dialog.
                    .OpenFileDialog1.FileName = soubor
                    Odpocet("00:00:01")
                    Assert.True(Wait(Function() Log() <> ""))
                    Assert.Equal("spusteno" & vbLf, Log())
                    Assert.Equal("The file has been run.", .ToolStripStatusLabel2.Text)
                End With
            End Sub)
    End Sub

    <Fact>
    Sub Countdown_refuses_zero_and_missing_file()
        Run(Anglicky,
            Sub()
                Start()
                With Forms.Form1
                    Odpocet("00:00:00")
                    ' A zero duration is refused with a message box; the timer that Run starts
                    ' closes it and records its text in Zpravy.
                    Assert.True(Wait(Function() Zpravy.Count = 1))
                    .RadioButton8.Checked = True
                    .OpenFileDialog1.FileName = Path.Combine(ProgramDir, "neni.sh")
                    Odpocet("00:00:05")
                    Assert.True(Wait(Function() Zpravy.Count = 2))
                    ' The expected order shows that the zero check comes first and the missing
                    ' file is reported only on the second start.
                    Assert.Equal({"The minimum value can be '00:00:01'!", "Must be selected an existing file to run!"}, Zpravy)
                    Assert.True(Necinny())
                End With
            End Sub)
    End Sub

    <Fact>
    Sub Date_and_time_action_fires_once_and_past_is_refused()
        Run(Anglicky & "vynuceneuk=0",
            Sub()
                Start()
                With Forms.Form1
                    ' Both pickers get the same moment, so whatever part each one supplies refers
                    ' to one time, here a minute in the past.
                    .DateTimePicker1.Value = Date.Now.AddMinutes(-1)
                    .DateTimePicker2.Value = Date.Now.AddMinutes(-1)
                    .Button4.PerformClick()
                    Assert.True(Wait(Function() Zpravy.Count = 1))
                    Assert.Equal("Date must be larger than the current!", Zpravy(0))
                    Assert.True(Necinny())
                    Dim cil = Date.Now.AddSeconds(2)
                    .DateTimePicker1.Value = cil
                    .DateTimePicker2.Value = cil
                    ' RadioButton5 picks logging off, which is logged with -l.
                    .RadioButton5.Checked = True
                    .Button4.PerformClick()
                    Assert.False(.TabPage2.Enabled)
                    Assert.True(Wait(Function() .NotifyIcon1.Text.StartsWith("Log off - 0 h, 0 m, ")))
                    ' The status text gives the target as date and time, in the formats used here.
                    Assert.StartsWith("User will be logged off on " & Format(cil, "d.MM.yyyy") & " at " & Format(cil, "HH:mm:ss"), .ToolStripStatusLabel2.Text)
                    Assert.True(Wait(Function() Log() <> ""))
                    Wait(Function() False, 2)
                    Assert.Equal("Shutdown -l -t 0" & vbLf, Log())
                    Assert.True(Necinny())
                    ' A window that is busy through the target second still acts once it runs again.
                    cil = Date.Now.AddSeconds(1)
                    .DateTimePicker1.Value = cil
                    .DateTimePicker2.Value = cil
                    .RadioButton6.Checked = True
                    .Button4.PerformClick()
                    ' Unlike Wait, Thread.Sleep pumps no messages, so no tick of the form runs
                    ' until the one-second target has passed.
                    Threading.Thread.Sleep(2500)
                    Assert.True(Wait(Function() Log().Contains("-r")))
                    Assert.Equal("Shutdown -l -t 0" & vbLf & "Shutdown -r -t 0" & vbLf, Log())
                    Assert.True(Necinny())
                End With
            End Sub)
    End Sub

    ''' <summary>Waits up to two seconds for the balloon tips, closes them and returns their texts.</summary>
    Shared Function Bubliny() As String
        Dim okna As List(Of Form) = Nothing
        Wait(Function()
                 ' Balloon windows are matched by the name of their type.
                 okna = Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "BalloonWindow").ToList()
                 Return okna.Count > 0
             End Function, 2)
        For Each okno In okna
            okno.Close()
        Next
        ' Several balloons would come back as one string, joined with "|".
        Return String.Join("|", okna.Select(Function(f) f.Text))
    End Function

    <Fact>
    Sub Two_minute_warning_shows_only_when_enabled()
        ' zobrazoznam=1 turns on the warning shown two minutes before the action.
        Run(Anglicky & "zobrazoznam=1",
            Sub()
                Start()
                With Forms.Form1
                    ' One second over two minutes, so the warning comes within Bubliny's
                    ' two-second wait.
                    Odpocet("00:02:01")
                    Assert.Equal("Remaining 2 minutes to shut down the computer.", Bubliny())
                    ' Button3 cancels the countdown before the same check runs on the date tab
                    ' with a restart.
                    .Button3.PerformClick()
                    .TabControl1.SelectedIndex = 0
                    .RadioButton6.Checked = True
                    .DateTimePicker1.Value = Date.Now.AddSeconds(121)
                    .DateTimePicker2.Value = .DateTimePicker1.Value
                    .Button4.PerformClick()
                    Assert.Equal("Remaining 2 minutes to restart the computer.", Bubliny())
                    .Button2.PerformClick()
                    ' Setting the field directly turns the warning off without going through the
                    ' settings file.
                    .zobrazoznam = 0
                    Odpocet("00:02:01")
                    Assert.Equal("", Bubliny())
                End With
            End Sub)
    End Sub
End Class
