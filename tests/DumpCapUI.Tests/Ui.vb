''' <summary>
''' Runs all window work of the test run on one UI thread, and answers the modal message boxes
''' and file dialogs from that thread while they are open, as a person would.
''' </summary>
Friend Module Ui

    ''' <summary>The test run's own temporary folder; it is also the application-data folder.</summary>
    Public ReadOnly Temp As String = Path.Combine(Path.GetTempPath(), "dumpcapui-tests-" & Process.GetCurrentProcess().Id)
    ''' <summary>Answers for the coming dialogs, in order: Yes, No, OK, Cancel, or a file path to pick.</summary>
    Public ReadOnly Answers As New Queue(Of String)
    ''' <summary>The text of each message box shown during the last Run.</summary>
    Public ReadOnly Shown As New List(Of String)
    ''' <summary>The project's root, where README's start command runs.</summary>
    Public Root As String = AppDomain.CurrentDomain.BaseDirectory
    Private Worker As Control
    Private Answering As Boolean

    ''' <summary>Starts the UI thread, once; a Sub New would hold the module's lock it needs.</summary>
    Private Sub Start()
        Do Until Directory.Exists(Path.Combine(Root, "stubs"))
            Root = Path.GetDirectoryName(Root.TrimEnd("/"c))
        Loop
        Directory.CreateDirectory(Temp)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Temp)
        Environment.SetEnvironmentVariable("PATH", Path.Combine(Root, "stubs") & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim ready As New Threading.ManualResetEvent(False)
        Dim thread As New Threading.Thread(
            Sub()
                Worker = New Control()
                Dim made = Worker.Handle
                Dim timer As New Timer With {.Interval = 50}
                AddHandler timer.Tick, AddressOf Answer
                timer.Start()
                ready.Set()
                Application.Run()
            End Sub)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>Runs the action on the UI thread; every queued answer must have been used.</summary>
    Public Sub Run(action As Action)
        Dim failure As Exception = Nothing
        If Worker Is Nothing Then Start()
        Shown.Clear()
        Worker.Invoke(Sub()
                          Try
                              action()
                          Catch ex As Exception
                              failure = ex
                          End Try
                      End Sub)
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Dim unused = Answers.Count
        Answers.Clear()
        Assert.True(unused = 0, unused & " dialog answer(s) not used")
    End Sub

    ''' <summary>A new main window, shown, with dumpcap's location saved in the ini as the program saves it.</summary>
    Public Function Window(Optional dumpcap As String = "/usr/bin/dumpcap") As Global.DumpCapUI.DumpCapUI
        Directory.CreateDirectory(Path.Combine(Temp, "DumpCapUI"))
        File.WriteAllText(Path.Combine(Temp, "DumpCapUI", "DumpCapUI.ini"), Path.GetDirectoryName(dumpcap) & Environment.NewLine & dumpcap)
        Dim form As New Global.DumpCapUI.DumpCapUI()
        form.Show()
        Return form
    End Function

    ''' <summary>Clicks the control as a person does: its OnClick, which also toggles a check box or radio button.</summary>
    Public Sub Click(control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>A new file that the cmd stand-in appends what its console shows to.</summary>
    Public Function ConsoleLog() As String
        Dim log = Path.Combine(Temp, Guid.NewGuid().ToString() & ".log")
        Environment.SetEnvironmentVariable("CMD_LOG", log)
        Return log
    End Function

    ''' <summary>What the file holds so far; nothing where it is not there.</summary>
    Public Function Text(file As String) As String
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), "")
    End Function

    ''' <summary>Waits up to the given seconds for the condition, away from the UI thread.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 20) As Boolean
        Dim deadline = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > deadline Then Return False
            Threading.Thread.Sleep(100)
        Loop
        Return True
    End Function

    Private Sub Answer(sender As Object, e As EventArgs)
        If Answering Then Return
        Answering = True
        For Each form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso {"MessageBoxForm", "DialogForm"}.Contains(f.GetType().Name)).ToList()
            Dim reply = If(Answers.Count > 0, Answers.Dequeue(), "Cancel")
            If form.GetType().Name = "MessageBoxForm" Then
                Shown.Add(CStr(Field(form, "msgbox_text")))
                form.DialogResult = CType([Enum].Parse(GetType(DialogResult), If(reply = "Cancel", "OK", reply)), DialogResult)
            ElseIf form.GetType().Name = "DialogForm" Then
                Dim dialog = Field(form, "owner")
                If reply = "Cancel" Then
                    CType(Field(dialog, "cancelButton"), Button).PerformClick()
                Else
                    CType(Field(dialog, "fileNameComboBox"), ComboBox).Text = reply
                    CType(Field(dialog, "openSaveButton"), Button).PerformClick()
                End If
            End If
        Next
        Answering = False
    End Sub

    Private Function Field(target As Object, name As String) As Object
        Dim type = target.GetType()
        Do Until type.GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) IsNot Nothing
            type = type.BaseType
        Loop
        Return type.GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(target)
    End Function

End Module
