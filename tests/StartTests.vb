Public Class StartTests
    <Fact>
    Sub Form2_reads_settings_and_shows_Form1_in_stored_language()
        Run(Sub()
                File.WriteAllText(Path.Combine(ProgramDir, "nastaveni.dat"), "jazyk=en" & vbCrLf & "skryt_minim=0" & vbCrLf & "kontrolaver=0")
                Forms.Form2.Show()
                Assert.True(Wait(Function() Forms.Form1.Visible))
                Assert.Equal("en", Forms.Form1.jazyk)
                Assert.Equal(0, Forms.Form1.skryt_minim)
                Assert.Equal("At the appointed time", Forms.Form1.TabPage1.Text)
            End Sub)
    End Sub
End Class
