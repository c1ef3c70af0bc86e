Imports System.Globalization
Imports System.Threading

''' <summary>
''' Tests of cancelling, the quick actions, the five-minute shortcut, hiding to the tray and ending
''' the program, all run through Form1's buttons and tray menu items.
''' </summary>
Public Class MenuTests
    <Fact>
    Sub Cancel_buttons_and_menu_return_to_idle()
        Run(ActionTests.Anglicky,
            Sub()
                Start()
                With Forms.Form1
                    ' Each pass cancels a running countdown in a different way: with the tab's
                    ' cancel button, then with the tray menu's cancel item.
                    For Each zrusit As Action In {Sub() .Button3.PerformClick(), Sub() .ZrušitToolStripMenuItem.PerformClick()}
                        ActionTests.Odpocet("00:10:00")
                        Assert.True(.ZrušitToolStripMenuItem.Enabled)
                        zrusit()
                        Assert.True(ActionTests.Necinny())
                        Assert.Equal("The event was interrupted, select a new.", .ToolStripStatusLabel2.Text)
                    Next
                    .TabControl1.SelectedIndex = 0
                    ' Ten minutes ahead, so neither date action can fire while the test runs.
                    .DateTimePicker1.Value = Date.Now.AddMinutes(10)
                    .DateTimePicker2.Value = .DateTimePicker1.Value
                    For Each zrusit As Action In {Sub() .Button2.PerformClick(), Sub() .ZrušitToolStripMenuItem.PerformClick()}
                        .Button4.PerformClick()
                        Assert.False(ActionTests.Necinny())
                        zrusit()
                        Assert.True(ActionTests.Necinny())
                    Next
                    ' After another second of message pumping the log is still empty, which shows
                    ' that none of the four cancelled actions ever ran.
                    Wait(Function() False, 1)
                    Assert.Equal("", Log())
                End With
            End Sub)
    End Sub

    <Fact>
    Sub Quick_actions_now_run_their_commands()
        ' With vynuceneuk=1 all three shutdown commands carry -f, while the lock command has no
        ' such switch.
        Run(ActionTests.Anglicky & "vynuceneuk=1",
            Sub()
                Start()
                With Forms.Form1
                    .VypnoutNyníToolStripMenuItem.PerformClick()
                    ' The log ends each command with a line feed, so Split returns one piece more
                    ' than there are commands: 2 after the first, 5 after the fourth.
                    Assert.True(Wait(Function() Log().Split(ControlChars.Lf).Length = 2))
                    .OdhlásitNyníToolStripMenuItem.PerformClick()
                    Assert.True(Wait(Function() Log().Split(ControlChars.Lf).Length = 3))
                    .RestartovatNyníToolStripMenuItem.PerformClick()
                    Assert.True(Wait(Function() Log().Split(ControlChars.Lf).Length = 4))
                    .UzamknoutNyníToolStripMenuItem.PerformClick()
                    Assert.True(Wait(Function() Log().Split(ControlChars.Lf).Length = 5))
                    Assert.Equal("Shutdown -s -t 0 -f" & vbLf & "Shutdown -l -t 0 -f" & vbLf & "Shutdown -r -t 0 -f" & vbLf &
                                 "rundll32.exe user32.dll,LockWorkStation" & vbLf, Log())
                    ' The status text follows the last quick action, here the lock.
                    Assert.Equal("The computer has been locked.", .ToolStripStatusLabel2.Text)
                End With
            End Sub)
    End Sub

    <Fact>
    Sub Quick_shutdown_in_5_minutes_starts_countdown_under_invariant_culture()
        Run(ActionTests.Anglicky,
            Sub()
                Dim kultura = Thread.CurrentThread.CurrentCulture
                ' All tests share one UI thread, so the old culture is restored in Finally even
                ' when an assertion fails.
                Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
                Try
                    Start()
                    With Forms.Form1
                        ' RadioButton2 is selected first, so the check below that RadioButton1 is
                        ' checked shows the shortcut chose the action itself.
                        .RadioButton2.Checked = True
                        .TabControl1.SelectedIndex = 0
                        .VypnoutZa5MinutToolStripMenuItem1.PerformClick()
                        ' The shortcut switches to the countdown tab and starts it.
                        Assert.Equal(1, .TabControl1.SelectedIndex)
                        Assert.True(.RadioButton1.Checked)
                        Assert.True(.zaurcitycas.Enabled)
                        ' Once a second has passed, the remaining time reads 4 m 59 s.
                        Assert.True(Wait(Function() .ToolStripStatusLabel2.Text.StartsWith("The computer will shutdown in 0 h, 4 m, 59s (")))
                        ' No message box appeared while the shortcut ran under the invariant
                        ' culture.
                        Assert.Empty(Zpravy)
                    End With
                Finally
                    Thread.CurrentThread.CurrentCulture = kultura
                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' Needs a window manager (the README's test command starts openbox). Under Mono a window that
    ''' was hidden while minimized with skryt_minim=1 does not come back whole (see README), so the
    ''' menu's toggle is checked with skryt_minim=0.
    ''' </summary>
    <Fact>
    Sub Minimize_hides_to_tray_only_when_enabled_and_menu_toggles_window()
        ' With skryt_minim=1, minimizing hides the window and the tray item's text changes from
        ' "Hide" to "Show".
        Run(ActionTests.Anglicky & "skryt_minim=1",
            Sub()
                Start()
                With Forms.Form1
                    Assert.Equal("Hide", .ZobrazitToolStripMenuItem.Text)
                    .WindowState = FormWindowState.Minimized
                    Assert.True(Wait(Function() Not .Visible))
                    Assert.Equal("Show", .ZobrazitToolStripMenuItem.Text)
                End With
            End Sub)
        ' With skryt_minim=0, minimizing leaves the window visible but still switches the item's
        ' text to "Show".
        Run(ActionTests.Anglicky & "skryt_minim=0",
            Sub()
                Start()
                With Forms.Form1
                    .WindowState = FormWindowState.Minimized
                    Assert.True(Wait(Function() .ZobrazitToolStripMenuItem.Text = "Show"))
                    Assert.True(.Visible)
                    ' Clicking the item while the window is minimized brings it back to normal
                    ' size and visible.
                    .ZobrazitToolStripMenuItem.PerformClick()
                    Assert.True(Wait(Function() .Visible And .WindowState = FormWindowState.Normal And .ZobrazitToolStripMenuItem.Text = "Hide"))
                    .ZobrazitToolStripMenuItem.PerformClick()
                    ' Hiding through the item takes effect at once, so no Wait is needed here.
                    Assert.False(.Visible)
                    .ZobrazitToolStripMenuItem.PerformClick()
                    Assert.True(Wait(Function() .Visible And .WindowState = FormWindowState.Normal And .ZobrazitToolStripMenuItem.Text = "Hide"))
                End With
            End Sub)
    End Sub

    <Fact>
    Sub End_closes_main_window_and_disposes_tray_icon()
        Run(ActionTests.Anglicky,
            Sub()
                Start()
                Dim ikonaZrusena = False
                ' The handler must be attached before the click, because it is the only way to see
                ' that the icon was disposed.
                AddHandler Forms.Form1.NotifyIcon1.Disposed, Sub() ikonaZrusena = True
                Forms.Form1.KonecToolStripMenuItem.PerformClick()
                ' The check looks in OpenForms rather than at Forms.Form1, because reading a
                ' My.Forms default instance after its form is gone would create a new one.
                Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(f) TypeOf f Is Global.Automaticke_Vypnuti_PC.Form1))
                Assert.True(ikonaZrusena)
            End Sub)
    End Sub
End Class
