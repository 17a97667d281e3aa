''' <summary>
''' Drives the project and window buttons: Save As and Open of a .gmep file, New, and restoring
''' backups through Form3. A .gmep holds two lines, the data file's path and the extract folder. The
''' window title takes the project's file name without its extension. A cancelled file dialog gives
''' "Error." in both Save As and Open, and a second Open is refused while a project is open.
''' </summary>
Public Class ProjectTests
    Inherits UserTest

    <Fact>
    Sub SaveAs_WritesTheProjectAndNamesTheWindow()
        OnUi(Sub()
                 Click(Main.UbuntuButtonOrange7)
                 Assert.Equal({"Nothing to save."}, Said)
                 Dim data As String = DataWin()
                 Extract(data)
                 Click(Main.UbuntuButtonOrange7, Path.Combine(Dir, "game.gmep"))
                 Assert.Equal({data, Out}, File.ReadAllLines(Path.Combine(Dir, "game.gmep")))
                 Assert.Equal("GM Editor - game", Main.UbuntuTheme1.Text)
                 Click(Main.UbuntuButtonOrange7, "Cancel")
                 Assert.Equal({"Error."}, Said)
             End Sub)
    End Sub

    <Fact>
    Sub Open_ReadsTheProjectLocksItAndListsItsFolder()
        OnUi(Sub()
                 Directory.CreateDirectory(Path.Combine(Out, "TXTR"))
                 File.WriteAllText(Path.Combine(Out, "notes.txt"), "top")
                 File.WriteAllLines(Path.Combine(Dir, "game.gmep"), {Path.Combine(Dir, "data.win"), Out})
                 Click(Main.UbuntuButtonGray2, "Cancel")
                 Assert.Equal({"Error."}, Said)
                 Click(Main.UbuntuButtonGray2, Path.Combine(Dir, "game.gmep"))
                 Assert.Equal("GM Editor - game", Main.UbuntuTheme1.Text)
                 Assert.Equal(Out, Main.UbuntuTextBox2.Text)
                 Assert.False(Main.UbuntuTextBox1.Enabled Or Main.UbuntuTextBox2.Enabled)
                 Assert.Equal({"/TXTR"}, Items(Main.ListBox1))
                 Assert.Equal({"/notes.txt"}, Items(Main.ListBox2))
                 ' Going back from /TXTR returns to the root listing, which here holds only
                 ' notes.txt.
                 Main.ListBox1.SelectedItem = "/TXTR"
                 Click(Main.UbuntuButtonGray5)
                 Assert.Equal({"/notes.txt"}, Items(Main.ListBox2))
                 Click(Main.UbuntuButtonGray2)
                 Assert.Equal({"A project is already open."}, Said)
             End Sub)
    End Sub

    <Fact>
    Sub New_GivesWayToAFreshEmptyWindow()
        OnUi(Sub()
                 Main.UbuntuTextBox1.Text = DataWin()
                 Click(Main.UbuntuButtonGray3, "No")
                 Assert.Equal({"Are you sure ? Unsaved data will be lost.", "Cancelled."}, Said)
                 Click(Main.UbuntuButtonGray3, "Yes")
                 ' The old window must be disposed and Form2 gone, leaving a single open form.
                 Wait(Function() Main.IsDisposed AndAlso Application.OpenForms.Count = 1)
                 Dim fresh As GM_Editor.Form1 = Application.OpenForms(0)
                 ' The fresh window is the default instance of Form1, the one that Form2 and Form3
                 ' reach by the name Form1.
                 Assert.Same(GM_Editor.My.MyProject.Forms.Form1, fresh)
                 Assert.Equal("GM Editor - Untilted", fresh.UbuntuTheme1.Text)
                 Assert.Equal("", fresh.UbuntuTextBox1.Text & fresh.UbuntuTextBox2.Text)
                 Assert.True(fresh.UbuntuTextBox1.Enabled And fresh.UbuntuTextBox2.Enabled)
                 Assert.Empty(fresh.ListBox1.Items)
             End Sub)
    End Sub

    <Fact>
    Sub Backup_RestoresTheChosenEntryOnceAndNothingWhenClosed()
        OnUi(Sub()
                 Extract(DataWin())
                 Click(Main.UbuntuButtonGray4)
                 Assert.Equal({"No backup file found."}, Said)
                 ' Each path splits at 5 characters: /TXTR or /AUDO for ListBox1, and /0.png or
                 ' /0.wav for ListBox2.
                 For Each chosen In {"/TXTR/0.png", "/AUDO/0.wav"}
                     Main.ListBox1.SelectedItem = chosen.Substring(0, 5)
                     Main.ListBox2.SelectedItem = chosen.Substring(5)
                     File.WriteAllText(Path.Combine(Dir, "new"), "new")
                     Click(Main.UbuntuButtonOrange4, Path.Combine(Dir, "new"))
                     Wait(Function() Not Main.BackgroundWorker1.IsBusy)
                 Next

                 Click(Main.UbuntuButtonGray4)
                 Dim backups As GM_Editor.Form3 = GM_Editor.My.MyProject.Forms.Form3
                 ' Items sorts its result, so the expected names are sorted too.
                 Assert.Equal({"/0.wav", "/0.png"}.OrderBy(Function(i) i), Items(backups.ListBox1))
                 backups.ListBox1.SelectedItem = "/0.png"
                 Click(backups.UbuntuButtonOrange1)
                 Wait(Function() Not Main.BackgroundWorker3.IsBusy And Not Main.BackgroundWorker1.IsBusy)
                 Assert.Equal(Textures(0), Entry("TXTR/0.png"))
                 ' A restore puts the original bytes back and deletes the backup, so /0.png is
                 ' gone from the next list.
                 Assert.False(File.Exists(Path.Combine(Out, "0.png_backup")))

                 Click(Main.UbuntuButtonGray4)
                 backups = GM_Editor.My.MyProject.Forms.Form3
                 Assert.Equal({"/0.wav"}, Items(backups.ListBox1))
                 Click(backups.UbuntuButtonOrange1)
                 Assert.Equal({"Error."}, Said)
                 ' This is a click at x 55 on the control box. With nothing chosen, closing Form3
                 ' must restore nothing, leaving 0.wav's new bytes and its backup in place.
                 Raise(backups.UbuntuControlBox1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 55, 10, 0))
                 Wait(Function() Not Main.BackgroundWorker3.IsBusy And Not Main.BackgroundWorker1.IsBusy)
                 Assert.Equal(Bytes("new"), Entry("AUDO/0.wav"))
                 Assert.True(File.Exists(Path.Combine(Out, "0.wav_backup")))
             End Sub)
    End Sub

End Class
