' The form runs an extract, edit and reimport cycle for one archive. The user picks an archive and
' an output folder, the bundled extractor in DATA unpacks the archive, and two list boxes browse
' the result: ListBox1 holds the top-level folders and ListBox2 holds files. Files can be replaced
' by files of the same size or smaller, exported, opened or restored from _backup copies, and a
' second worker runs the extractor again over the archive and folder. BackgroundWorker1 is the
' shared refresh path: it may extract first, then it scans the output folder into itms and fils,
' and its completion handler moves those names into the lists. The flags folders, fil and root
' decide how each path is built, either as output folder & selected folder & file name or as
' output folder & file name, and a disabled output text box marks an open project.
Imports System.Drawing.Drawing2D
Public Class Form1

    ''' <summary>
    ''' Decides whether BackgroundWorker1 runs the extractor before it rescans. Only the start
    ''' button sets it True, and every other caller clears it so that the run only refreshes the
    ''' lists.
    ''' </summary>
    Dim extr As Boolean = False
    ''' <summary>
    ''' True while the output folder has subfolders. Once a scan finds none it becomes False, and
    ''' nothing in this class sets it back, so ListBox1 stays disabled and later paths leave out the
    ''' folder part.
    ''' </summary>
    Dim folders As Boolean = True

    ''' <summary>
    ''' Filled on the worker thread with names made relative by removing the output path. They hold
    ''' folder names when subfolders exist and file names otherwise. Each name keeps its leading
    ''' separator, so plain concatenation rebuilds the full path.
    ''' </summary>
    Dim itms As New List(Of String)
    ''' <summary>
    ''' Filled by the restore button with the relative names of backed-up files, with _backup
    ''' removed from each extension, before Form3 opens.
    ''' </summary>
    Public back As New List(Of String)
    ''' <summary>
    ''' BackgroundWorker3's completion handler reads fle, last and choosed after Form3 closes.
    ''' choosed gates the restore, last is the relative name whose _backup copy is used, and fle is
    ''' the destination; nothing in this class assigns them.
    ''' </summary>
    Public fle As String
    Public last As String
    Public choosed As Boolean

    Private Sub UbuntuButtonOrange3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UbuntuButtonOrange3.Click
        ' In VB, comparing a String to Nothing with <> treats an empty string as Nothing, so both
        ' boxes must hold text. Because And is not short-circuiting, both checks always run.
        If UbuntuTextBox1.Text <> Nothing And UbuntuTextBox2.Text <> Nothing Then
            Dim reply As DialogResult
            reply = MessageBox.Show("If the files have already been extracted, they will be overwritten, continue ?", "Are you sure ?", MessageBoxButtons.YesNo)
            If reply = Windows.Forms.DialogResult.Yes Then
                ListBox1.Items.Clear()
                ListBox2.Items.Clear()
                PictureBox1.Show()
                ' Disabling both boxes is the form's open-project marker. The run, open, save and
                ' restore buttons all test UbuntuTextBox2.Enabled.
                UbuntuTextBox1.Enabled = False
                UbuntuTextBox2.Enabled = False
                extr = True
                ' The extraction runs off the UI thread. PictureBox1 stays visible as a busy
                ' indicator until BackgroundWorker1_RunWorkerCompleted hides it and refills the
                ' lists.
                BackgroundWorker1.RunWorkerAsync()
            End If
        Else
            MsgBox("Error")
        End If
    End Sub
    Private Sub UbuntuButtonOrange1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UbuntuButtonOrange1.Click
        Dim reply As DialogResult
        reply = OpenFileDialog1.ShowDialog()
        If reply = Windows.Forms.DialogResult.OK Then
            UbuntuTextBox1.Text = OpenFileDialog1.FileName
        Else
            MsgBox("Error.")
        End If
    End Sub

    Private Sub UbuntuButtonOrange2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UbuntuButtonOrange2.Click
        MsgBox("Select an empty folder.")
        Dim reply As DialogResult
        reply = FolderBrowserDialog1.ShowDialog()
        If reply = Windows.Forms.DialogResult.OK Then
            UbuntuTextBox2.Text = FolderBrowserDialog1.SelectedPath
        Else
            MsgBox("Error.")
        End If
    End Sub

    ''' <summary>
    ''' fil becomes True once a scan finds loose files in the output root next to subfolders, and no
    ''' code in this class resets it. fils holds those root file names. root is True while ListBox2
    ''' shows the root files rather than a folder's files.
    ''' </summary>
    Dim fil As Boolean = False
    Dim fils As New List(Of String)
    Dim root As Boolean = True
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Selecting a folder lists its files with the folder path removed. With output "C:\out"
        ' and folder item "\data", the file "C:\out\data\a.bin" is shown as "\a.bin", and later
        ' code rebuilds the path as output & folder & file. The back button is enabled and root is
        ' cleared.
        ListBox2.Items.Clear()
        UbuntuButtonGray5.Enabled = True
        root = False
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(UbuntuTextBox2.Text & ListBox1.SelectedItem)
            ListBox2.Items.Add(foundFile.Replace(UbuntuTextBox2.Text & ListBox1.SelectedItem, ""))
        Next
    End Sub
    ''' <summary>
    ''' Overwrites the selected file or files with a chosen file. A target is overwritten only when
    ''' the chosen file is no longer than it, and only after the target has been copied to a _backup
    ''' file.
    ''' </summary>
    Private Sub UbuntuButtonOrange4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UbuntuButtonOrange4.Click
        If Not (ListBox2.SelectedItem = Nothing) Then
            If ListBox2.SelectionMode = SelectionMode.One Then
                Dim reply As DialogResult
                reply = OpenFileDialog2.ShowDialog()
                If reply = Windows.Forms.DialogResult.OK Then
                    Dim newFile As New System.IO.FileInfo(OpenFileDialog2.FileName)
                    Dim newLength As Long = newFile.Length
                    Dim target As New System.IO.FileInfo(UbuntuTextBox2.Text & ListBox1.SelectedItem & ListBox2.SelectedItem)
                    ' When root files are on show, the selected name belongs to the output root,
                    ' so the size check uses a path without the folder part.
                    If fil = True Then
                        If root = True Then
                            target = New System.IO.FileInfo(UbuntuTextBox2.Text & ListBox2.SelectedItem)
                        End If
                    End If
                    If folders = False Then
                        target = New System.IO.FileInfo(UbuntuTextBox2.Text & ListBox2.SelectedItem)
                    End If
                    Dim targetLength As Long = target.Length
                    ' The size check compares the two files: a 900-byte file can replace a
                    ' 1000-byte target, but a 1100-byte file is refused with a message.
                    If newLength <= targetLength Then
                        If folders = True Then
                            ' The backup goes into the output root under the file's bare name, not
                            ' into its folder. For example, "\data\a.bin" is saved as
                            ' "C:\out\a.bin_backup", and the restore button scans only the root
                            ' for these files.
                            System.IO.File.Copy(UbuntuTextBox2.Text & ListBox1.SelectedItem & ListBox2.SelectedItem, UbuntuTextBox2.Text & ListBox2.SelectedItem & "_backup", True)
                            System.IO.File.Copy(OpenFileDialog2.FileName, UbuntuTextBox2.Text & ListBox1.SelectedItem & ListBox2.SelectedItem, True)
                        Else
                            System.IO.File.Copy(UbuntuTextBox2.Text & ListBox2.SelectedItem, UbuntuTextBox2.Text & ListBox2.SelectedItem & "_backup", True)
                            System.IO.File.Copy(OpenFileDialog2.FileName, UbuntuTextBox2.Text & ListBox2.SelectedItem, True)
                        End If
                        MsgBox("File changed, backup made.")
                    Else
                        MsgBox("Error, new file is bigger than the old one.")
                    End If
                Else
                    MsgBox("Error.")
                End If
            Else
                ' In multi-select mode the same chosen file is copied over every selected target.
                ' A target smaller than the new file is skipped without a message, and the closing
                ' message appears either way.
                Dim reply As DialogResult
                reply = OpenFileDialog2.ShowDialog()
                If reply = Windows.Forms.DialogResult.OK Then
                    Dim newFile As New System.IO.FileInfo(OpenFileDialog2.FileName)
                    Dim newLength As Long = newFile.Length
                    For Each m In ListBox2.SelectedItems
                        Dim target As New System.IO.FileInfo(UbuntuTextBox2.Text & ListBox1.SelectedItem & m)
                        If folders = False Then
                            target = New System.IO.FileInfo(UbuntuTextBox2.Text & m)
                        End If
                        Dim targetLength As Long = target.Length
                        If newLength <= targetLength Then
                            If folders = True Then
                                System.IO.File.Copy(UbuntuTextBox2.Text & ListBox1.SelectedItem & m, UbuntuTextBox2.Text & m & "_backup", True)
                                System.IO.File.Copy(OpenFileDialog2.FileName, UbuntuTextBox2.Text & ListBox1.SelectedItem & m, True)
                            Else
                                System.IO.File.Copy(UbuntuTextBox2.Text & m, UbuntuTextBox2.Text & m & "_backup", True)
                                System.IO.File.Copy(OpenFileDialog2.FileName, UbuntuTextBox2.Text & m, True)
                            End If
                        End If
                    Next
                    MsgBox("Files changed, backup made.")
                End If
            End If
            ' Rescans without extracting, so the lists show the _backup files just written.
            extr = False
            BackgroundWorker1.RunWorkerAsync()
        Else
            MsgBox("Error.")
        End If
    End Sub
    ''' <summary>
    ''' Starts the second extractor run only while a project is open, with the busy indicator shown
    ''' until BackgroundWorker2 completes.
    ''' </summary>
    Private Sub UbuntuButtonOrange5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UbuntuButtonOrange5.Click
        If UbuntuTextBox2.Enabled = False Then
            PictureBox1.Show()
            BackgroundWorker2.RunWorkerAsync()
        End If
    End Sub

    Private Sub UbuntuButtonOrange6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UbuntuButtonOrange6.Click
        ' Opens the selected file in the program registered for it, building the path with the
        ' same three-way rule that export uses.
        If UbuntuTextBox2.Enabled = False And Not (ListBox2.SelectedItem = Nothing) Then
            If folders = False Then
                Process.Start(UbuntuTextBox2.Text & ListBox2.SelectedItem)
            Else
                If fil = True And root = True Then
                    Process.Start(UbuntuTextBox2.Text & ListBox2.SelectedItem)
                Else
                    Process.Start(UbuntuTextBox2.Text & ListBox1.SelectedItem & ListBox2.SelectedItem)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exports the selected file to the chosen path, overwriting any file already there, then
    ''' rescans without extracting.
    ''' </summary>
    Private Sub UbuntuButtonGray1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UbuntuButtonGray1.Click
        Dim reply As DialogResult
        reply = SaveFileDialog1.ShowDialog()
        If reply = Windows.Forms.DialogResult.OK Then
            If folders = True Then
                If fil = True And root = True Then
                    System.IO.File.Copy(UbuntuTextBox2.Text & ListBox2.SelectedItem, SaveFileDialog1.FileName, True)
                Else
                    System.IO.File.Copy(UbuntuTextBox2.Text & ListBox1.SelectedItem & ListBox2.SelectedItem, SaveFileDialog1.FileName, True)
                End If
            Else
                System.IO.File.Copy(UbuntuTextBox2.Text & ListBox2.SelectedItem, SaveFileDialog1.FileName, True)
            End If
            extr = False
            BackgroundWorker1.RunWorkerAsync()
        Else
            MsgBox("Error.")
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        If extr = True Then
            ' The executable and script paths are relative, so they resolve against the process's
            ' current working directory.
            Dim processInfo As ProcessStartInfo = New ProcessStartInfo("DATA\quickbms.exe")
            ' -o lets the extractor overwrite files that already exist in the output folder. The
            ' quotes keep each path as one argument, with its spaces and backslashes.
            processInfo.Arguments = "-o " & ControlChars.Quote & "DATA\script.bms" & ControlChars.Quote & " " & ControlChars.Quote & UbuntuTextBox1.Text & ControlChars.Quote & " " & ControlChars.Quote & UbuntuTextBox2.Text & ControlChars.Quote
            processInfo.CreateNoWindow = True
            processInfo.WindowStyle = ProcessWindowStyle.Hidden
            Dim Proces As New Process()
            Proces.StartInfo = processInfo
            Proces.Start()
            ' Waiting for the extractor to exit lets the directory scan below see all of its
            ' output. The following sleep adds one more second before scanning.
            Proces.WaitForExit()
            Proces.Dispose()
            System.Threading.Thread.Sleep(1000)
        End If
        ' Both lists are rebuilt on every run. They are filled here on the worker thread and reach
        ' the list boxes only in the completion handler, which runs on the UI thread.
        itms.Clear()
        fils.Clear()
        ' With subfolders, itms gets the folder names, and any root files go into fils with fil
        ' set. With no subfolders, folders becomes False and itms gets the file names instead.
        If My.Computer.FileSystem.GetDirectories(UbuntuTextBox2.Text).Count <> 0 Then
            For Each foundFile As String In My.Computer.FileSystem.GetDirectories(UbuntuTextBox2.Text)
                itms.Add(foundFile.Replace(UbuntuTextBox2.Text, ""))
            Next
            If My.Computer.FileSystem.GetFiles(UbuntuTextBox2.Text).Count > 0 Then
                fil = True
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(UbuntuTextBox2.Text)
                    fils.Add(foundFile.Replace(UbuntuTextBox2.Text, ""))
                Next
            End If
        Else
            folders = False
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(UbuntuTextBox2.Text)
                itms.Add(foundFile.Replace(UbuntuTextBox2.Text, ""))
            Next
        End If
    End Sub

    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ' The archive is copied to a _backup file first, overwriting any earlier backup, so only
        ' the state before the latest run is kept.
        System.IO.File.Copy(UbuntuTextBox1.Text, UbuntuTextBox1.Text & "_backup", True)
        System.Threading.Thread.Sleep(1000)

        Dim processInfo As ProcessStartInfo = New ProcessStartInfo("DATA\quickbms.exe")
        ' Runs the same script, archive and folder as extraction but with the -Y -w -r switches.
        ' Under -r the extractor reimports, writing the folder's files back into the archive,
        ' which is why the backup above is made.
        processInfo.Arguments = "-Y -w -r " & ControlChars.Quote & "DATA\script.bms" & ControlChars.Quote & " " & ControlChars.Quote & UbuntuTextBox1.Text & ControlChars.Quote & " " & ControlChars.Quote & UbuntuTextBox2.Text & ControlChars.Quote
        processInfo.CreateNoWindow = True
        processInfo.WindowStyle = ProcessWindowStyle.Hidden
        Dim Proces As New Process()
        Proces.StartInfo = processInfo
        Proces.Start()
        Proces.WaitForExit()
        Proces.Dispose()
        System.Threading.Thread.Sleep(2000)
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        PictureBox1.Hide()
        MsgBox("Done.")
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after BackgroundWorker1's scan. When there are no subfolders, every
    ''' file goes into ListBox2 and ListBox1 is disabled, because the paths then have no folder
    ''' part.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        If folders = True Then
            For Each i In itms
                ListBox1.Items.Add(i)
            Next
            If fil = True Then
                For Each m In fils
                    ListBox2.Items.Add(m)
                Next
            End If
        Else
            For Each i In itms
                ListBox2.Items.Add(i)
            Next
            ListBox1.Enabled = False
        End If
        PictureBox1.Hide()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' RoundedRec adds 10 pixels of corner curve beyond the width and height it is given.
        ' Passing 10 less makes the region fit the box: a 100x60 box passes 90 and 50, and the
        ' points reach 90+10=100 and 50+10=60.
        PictureBox1.Region = New Region(RoundedRec(0, 0, PictureBox1.Width - 10, PictureBox1.Height - 10))
        PictureBox1.Hide()
    End Sub
    ''' <summary>
    ''' Builds a rounded-rectangle outline. It adds a top edge, then four four-point curves, one per
    ''' corner. Each AddCurve joins the current figure with a straight segment from the previous
    ''' point, which draws the right, bottom and left edges. The Region built from the path closes
    ''' the figure back to the start.
    ''' </summary>
    Private Function RoundedRec(ByVal X As Integer, ByVal Y As Integer, ByVal Width As Integer, ByVal Height As Integer) As Drawing2D.GraphicsPath
        Dim path As New Drawing2D.GraphicsPath
        path.AddLine(X + 10, Y, X + Width, Y)
        Dim Tpoint As Point() = {New Point(X + Width, Y), New Point(X + Width + 4, Y + 2), New Point(X + Width + 8, Y + 6), New Point(X + Width + 10, Y + 10)}
        path.AddCurve(Tpoint)
        Dim Rpoint As Point() = {New Point(X + Width + 10, Y + Height), New Point(X + Width + 8, Y + Height + 4), New Point(X + Width + 4, Y + Height + 8), New Point(X + Width, Y + Height + 10)}
        path.AddCurve(Rpoint)
        Dim Bpoint As Point() = {New Point(X + 10, Y + Height + 10), New Point(X + 6, Y + Height + 8), New Point(X + 2, Y + Height + 4), New Point(X, Y + Height)}
        path.AddCurve(Bpoint)
        Dim Lpoint As Point() = {New Point(X, Y + 10), New Point(X + 2, Y + 6), New Point(X + 6, Y + 2), New Point(X + 10, Y)}
        path.AddCurve(Lpoint)
        Return path
    End Function

    Private Sub UbuntuButtonGray3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UbuntuButtonGray3.Click
        Dim reply As DialogResult
        reply = MessageBox.Show("Are you sure ? Unsaved data will be lost.", "Create new project ?", MessageBoxButtons.YesNo)
        If reply = Windows.Forms.DialogResult.Yes Then
            Form2.Show()
        Else
            MsgBox("Cancelled.")
        End If
    End Sub

    ''' <summary>
    ''' Saves the project as two lines, the archive path and then the output folder, which the load
    ''' button reads back in the same order. The title shows the project file name.
    ''' </summary>
    Private Sub UbuntuButtonOrange7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UbuntuButtonOrange7.Click
        If UbuntuTextBox2.Enabled = False Then
            Dim reply As DialogResult
            reply = SaveFileDialog2.ShowDialog()
            If reply = Windows.Forms.DialogResult.OK Then
                UbuntuTheme1.Text = "GM Editor - " & System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog2.FileName)
                UbuntuTheme1.Refresh()
                Dim theWriter As IO.TextWriter = IO.File.CreateText(SaveFileDialog2.FileName)
                theWriter.WriteLine(UbuntuTextBox1.Text)
                theWriter.WriteLine(UbuntuTextBox2.Text)
                theWriter.Close()
                theWriter.Dispose()
            Else
                MsgBox("Error.")
            End If
        Else
            MsgBox("Nothing to save.")
        End If
    End Sub

    Private Sub UbuntuButtonGray2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UbuntuButtonGray2.Click
        ' Loads a project only when none is open. It reads the two paths, locks the boxes and
        ' fills the lists directly on the UI thread instead of going through BackgroundWorker1.
        If UbuntuTextBox2.Enabled = True Then
            Dim reply As DialogResult
            reply = OpenFileDialog3.ShowDialog()
            If reply = Windows.Forms.DialogResult.OK Then
                UbuntuTheme1.Text = "GM Editor - " & System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog3.FileName)
                UbuntuTheme1.Refresh()
                Dim tr As IO.TextReader = System.IO.File.OpenText(OpenFileDialog3.FileName)
                UbuntuTextBox1.Text = tr.ReadLine
                UbuntuTextBox2.Text = tr.ReadLine
                tr.Close()
                tr.Dispose()
                UbuntuTextBox1.Enabled = False
                UbuntuTextBox2.Enabled = False
                If My.Computer.FileSystem.GetDirectories(UbuntuTextBox2.Text).Count <> 0 Then
                    For Each foundFile As String In My.Computer.FileSystem.GetDirectories(UbuntuTextBox2.Text)
                        ListBox1.Items.Add(foundFile.Replace(UbuntuTextBox2.Text, ""))
                    Next
                    If My.Computer.FileSystem.GetFiles(UbuntuTextBox2.Text).Count > 0 Then
                        fil = True
                        ' root is True at startup and after the back button, so the root files are
                        ' listed at once. fils is added to here without being cleared first.
                        If root = True Then
                            For Each foundFile As String In My.Computer.FileSystem.GetFiles(UbuntuTextBox2.Text)
                                Dim i As String = foundFile.Replace(UbuntuTextBox2.Text, "")
                                fils.Add(i)
                                ListBox2.Items.Add(i)
                            Next
                        End If
                    End If
                Else
                    folders = False
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(UbuntuTextBox2.Text)
                        ListBox2.Items.Add(foundFile.Replace(UbuntuTextBox2.Text, ""))
                    Next
                End If
            Else
                MsgBox("Error.")
            End If
        Else
            MsgBox("A project is already open.")
        End If
    End Sub

    Private Sub UbuntuButtonGray4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UbuntuButtonGray4.Click
        ' Collects backed-up files from the output root only. For example, "C:\out\a.bin_backup"
        ' has the extension ".bin_backup" and becomes "\a.bin" in back. If any are found, Form3 is
        ' shown and BackgroundWorker3 waits for it to close.
        If UbuntuTextBox2.Enabled = False Then
            Dim found As Boolean = False
            back.Clear()
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(UbuntuTextBox2.Text)
                Dim ex As String = System.IO.Path.GetExtension(foundFile)
                If ex.Contains("_backup") Then
                    foundFile = foundFile.Replace(UbuntuTextBox2.Text, "")
                    foundFile = foundFile.Replace(ex, ex.Replace("_backup", ""))
                    back.Add(foundFile)
                    found = True
                End If
            Next
            If found = True Then
                Form3.Show()
                BackgroundWorker3.RunWorkerAsync()
            Else
                MsgBox("No backup file found.")
            End If
        End If
    End Sub

    Private Sub BackgroundWorker3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
restart:
        ' Polls every 50 ms until no open form carries Form3's name. Waiting on the worker thread
        ' this way keeps the UI responsive until Form3 has closed.
        For Each f In My.Application.OpenForms
            If f.name = Form3.Name Then
                System.Threading.Thread.Sleep(50)
                GoTo restart
            End If
        Next
    End Sub

    Private Sub BackgroundWorker3_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
        ' If choosed is set, the _backup copy named by last is copied to fle and then deleted.
        ' Either way, the lists are rescanned without extracting.
        If choosed = True Then
            System.IO.File.Copy(UbuntuTextBox2.Text & last & "_backup", fle, True)
            System.IO.File.Delete(UbuntuTextBox2.Text & last & "_backup")
        End If
        extr = False
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub UbuntuCheckBox1_CheckedChanged(ByVal sender As Object) Handles UbuntuCheckBox1.CheckedChanged
        ' Multi-select is used only for replacing. The open, export and restore buttons use the
        ' single SelectedItem, so they are disabled while several items can be selected.
        If UbuntuCheckBox1.Checked Then
            UbuntuButtonOrange6.Enabled = False
            UbuntuButtonGray1.Enabled = False
            UbuntuButtonGray4.Enabled = False
            ListBox2.SelectionMode = SelectionMode.MultiExtended
        Else
            ListBox2.SelectionMode = SelectionMode.One
            UbuntuButtonOrange6.Enabled = True
            UbuntuButtonGray1.Enabled = True
            UbuntuButtonGray4.Enabled = True
        End If
    End Sub

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Closes the Form2 and Form3 default instances once this form is first shown.
        Form2.Close()
        Form3.Close()
    End Sub

    Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Form3.Close()
    End Sub

    ''' <summary>
    ''' Returns to the top-level files. ClearSelected can raise SelectedIndexChanged, which lists
    ''' them already, so ListBox2 is emptied before they are added.
    ''' </summary>
    Private Sub UbuntuButtonGray5_Click(sender As Object, e As EventArgs) Handles UbuntuButtonGray5.Click
        ListBox1.ClearSelected()
        ListBox2.Items.Clear()
        If fil = True Then
            For Each m In fils
                ListBox2.Items.Add(m)
            Next
        End If
        ' The back button stays disabled until a folder is selected again. Setting root makes the
        ' path builders drop the folder part for the root files now listed.
        UbuntuButtonGray5.Enabled = False
        root = True
    End Sub

End Class
