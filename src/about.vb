Public Class about

    Private Sub about_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The version is the one that Form2 shows while loading.
        Label2.Text = Application.ProductVersion
        If Form1.jazyk = "cz" Or Form1.jazyk = "sk" Then
            Me.Text = "Automatické Vypnutí PC | O Programu"
        ElseIf Form1.jazyk = "en" Then
            Me.Text = "Automatické Vypnutí PC | About"
        End If
    End Sub
End Class
