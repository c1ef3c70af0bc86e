''' <summary>
''' Tests of startup: Form2 reads nastaveni.dat, hides itself and shows Form1 in the stored language
''' with the stored and default values loaded. Further tests check the clock label and the about
''' window opened from the menu.
''' </summary>
Public Class StartTests
    <Fact>
    Sub Form2_reads_settings_and_shows_Form1_in_stored_language()
        Run("jazyk=en" & vbCrLf & "skryt_minim=0" & vbCrLf & "kontrolaver=0",
            Sub()
                Start()
                Assert.False(Forms.Form2.Visible)
                Assert.Equal("en", Forms.Form1.jazyk)
                Assert.Equal(0, Forms.Form1.skryt_minim)
                ' vynuceneuk is missing from the file, so 1 is its default.
                Assert.Equal(1, Forms.Form1.vynuceneuk)
                Assert.Equal("At the appointed time", Forms.Form1.TabPage1.Text)
                Assert.Equal("Quick actions", Forms.Form1.ToolStripMenuItem1.Text)
            End Sub)
    End Sub

    <Fact>
    Sub Clock_shows_current_date_and_time()
        Run("kontrolaver=0",
            Sub()
                Start()
                ' Up to three seconds are allowed because the clock label changes only on the
                ' form's ticks.
                Assert.True(Wait(Function() Forms.Form1.Label18.Text = Format(Date.Now, "dd.MM.yyyy HH:mm:ss"), 3))
            End Sub)
    End Sub

    <Fact>
    Sub About_opens_from_menu_with_version_and_title()
        Run("jazyk=en" & vbCrLf & "kontrolaver=0",
            Sub()
                Start()
                Dim titulek As String = Nothing, verze As String = Nothing
                ' The texts are already read when the assertions run, which shows the about window
                ' was modal and Potom's timer ran inside its message loop.
                Potom(Function() Forms.about.Visible, Sub()
                                                          titulek = Forms.about.Text
                                                          verze = Forms.about.Label2.Text
                                                          Forms.about.Close()
                                                      End Sub)
                Forms.Form1.OAutoroviToolStripMenuItem.PerformClick()
                Assert.Equal("Automatické Vypnutí PC | About", titulek)
                Assert.Equal("1.0.0", verze)
            End Sub)
    End Sub
End Class
