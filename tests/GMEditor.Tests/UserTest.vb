<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs GM Editor as its users do: the main window is made by the program's own start
''' (My.MyApplication), controls are clicked, and the dialogs they open are answered.
''' </summary>
Public MustInherit Class UserTest
    Implements IDisposable

    Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    ''' <summary>Every test works in this folder, made anew for it.</summary>
    Protected ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "gmeditor-tests-" & Process.GetCurrentProcess().Id)
    Protected ReadOnly Out As String = Path.Combine(Dir, "out")
    Protected Main As GM_Editor.Form1
    ''' <summary>The texts of the message boxes shown since the last Click.</summary>
    Protected ReadOnly Said As New List(Of String)
    ReadOnly answers As New Queue(Of String)
    ReadOnly given As New Dictionary(Of Form, String)
    ReadOnly tries As New Dictionary(Of Form, Integer)
    Dim driver As Timer
    Shared ReadOnly jobs As New Concurrent.BlockingCollection(Of Action)

    ''' <summary>
    ''' Mono's Windows Forms keeps part of its state in the first thread that uses it, so all the
    ''' tests run on one thread, as the program's windows do.
    ''' </summary>
    Shared Sub New()
        Dim ui As New Threading.Thread(Sub()
                                           For Each job As Action In jobs.GetConsumingEnumerable()
                                               job()
                                           Next
                                       End Sub)
        ui.IsBackground = True
        ui.Start()
    End Sub

    Protected Shared Sub OnUi(ByVal work As Action)
        Dim failure As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Using done As New Threading.ManualResetEventSlim()
            jobs.Add(Sub()
                         Try
                             work()
                         Catch e As Exception
                             failure = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(e)
                         End Try
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Sub New()
        If Directory.Exists(Dir) Then Directory.Delete(Dir, True)
        Directory.CreateDirectory(Out)
        OnUi(Sub()
                 Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                 Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
                 driver = New Timer With {.Interval = 20}
                 AddHandler driver.Tick, AddressOf Answer
                 driver.Start()
                 Dim app As Object = GM_Editor.My.MyProject.Application
                 app.GetType().GetMethod("OnCreateMainForm", Hidden).Invoke(app, Nothing)
                 Main = GetType(ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", Hidden).GetValue(app)
                 ' The file dialogs open in the test's folder, not in the last one Mono remembers,
                 ' which may be gone.
                 For Each d In Main.GetType().GetFields(Hidden).Select(Function(x) x.GetValue(Main)).OfType(Of FileDialog)()
                     d.InitialDirectory = Dir
                 Next
                 Main.Show()
                 Application.DoEvents()
             End Sub)
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        OnUi(Sub()
                 driver.Dispose()
                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                     f.Close()
                 Next
             End Sub)
        Directory.Delete(Dir, True)
    End Sub

    ''' <summary>
    ''' Clicks c. Each dialog that opens takes the next answer: a button's text, or a path typed
    ''' into a file dialog, which is then accepted; a message box left without one gets OK.
    ''' </summary>
    Protected Sub Click(ByVal c As Control, ByVal ParamArray answer() As String)
        Said.Clear()
        given.Clear()
        Array.ForEach(answer, AddressOf answers.Enqueue)
        Raise(c, "OnClick", EventArgs.Empty)
    End Sub

    Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Assembly IsNot GetType(Form).Assembly OrElse Not f.Visible Then Continue For
            If Not given.ContainsKey(f) Then
                Dim text As FieldInfo = f.GetType().GetField("msgbox_text", Hidden)
                If text IsNot Nothing Then Said.Add(text.GetValue(f))
                given(f) = If(answers.Count > 0, answers.Dequeue(), "OK")
                tries(f) = 0
            End If
            ' A dialog is answered once it has settled, every tenth tick, as a file dialog may not take
            ' its answer at once, and a file dialog that never closes is cancelled, which fails the
            ' test instead of holding it. The click is posted, so that a dialog it opens is answered.
            tries(f) += 1
            If tries(f) Mod 10 <> 0 Then Continue For
            Dim a As String = If(tries(f) > 250, "Cancel", given(f))
            Dim button As IButtonControl = f.AcceptButton
            If a.Contains(Path.DirectorySeparatorChar) Then
                Descendants(f).OfType(Of ComboBox).First(Function(b) b.DropDownStyle = ComboBoxStyle.DropDown).Text = a
            Else
                button = Descendants(f).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = a)
            End If
            f.BeginInvoke(New Action(AddressOf button.PerformClick))
        Next
    End Sub

    Shared Function Descendants(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(k) Descendants(k).Concat({k}))
    End Function

    ''' <summary>Calls a control's protected event method, as the window system does.</summary>
    Protected Shared Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        c.GetType().GetMethod(method, Hidden).Invoke(c, {e})
    End Sub

    ''' <summary>Lets the program run until done is true.</summary>
    Protected Shared Sub Wait(ByVal done As Func(Of Boolean))
        Dim limit As Date = Date.Now.AddSeconds(30)
        Do Until done()
            Assert.True(Date.Now < limit, "timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Protected Shared Function Items(ByVal list As ListBox) As String()
        Return list.Items.Cast(Of String).OrderBy(Function(i) i).ToArray()
    End Function

    Protected Shared Function Bytes(ByVal s As String) As Byte()
        Return Text.Encoding.ASCII.GetBytes(s)
    End Function

    Protected Shared ReadOnly Textures()() As Byte = {Bytes("PNG texture zero"), Bytes("PNG texture one, longer")}
    Protected Shared ReadOnly Sounds()() As Byte = {Bytes("WAV sound zero"), Bytes("WAV sound one")}
    ''' <summary>Where the second texture's data starts in the data file.</summary>
    Protected Shared ReadOnly Texture1 As Integer = 56 + Textures(0).Length

    ''' <summary>
    ''' Writes Dir\data.win: FORM holding a GEN8 chunk, TXTR with Textures and AUDO with Sounds.
    ''' </summary>
    Protected Function DataWin() As String
        Dim m As New MemoryStream
        Dim w As New BinaryWriter(m)
        w.Write(Bytes("FORM....GEN8")) : w.Write(4) : w.Write(Bytes("gen8"))
        w.Write(Bytes("TXTR")) : w.Write(28 + Textures(0).Length + Textures(1).Length)
        w.Write(2) : w.Write(40) : w.Write(48) : w.Write(0) : w.Write(56) : w.Write(0) : w.Write(Texture1)
        w.Write(Textures(0)) : w.Write(Textures(1))
        Dim body As Integer = m.Position + 8
        w.Write(Bytes("AUDO")) : w.Write(20 + Sounds(0).Length + Sounds(1).Length)
        w.Write(2) : w.Write(body + 12) : w.Write(body + 16 + Sounds(0).Length)
        For Each s As Byte() In Sounds
            w.Write(s.Length) : w.Write(s)
        Next
        m.Position = 4 : w.Write(CInt(m.Length) - 8)
        File.WriteAllBytes(Path.Combine(Dir, "data.win"), m.ToArray())
        Return Path.Combine(Dir, "data.win")
    End Function

    ''' <summary>Extracts data into Out as a user does: both fields filled, Extract, Yes.</summary>
    Protected Sub Extract(ByVal data As String)
        Main.UbuntuTextBox1.Text = data
        Main.UbuntuTextBox2.Text = Out
        Click(Main.UbuntuButtonOrange3, "Yes")
        Wait(Function() Not Main.BackgroundWorker1.IsBusy)
    End Sub

    Protected Function Entry(ByVal name As String) As Byte()
        Return File.ReadAllBytes(Path.Combine(Out, name))
    End Function

End Class
