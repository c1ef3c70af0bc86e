''' <summary>
''' Dialog that either closes or opens the updater form modally.
''' </summary>
Public Class new_ver
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        updater.ShowDialog()
    End Sub
End Class
