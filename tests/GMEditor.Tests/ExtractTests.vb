''' <summary>
''' Drives the Extract and Reimport buttons on a data.win written by DataWin. Extracting fills Out
''' with the two TXTR and two AUDO entries, lists the folders and locks both path fields. A file
''' without the expected signature leaves Out empty. Reimporting keeps the original in
''' data.win_backup and writes back only the changed entries that still fit.
''' </summary>
Public Class ExtractTests
    Inherits UserTest

    <Fact>
    Sub Extract_UnpacksTheDataFileAndListsItsFolders()
        OnUi(Sub()
                 Click(Main.UbuntuButtonOrange3)
                 ' With both fields empty the message has no final period, unlike the others.
                 Assert.Equal({"Error"}, Said)

                 Extract(DataWin())
                 Assert.Equal(Textures(0), Entry("TXTR/0.png"))
                 Assert.Equal(Textures(1), Entry("TXTR/1.png"))
                 Assert.Equal(Sounds(0), Entry("AUDO/0.wav"))
                 Assert.Equal(Sounds(1), Entry("AUDO/1.wav"))
                 Assert.Equal(4, Directory.GetFiles(Out, "*", SearchOption.AllDirectories).Length)
                 Assert.Equal({"/AUDO", "/TXTR"}, Items(Main.ListBox1))
                 Assert.Empty(Main.ListBox2.Items)
                 Assert.False(Main.PictureBox1.Visible)
                 Assert.False(Main.UbuntuTextBox1.Enabled Or Main.UbuntuTextBox2.Enabled)
             End Sub)
    End Sub

    <Fact>
    Sub Extract_OfAFileThatIsNoDataWinGivesNothing()
        OnUi(Sub()
                 File.WriteAllText(Path.Combine(Dir, "other.win"), "not a data file")
                 Extract(Path.Combine(Dir, "other.win"))
                 Assert.Empty(Directory.GetFileSystemEntries(Out))
                 Assert.Empty(Main.ListBox2.Items)
                 Assert.False(Main.ListBox1.Enabled)
             End Sub)
    End Sub

    <Fact>
    Sub Reimport_WritesTheFolderBackIntoTheDataFile()
        OnUi(Sub()
                 Dim data As String = DataWin()
                 Dim before As Byte() = File.ReadAllBytes(data)
                 Extract(data)
                 File.WriteAllBytes(Path.Combine(Out, "TXTR/1.png"), Bytes("new"))
                 File.WriteAllBytes(Path.Combine(Out, "AUDO/0.wav"), Bytes("a sound bigger than the old one"))

                 Click(Main.UbuntuButtonOrange5)
                 Wait(Function() Said.Count > 0)
                 Assert.Equal({"Done."}, Said)
                 Assert.Equal(before, File.ReadAllBytes(data & "_backup"))
                 Dim expected As Byte() = before.ToArray()
                 ' Texture one is 23 bytes at offset 72 (56 plus texture zero's 16). The 3 bytes
                 ' of "new" go in and zeros fill the other 20, while the 31-byte sound is left
                 ' out.
                 Array.Clear(expected, Texture1, Textures(1).Length)
                 Bytes("new").CopyTo(expected, Texture1)
                 Assert.Equal(expected, File.ReadAllBytes(data))
             End Sub)
    End Sub

End Class
