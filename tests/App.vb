Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts EvsaTra once, through its own start (My.MyApplication, main form a0), on a thread of its own,
''' and runs test code on that thread, where the program's default form instances live.
''' Modal windows that open meanwhile (message boxes, dialogs) are handed to the answers given, in turn;
''' a message box with no answer left is closed with its first button and its text kept in Messages.
''' </summary>
Public Module App
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Home As String = Path.Combine(Path.GetTempPath(), "evsatra-tests-" & Process.GetCurrentProcess().Id)
    Private mainForm As Form
    ' A window of the program's thread, made by the harness, through which code is sent to that thread.
    Private marshal As Control
    ' Set once the program's thread answered nothing within a Run's time: later tests then fail at once.
    Private stuck As String

    Friend ReadOnly Property Forms As EvsaTra.My.MyProject.MyForms
        Get
            Return EvsaTra.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The program's folder, where the build puts the stand-ins of stubs/.</summary>
    Public ReadOnly Property ProgramFolder As String
        Get
            Return Path.GetDirectoryName(GetType(EvsaTra.a0).Assembly.Location)
        End Get
    End Property

    Public Sub Start()
        If mainForm IsNot Nothing Then Exit Sub
        Directory.CreateDirectory(Home)
        ' %APPDATA% of the program is $XDG_CONFIG_HOME under Mono: one fresh folder per test run.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Home, "config"))
        Environment.SetEnvironmentVariable("MONO_IOMAP", "all")
        ' The maker's server (a0's setting EVSATRA_SERVER): a port of this machine where nothing listens,
        ' reached with no proxy that the machine may name.
        Environment.SetEnvironmentVariable("EVSATRA_SERVER", "http://127.0.0.1:" & FreePort())
        Environment.SetEnvironmentVariable("no_proxy", "127.0.0.1,localhost")
        Dim t As New Thread(Sub() AppDomain.CurrentDomain.ExecuteAssemblyByName("EvsaTra"))
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        For i = 1 To 300
            If Application.OpenForms.Count > 0 AndAlso Application.OpenForms(0).IsHandleCreated Then mainForm = Application.OpenForms(0) : Exit For
            Thread.Sleep(100)
        Next
        If mainForm Is Nothing Then
            stuck = "the program showed no window in 30 s; child processes: " & ChildProcesses()
            Throw New TimeoutException(stuck)
        End If
        Thread.Sleep(500)
        marshal = Ask(mainForm, New Func(Of Control)(Function()
                                                         Dim c As New Control()
                                                         c.CreateControl()
                                                         Return c
                                                     End Function), Now.AddSeconds(60))
    End Sub

    ''' <summary>Calls f on the program's thread and waits for it until the limit at most.</summary>
    Private Function Ask(Of T)(through As Control, f As Func(Of T), limit As DateTime) As T
        Dim asked = through.BeginInvoke(f)
        If Not asked.AsyncWaitHandle.WaitOne(If(limit > Now, limit - Now, TimeSpan.Zero)) Then
            stuck = "the program's thread answers nothing; its child processes: " & ChildProcesses()
            Throw New TimeoutException(stuck)
        End If
        Return DirectCast(through.EndInvoke(asked), T)
    End Function

    ''' <summary>The command lines of the processes that this test run started, from /proc.</summary>
    Private Function ChildProcesses() As String
        Dim found As New List(Of String), thisRun = CStr(Process.GetCurrentProcess().Id)
        For Each d In Directory.GetDirectories("/proc")
            Try
                Dim stat = File.ReadAllText(Path.Combine(d, "stat"))
                If stat.Substring(stat.LastIndexOf(")"c) + 2).Split(" "c)(1) = thisRun Then
                    found.Add(File.ReadAllText(Path.Combine(d, "cmdline")).Replace(vbNullChar, " ").Trim())
                End If
            Catch
            End Try
        Next
        Return String.Join("; ", found)
    End Function

    ''' <summary>Runs the action on the program's thread; modal windows go to the answers in turn.</summary>
    Public Sub Run(action As Action, ParamArray answers() As Func(Of Form, Boolean))
        If stuck IsNot Nothing Then Throw New TimeoutException("since an earlier test, " & stuck)
        Start()
        Dim done As Exception = Nothing, finished As Boolean = False
        marshal.BeginInvoke(New Action(Sub()
                                            Try
                                                action()
                                            Catch ex As Exception
                                                done = ex
                                            End Try
                                            finished = True
                                        End Sub))
        ' The modal windows answered, with when and how: one still open two seconds after its answer
        ' (sent before its modal loop began) is answered again the same way.
        Dim seen As New Dictionary(Of Form, Tuple(Of DateTime, Func(Of Form, Boolean))), nextAnswer As Integer = 0
        Dim limit As DateTime = Now.AddSeconds(60)
        Do Until finished
            Thread.Sleep(50)
            If Now > limit Then
                stuck = "the program's thread did not come back; open: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).Select(Function(f) f.GetType().Name & If(f.Modal, "(modal)", "") & " " & f.Text)) & "; child processes: " & ChildProcesses()
                Throw New TimeoutException(stuck)
            End If
            Dim modal As Form = Nothing
            Try
                modal = Ask(marshal, New Func(Of Form)(Function() FindModal(seen)), limit)
            Catch ex As Exception When stuck Is Nothing
            End Try
            If modal Is Nothing Then Continue Do
            Dim answer As Func(Of Form, Boolean) = Nothing
            If seen.ContainsKey(modal) Then
                answer = seen(modal).Item2
            ElseIf nextAnswer <= UBound(answers) Then
                answer = answers(nextAnswer) : nextAnswer += 1
            End If
            seen(modal) = Tuple.Create(Now, answer)
            Thread.Sleep(100)
            marshal.BeginInvoke(New Action(Sub() HandleModal(modal, answer)))
        Loop
        If done IsNot Nothing Then Throw New Exception("on the program's thread: " & done.Message, done)
    End Sub

    Public Function Run(Of T)(f As Func(Of T), ParamArray answers() As Func(Of Form, Boolean)) As T
        Dim result As T
        Run(Sub() result = f(), answers)
        Return result
    End Function

    Private Function FindModal(seen As Dictionary(Of Form, Tuple(Of DateTime, Func(Of Form, Boolean)))) As Form
        ' A dialog shown again (Mono reuses a file dialog's form) counts as new once it was closed.
        For Each f In seen.Keys.Where(Function(x) Not x.Visible).ToList()
            seen.Remove(f)
        Next
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso f.Modal AndAlso (Not seen.ContainsKey(f) OrElse Now > seen(f).Item1.AddSeconds(2)) Then Return f
        Next
        Return Nothing
    End Function

    Private Sub HandleModal(f As Form, answer As Func(Of Form, Boolean))
        If answer IsNot Nothing Then
            answer(f)
        ElseIf IsMessageBox(f) Then
            Press(DialogResult.None)(f)
        Else
            f.DialogResult = DialogResult.Cancel
        End If
    End Sub

    Public Function IsMessageBox(f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function

    ''' <summary>An answer to a message box: keep its text, close it with the result (None: its first button).</summary>
    Public Function Press(result As DialogResult) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   Assert.True(IsMessageBox(f), "expected a message box, got " & f.Name)
                   Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                   If result = DialogResult.None Then
                       Select Case CType(f.GetType().GetField("msgbox_buttons", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), MessageBoxButtons)
                           Case MessageBoxButtons.YesNo, MessageBoxButtons.YesNoCancel : result = DialogResult.Yes
                           Case MessageBoxButtons.AbortRetryIgnore : result = DialogResult.Abort
                           Case MessageBoxButtons.RetryCancel : result = DialogResult.Retry
                           Case Else : result = DialogResult.OK
                       End Select
                   End If
                   f.DialogResult = result
                   Return True
               End Function
    End Function

    ''' <summary>An answer to a dialog: let the test fill it, then close it with the result.</summary>
    Public Function Fill(Of TForm As Form)(filler As Action(Of TForm), Optional result As DialogResult = DialogResult.OK) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   filler(DirectCast(f, TForm))
                   If f.Visible Then f.DialogResult = result
                   Return True
               End Function
    End Function

    ''' <summary>An answer to a file dialog: its file name becomes the path, then OK.</summary>
    Public Function ChooseFile(dialog As Func(Of FileDialog), path As String) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   dialog().FileName = path
                   f.DialogResult = DialogResult.OK
                   Return True
               End Function
    End Function

    ''' <summary>An answer to the population box's range dialog: variable v from lo to hi ("" leaves a side open).</summary>
    Public Function RangeOf(v As String, lo As String, hi As String) As Func(Of Form, Boolean)
        Return Fill(Of EvsaTra.cond_range)(Sub(c)
                                               c.cbxvar.SelectedIndex = c.cbxvar.FindString(v & ":")
                                               c.txtmin.Text = lo : c.txtmax.Text = hi
                                               c.OK_Button.PerformClick()
                                           End Sub)
    End Function

    ''' <summary>The control of that name on the form, at any depth.</summary>
    Public Function Find(f As Control, name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    ''' <summary>The controls of p, at any depth.</summary>
    Public Function AllControls(p As Control) As IEnumerable(Of Control)
        Return p.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ''' <summary>A row dragged out of one of the form's own lists (its ItemDrag sets dragVarToTable to -1) and
    ''' dropped on each combo of the form that takes drops leaves that combo as it was.</summary>
    Public Sub DropOwnRowOnCombos(f As Control)
        For Each cb In AllControls(f).OfType(Of ComboBox).Where(Function(x) x.AllowDrop)
            Dim before = cb.Name & "=" & cb.Text
            Forms.MainFrame.dragVarToTable = -1
            Raise(cb, "OnDragDrop", New DragEventArgs(Nothing, 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move))
            Assert.Equal(before, cb.Name & "=" & cb.Text)
        Next
    End Sub

    ''' <summary>Raises a control's event through its protected On... method, as the user's action would.</summary>
    Public Sub Raise(ctl As Control, onEvent As String, e As EventArgs)
        GetType(Control).GetMethod(onEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, {e})
    End Sub

    ''' <summary>The context menu a right click showed (Mono keeps every ToolStrip in ToolStripManager.toolstrips).</summary>
    Public Function ShownMenu() As ContextMenuStrip
        Dim l = DirectCast(GetType(ToolStripManager).GetField("toolstrips", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), List(Of WeakReference))
        Return l.Select(Function(w) TryCast(w.Target, ContextMenuStrip)).LastOrDefault(Function(m) m IsNot Nothing AndAlso m.Visible)
    End Function

    ''' <summary>Right-clicks the control and clicks the named item of the menu that opens.</summary>
    Public Sub ClickMenu(target As Control, item As String)
        Raise(target, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        Dim m = ShownMenu()
        If m Is Nothing Then Throw New Exception("no menu opened")
        m.Close()
        m.Items.Cast(Of ToolStripItem).First(Function(x) x.Text.Trim = item).PerformClick()
    End Sub

    ''' <summary>Behind the licence gate, as a0.btnstart_Click leads after a0.chkSAS chose PC SAS with the SAS stand-in.</summary>
    Public Sub EnterWithPcSas()
        Run(Sub()
                Forms.a0.runpcsas = True
                Forms.a0.rununixsas = False
                Forms.a0.sasexename = Path.Combine(ProgramFolder, "SAS.exe")
                Forms.a0.Hide()
                Forms.MainFrame.Show()
                Forms.MainFrame.formload(0)
            End Sub)
    End Sub

    ''' <summary>A port of this machine where nothing listens now.</summary>
    Public Function FreePort() As Integer
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
    End Function

    ''' <summary>A new folder under the test run's home.</summary>
    Public Function NewFolder(name As String) As String
        Dim p = Path.Combine(Home, name & "-" & Guid.NewGuid().ToString("N").Substring(0, 6))
        Directory.CreateDirectory(p)
        Return p
    End Function
End Module
