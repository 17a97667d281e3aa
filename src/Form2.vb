''' <summary>
''' Shown by Form1's New button: closes the current main window and shows a fresh, empty one, whose
''' Shown handler then closes this form.
''' </summary>
Public Class Form2

    Private Sub Form2_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Form1.Close()
        Form1.Show()
    End Sub

End Class
