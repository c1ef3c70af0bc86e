''' <summary>
''' Tests of the settings dialog's round trip through nastaveni.dat, and of Form1's Nastaveni_load
''' and Nastaveni_edit, which read and change nastaveni_text directly. The dialog test checks that
''' saving keeps lines it does not handle and switches the open windows' language.
''' </summary>
Public Class SettingsTests
    <Fact>
    Sub Settings_dialog_shows_stored_values_saves_them_and_switches_language()
        ' vlastni=x is a key the dialog does not handle, so the saved file shows whether such
        ' lines survive.
        Run("jazyk=cz" & vbCrLf & "kontrolaver=0" & vbCrLf & "skryt_minim=1" & vbCrLf & "vlastni=x",
            Sub()
                Start()
                Dim zobrazeno As String = Nothing
                ' The settings dialog is modal, so PerformClick returns only after it closes; this
                ' timer, registered first, reads, changes and saves the dialog from inside its
                ' message loop.
                Potom(Function() Forms.nastaveni.Visible,
                      Sub()
                          With Forms.nastaveni
                              zobrazeno = .ComboBox1.SelectedIndex & " " & .CheckBox1.Checked & " " & .CheckBox2.Checked
                              .ComboBox1.SelectedIndex = 2
                              .CheckBox1.Checked = False
                              .Button1.PerformClick()
                          End With
                      End Sub)
                Forms.Form1.NastaveníToolStripMenuItem.PerformClick()
                Assert.Equal("0 True False", zobrazeno)
                ' Combo index 2 is saved as jazyk=en and unchecking CheckBox1 as skryt_minim=0,
                ' while every line keeps its place.
                Assert.Equal("jazyk=en" & vbCrLf & "kontrolaver=0" & vbCrLf & "skryt_minim=0" & vbCrLf & "vlastni=x",
                             File.ReadAllText(Path.Combine(ProgramDir, "nastaveni.dat")))
                Assert.Equal({"Settings saved successfully!"}, Zpravy)
                Assert.Equal("At the appointed time", Forms.Form1.TabPage1.Text)
                Assert.Equal("Settings", Forms.Form1.NastaveníToolStripMenuItem.Text)
                Assert.Equal("Automatické Vypnutí PC | Settings", Forms.nastaveni.Text)
            End Sub)
    End Sub

    <Fact>
    Sub Nastaveni_load_takes_last_duplicate_any_case_and_default()
        Run("",
            Sub()
                With Forms.Form1
                    .nastaveni_text = "jazyk=sk" & vbCrLf & "JAZYK=en" & vbCrLf & "skryt_minim=0"
                    ' With a key in two lines the later one wins, and keys match regardless of
                    ' case.
                    Assert.Equal("en", .Nastaveni_load("jazyk", "cz"))
                    Assert.Equal("0", .Nastaveni_load("Skryt_Minim", "1"))
                    ' A missing key returns the default, which comes back trimmed.
                    Assert.Equal("1", .Nastaveni_load("vynuceneuk", " 1 "))
                    ' A third argument gives the text to search instead of nastaveni_text, and
                    ' lines split on a bare line feed are read too.
                    Assert.Equal("x", .Nastaveni_load("url", "", "a=b" & vbLf & "url=x"))
                End With
            End Sub)
    End Sub

    <Fact>
    Sub Nastaveni_edit_replaces_existing_line_and_appends_new_key()
        Run("",
            Sub()
                With Forms.Form1
                    .nastaveni_text = ""
                    .Nastaveni_edit("jazyk", "sk")
                    ' On empty text the first key is written without a leading line break.
                    Assert.Equal("jazyk=sk", .nastaveni_text)
                    .Nastaveni_edit("skryt_minim", "0")
                    .Nastaveni_edit("jazyk", "en")
                    ' An existing key is replaced where it stands, while a new key is appended
                    ' after a CR LF.
                    Assert.Equal("jazyk=en" & vbCrLf & "skryt_minim=0", .nastaveni_text)
                End With
            End Sub)
    End Sub
End Class
