''' <summary>
''' UI tests that drive the editor's main form on the UI thread and check what the user would see
''' after each action. Each test builds on helpers inherited from UserTest. Protected mouse handlers
''' are raised by name to simulate the title bar and control box. Clicks are passed answers for the
''' dialogs they open. Messages shown to the user pile up in Said, where the tests compare them as a
''' sequence.
''' </summary>
Public Class WindowTests
    Inherits UserTest

    <Fact>
    Sub Start_OpensTheMainWindowInItsTheme()
        OnUi(Sub()
                 Assert.Same(GM_Editor.My.MyProject.Forms.Form1, Main)
                 Assert.True(Main.Visible)
                 Assert.Equal("GM Editor - Untilted", Main.UbuntuTheme1.Text)
                 Assert.Equal(FormBorderStyle.None, Main.FormBorderStyle)
                 Assert.Equal("Settings", Main.UbuntuGroupBox1.Text)
                 ' Texts are compared in order, so each button sits at the same index as its
                 ' expected caption; this mapping identifies Gray5 as "Back to root" and Orange6,
                 ' Gray1 and Gray4 as Preview, Save and Backup.
                 Assert.Equal({"Extract", "Preview", "Save", "Backup", "Change", "Reimport", "Back to root", "New", "Save as...", "Open..."},
                              {Main.UbuntuButtonOrange3, Main.UbuntuButtonOrange6, Main.UbuntuButtonGray1, Main.UbuntuButtonGray4, Main.UbuntuButtonOrange4,
                               Main.UbuntuButtonOrange5, Main.UbuntuButtonGray5, Main.UbuntuButtonGray3, Main.UbuntuButtonOrange7, Main.UbuntuButtonGray2}.Select(Function(b) b.Text))
                 Assert.True(Main.UbuntuTextBox1.Visible And Main.UbuntuTextBox2.Visible And Main.ListBox1.Visible And Main.ListBox2.Visible)
                 Assert.False(Main.PictureBox1.Visible)
                 ' The "Back to root" button is disabled on a fresh start.
                 Assert.False(Main.UbuntuButtonGray5.Enabled)
             End Sub)
    End Sub

    <Fact>
    Sub Window_MovesByItsTitleBarAndItsControlBoxActsOnIt()
        OnUi(Sub()
                 Dim start As Point = Main.Location
                 ' The drag starts at (100,10) and ends at (130,25).
                 Raise(Main.UbuntuTheme1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 100, 10, 0))
                 Raise(Main.UbuntuTheme1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 130, 25, 0))
                 Raise(Main.UbuntuTheme1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 130, 25, 0))
                 ' The drag moves the form by (+30, +15).
                 Assert.Equal(New Point(start.X + 30, start.Y + 15), Main.Location)

                 ' With no window manager under Xvfb, the state asked for is only kept in the form, and the
                 ' window never reports itself maximized, so restoring is not seen here.
                 Dim asked As FieldInfo = GetType(Form).GetField("window_state", BindingFlags.NonPublic Or BindingFlags.Instance)
                 Dim box As GM_Editor.UbuntuControlBox = Main.UbuntuControlBox1
                 ' X offsets 31, 5 and 55 within the box select its maximize, minimize and close
                 ' areas.
                 Raise(box, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 31, 10, 0))
                 Assert.Equal(FormWindowState.Maximized, CType(asked.GetValue(Main), FormWindowState))
                 Raise(box, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 10, 0))
                 Assert.Equal(FormWindowState.Minimized, CType(asked.GetValue(Main), FormWindowState))

                 ' A second form is opened first, so the test can show that closing the main
                 ' window also disposes it.
                 Dim backups As GM_Editor.Form3 = GM_Editor.My.MyProject.Forms.Form3
                 backups.Show()
                 Raise(box, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 55, 10, 0))
                 Assert.True(Main.IsDisposed)
                 Assert.True(backups.IsDisposed)
             End Sub)
    End Sub

    <Fact>
    Sub Multiple_SwitchesTheRightListAndTheSingleEntryButtons()
        OnUi(Sub()
                 Click(Main.UbuntuCheckBox1)
                 Assert.True(Main.UbuntuCheckBox1.Checked)
                 Assert.Equal(SelectionMode.MultiExtended, Main.ListBox2.SelectionMode)
                 ' Multiple selection disables Preview, Save and Backup together; unchecking
                 ' restores one-item selection and re-enables them.
                 Assert.False(Main.UbuntuButtonOrange6.Enabled Or Main.UbuntuButtonGray1.Enabled Or Main.UbuntuButtonGray4.Enabled)
                 Click(Main.UbuntuCheckBox1)
                 Assert.Equal(SelectionMode.One, Main.ListBox2.SelectionMode)
                 Assert.True(Main.UbuntuButtonOrange6.Enabled And Main.UbuntuButtonGray1.Enabled And Main.UbuntuButtonGray4.Enabled)
             End Sub)
    End Sub

    <Fact>
    Sub PickDataFile_PutsTheChosenPathInItsField()
        OnUi(Sub()
                 Click(Main.UbuntuButtonOrange1, DataWin())
                 Assert.Equal(Path.Combine(Dir, "data.win"), Main.UbuntuTextBox1.Text)
                 ' A cancelled file dialog leaves the field and produces a single "Error."
                 ' message.
                 Click(Main.UbuntuButtonOrange1, "Cancel")
                 Assert.Equal({"Error."}, Said)
             End Sub)
    End Sub

    <Fact>
    Sub PickFolder_PutsTheChosenFolderInItsField()
        OnUi(Sub()
                 Main.FolderBrowserDialog1.SelectedPath = Out
                 ' The folder pick first shows "Select an empty folder." and then takes the
                 ' dialog's answer.
                 Click(Main.UbuntuButtonOrange2, "OK", "OK")
                 Assert.Equal({"Select an empty folder."}, Said)
                 Assert.Equal(Out, Main.UbuntuTextBox2.Text)
                 Click(Main.UbuntuButtonOrange2, "OK", "Cancel")
                 ' Said keeps earlier messages, so cancelling appends "Error." after the first
                 ' prompt.
                 Assert.Equal({"Select an empty folder.", "Error."}, Said)
             End Sub)
    End Sub

End Class
