''' <summary>
''' Drives the buttons that act on single entries, after an extract beside a top-level notes.txt:
''' browsing into a folder and back, replacing one or several entries from a file, opening one and
''' saving a copy. Choose selects a folder in ListBox1 and then entries in ListBox2. Replacement
''' writes a file in Dir, outside Out, and its path becomes the file dialog's answer. Each test
''' checks the message boxes, the bytes left in Out and the lists.
''' </summary>
Public Class EntryTests
    Inherits UserTest

    ''' <summary>
    ''' Extracts beside a top-level file, which puts the lists in folder mode with files at the top.
    ''' </summary>
    Sub New()
        File.WriteAllText(Path.Combine(Out, "notes.txt"), "top")
        OnUi(Sub() Extract(DataWin()))
    End Sub

    Sub Choose(ByVal folder As String, ByVal ParamArray entries() As String)
        ' The folder comes first, since ListBox2 shows the entries of the folder selected.
        Main.ListBox1.SelectedItem = folder
        For Each e As String In entries
            Main.ListBox2.SelectedItem = e
        Next
    End Sub

    Function Replacement(ByVal content As String) As String
        File.WriteAllText(Path.Combine(Dir, "new.png"), content)
        Return Path.Combine(Dir, "new.png")
    End Function

    <Fact>
    Sub Browse_ListsAFoldersFilesAndBackToRootTheTopOnesOnce()
        OnUi(Sub()
                 Choose("/TXTR")
                 Assert.Equal({"/0.png", "/1.png"}, Items(Main.ListBox2))
                 Assert.True(Main.UbuntuButtonGray5.Enabled)
                 Click(Main.UbuntuButtonGray5)
                 Assert.Equal({"/notes.txt"}, Items(Main.ListBox2))
                 Assert.False(Main.UbuntuButtonGray5.Enabled)
             End Sub)
    End Sub

    <Fact>
    Sub Change_ReplacesTheEntryKeepsABackupAndListsEachEntryOnce()
        OnUi(Sub()
                 Choose("/TXTR", "/1.png")
                 Click(Main.UbuntuButtonOrange4, Replacement("new"))
                 Assert.Equal({"File changed, backup made."}, Said)
                 Assert.Equal(Bytes("new"), Entry("TXTR/1.png"))
                 Assert.Equal(Textures(1), Entry("1.png_backup"))
                 Wait(Function() Not Main.BackgroundWorker1.IsBusy)
                 ' The backup sits at the top of Out, so it shows beside notes.txt at the root and
                 ' adds no folder to ListBox1.
                 Assert.Equal({"/AUDO", "/TXTR"}, Items(Main.ListBox1))
                 Assert.Equal({"/1.png_backup", "/notes.txt"}, Items(Main.ListBox2))
             End Sub)
    End Sub

    <Fact>
    Sub Change_RefusesABiggerFileAndNoEntry()
        OnUi(Sub()
                 Click(Main.UbuntuButtonOrange4)
                 Assert.Equal({"Error."}, Said)
                 Choose("/AUDO", "/0.wav")
                 ' This is 31 bytes against the 14 of WAV sound zero, so the entry stays as it was
                 ' and no backup is made.
                 Click(Main.UbuntuButtonOrange4, Replacement("a sound bigger than the old one"))
                 Assert.Equal({"Error, new file is bigger than the old one."}, Said)
                 Assert.Equal(Sounds(0), Entry("AUDO/0.wav"))
                 Assert.False(File.Exists(Path.Combine(Out, "0.wav_backup")))
             End Sub)
    End Sub

    <Fact>
    Sub ChangeMultiple_ReplacesEveryChosenEntryItIsNotBiggerThan()
        OnUi(Sub()
                 Click(Main.UbuntuCheckBox1)
                 Choose("/TXTR", "/0.png", "/1.png")
                 ' This is 21 bytes. It is bigger than texture zero's 16, so 0.png is kept without
                 ' a backup, but not bigger than texture one's 23, so 1.png is replaced.
                 Click(Main.UbuntuButtonOrange4, Replacement("PNG texture one, long"))
                 Assert.Equal({"Files changed, backup made."}, Said)
                 Assert.Equal(Textures(0), Entry("TXTR/0.png"))
                 Assert.Equal(Bytes("PNG texture one, long"), Entry("TXTR/1.png"))
                 Assert.Equal(Textures(1), Entry("1.png_backup"))
                 Assert.False(File.Exists(Path.Combine(Out, "0.png_backup")))
             End Sub)
    End Sub

    <Fact>
    Sub Preview_OpensTheChosenEntryOfTheFolderBrowsed()
        OnUi(Sub()
                 ' Mono hands an executable entry to the system to run, which shows what was opened.
                 File.WriteAllText(Path.Combine(Out, "TXTR/show.sh"), "#!/bin/sh" & vbLf & "touch ""$0.opened""" & vbLf)
                 Process.Start("chmod", "+x " & Path.Combine(Out, "TXTR/show.sh")).WaitForExit()
                 Choose("/TXTR", "/show.sh")
                 Click(Main.UbuntuButtonOrange6)
                 ' The file the script touches shows that the entry in the browsed folder was
                 ' opened, not a file at the top of Out.
                 Wait(Function() File.Exists(Path.Combine(Out, "TXTR/show.sh.opened")))
             End Sub)
    End Sub

    <Fact>
    Sub Save_CopiesTheChosenEntryOfTheFolderBrowsed()
        OnUi(Sub()
                 Choose("/AUDO", "/1.wav")
                 Click(Main.UbuntuButtonGray1, Path.Combine(Dir, "saved.wav"))
                 Assert.Equal(Sounds(1), File.ReadAllBytes(Path.Combine(Dir, "saved.wav")))
                 Wait(Function() Not Main.BackgroundWorker1.IsBusy)
                 Click(Main.UbuntuButtonGray1, "Cancel")
                 Assert.Equal({"Error."}, Said)
             End Sub)
    End Sub

End Class
