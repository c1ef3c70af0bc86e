''' <summary>
''' Settings dialog that mirrors Form1's shared settings: one language code and four 0/1 flags. On
''' load it copies Form1's values into a combo box and four check boxes. Save updates a Form1 field
''' and calls Form1.Nastaveni_edit only for values that changed. It then writes Form1.nastaveni_text
''' to nastaveni.dat in the application folder, reports the result in the selected language and
''' closes. The other button closes without saving.
''' </summary>
Public Class nastaveni

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub nastaveni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A language code other than cz, sk or en leaves the combo box selection as designed.
        If Form1.jazyk = "cz" Then
            ComboBox1.SelectedIndex = 0
        ElseIf Form1.jazyk = "sk" Then
            ComboBox1.SelectedIndex = 1
        ElseIf Form1.jazyk = "en" Then
            ComboBox1.SelectedIndex = 2
        End If

        ' Each flag counts as on only when it equals 1; any other stored value shows the box
        ' unchecked.
        If Form1.skryt_minim = 1 Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If

        If Form1.vynuceneuk = 1 Then
            CheckBox4.Checked = True
        Else
            CheckBox4.Checked = False
        End If

        If Form1.kontrolaver = 1 Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If

        If Form1.zobrazoznam = 1 Then
            CheckBox3.Checked = True
        Else
            CheckBox3.Checked = False
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim textSave As String

        ' Index order must match the load mapping: 0 is cz, 1 is sk, 2 is en.
        If ComboBox1.SelectedIndex = 0 Then
            textSave = "cz"
        ElseIf ComboBox1.SelectedIndex = 1 Then
            textSave = "sk"
        ElseIf ComboBox1.SelectedIndex = 2 Then
            textSave = "en"
        End If

        ' Language is stored and applied only when it differs, so saving an unchanged choice skips
        ' both calls.
        If Form1.jazyk <> textSave Then
            Form1.Nastaveni_edit("jazyk", textSave)
            Form1.nastav_jazyk(textSave)
        End If

        ' For example, skryt_minim 1 with the box cleared sets it to 0 and stores "0"; a stored
        ' value other than 0 or 1 matches neither branch.
        If Form1.skryt_minim = 1 And CheckBox1.Checked = False Then
            Form1.skryt_minim = 0
            Form1.Nastaveni_edit("skryt_minim", "0")
        ElseIf Form1.skryt_minim = 0 And CheckBox1.Checked = True Then
            Form1.skryt_minim = 1
            Form1.Nastaveni_edit("skryt_minim", "1")
        End If

        If Form1.vynuceneuk = 1 And CheckBox4.Checked = False Then
            Form1.vynuceneuk = 0
            Form1.Nastaveni_edit("vynuceneuk", "0")
        ElseIf Form1.vynuceneuk = 0 And CheckBox4.Checked = True Then
            Form1.vynuceneuk = 1
            Form1.Nastaveni_edit("vynuceneuk", "1")
        End If

        If Form1.kontrolaver = 1 And CheckBox2.Checked = False Then
            Form1.kontrolaver = 0
            Form1.Nastaveni_edit("kontrolaver", "0")
        ElseIf Form1.kontrolaver = 0 And CheckBox2.Checked = True Then
            Form1.kontrolaver = 1
            Form1.Nastaveni_edit("kontrolaver", "1")
        End If

        If Form1.zobrazoznam = 1 And CheckBox3.Checked = False Then
            Form1.zobrazoznam = 0
            Form1.Nastaveni_edit("zobrazoznam", "0")
        ElseIf Form1.zobrazoznam = 0 And CheckBox3.Checked = True Then
            Form1.zobrazoznam = 1
            Form1.Nastaveni_edit("zobrazoznam", "1")
        End If

        Try
            ' The file is overwritten with nastaveni_text, so every edit above must come before
            ' this write.
            Dim OutFile As New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\nastaveni.dat")
            OutFile.Write(Form1.nastaveni_text)
            OutFile.Close()

            ' Messages follow the newly chosen language, not the previous one.
            If textSave = "cz" Then
                MsgBox("Nastavení úspěšně uloženo!", MsgBoxStyle.Information)
            ElseIf textSave = "sk" Then
                MsgBox("Nastavenie úspešne uložené!", MsgBoxStyle.Information)
            ElseIf textSave = "en" Then
                MsgBox("Settings saved successfully!", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            If textSave = "cz" Then
                MsgBox("Selhalo ukládání nastavení!", MsgBoxStyle.Exclamation)
            ElseIf textSave = "sk" Then
                MsgBox("Chyba pri ukladanie nastavení", MsgBoxStyle.Exclamation)
            ElseIf textSave = "en" Then
                MsgBox("Failed to save settings!", MsgBoxStyle.Exclamation)
            End If
        End Try

        ' Closes whether or not the file was written.
        Me.Close()
    End Sub

End Class
