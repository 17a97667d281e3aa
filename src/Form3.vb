''' <summary>
''' Lists the entries that have a backup (Form1.back). The one chosen is handed back to Form1 in
''' last, fle and choosed; Form1 restores it once this form has closed.
''' </summary>
Public Class Form3

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles Me.Load
        Form1.choosed = False
        For Each b In Form1.back
            ListBox1.Items.Add(b)
        Next
    End Sub

    Private Sub UbuntuButtonOrange1_Click(sender As Object, e As EventArgs) Handles UbuntuButtonOrange1.Click
        If ListBox1.SelectedItem = Nothing Then
            MsgBox("Error.")
        Else
            ' Backups all sit at the top of the folder, while the entry may sit in a subfolder.
            Form1.last = ListBox1.SelectedItem
            Form1.fle = My.Computer.FileSystem.GetFiles(Form1.UbuntuTextBox2.Text, FileIO.SearchOption.SearchAllSubDirectories, IO.Path.GetFileName(Form1.last))(0)
            Form1.choosed = True
            Close()
        End If
    End Sub

End Class
