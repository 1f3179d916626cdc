<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test goes through Ui.Run, so each window is made on the one UI thread. Ui.Run clears Shown
''' first and fails if any queued answer is left unused. The tests share the ini file and the answer
''' queue, which is why the assembly attribute turns off parallel runs.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Ui.Window writes the ini to this same path. XDG_CONFIG_HOME points at Ui.Temp, so the
    ''' program's settings stay inside the test run's folder.
    ''' </summary>
    Private ReadOnly Ini As String = Path.Combine(Ui.Temp, "DumpCapUI", "DumpCapUI.ini")

    <Fact>
    Public Sub OwnStartMakesTheMainWindowWithItsTabs()
        Ui.Run(Sub()
                   Dim app As New Global.DumpCapUI.My.MyApplication()
                   Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                   ' OnCreateMainForm and MainForm are non-public, so they are reached by
                   ' reflection. This builds the main form as a normal start would, but without a
                   ' message loop.
                   app.GetType().GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
                   Using form = CType(app.GetType().GetProperty("MainForm", flags).GetValue(app), Global.DumpCapUI.DumpCapUI)
                       Assert.Equal({"Capture", "Schedule"}, form.TabControl1.TabPages.Cast(Of TabPage)().Select(Function(page) page.Text))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub StartCommandKeepsTheWindowOpenUntilEnded()
        ' Making one window first runs Ui.Start, which sets PATH and XDG_CONFIG_HOME, and writes
        ' the ini. The child process inherits both settings, so it finds dumpcap's location
        ' already saved.
        Ui.Run(Sub() Ui.Window().Dispose())
        Dim start As New ProcessStartInfo("mono", "src/bin/Debug/net48/DumpCapUI.exe") With {.UseShellExecute = False, .RedirectStandardError = True, .WorkingDirectory = Ui.Root}
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Using program = Process.Start(start)
            Dim search As New ProcessStartInfo("xdotool", "search --name ""DumpCapUI  v1.3""") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            ' xdotool is polled every 100 ms for up to 20 seconds. Any output means a window with
            ' this exact title exists.
            Dim shown = Ui.WaitFor(Function() Process.Start(search).StandardOutput.ReadToEnd() <> "")
            ' The program must still be running after its window appears. Kill keeps it from
            ' outliving the test.
            Dim running = Not program.HasExited
            If running Then program.Kill()
            ' The program's standard error becomes the failure message.
            Assert.True(shown And running, program.StandardError.ReadToEnd())
        End Using
    End Sub

    <Fact>
    Public Sub FirstRunAsksForDumpcapThenReadsTheIni()
        ' With no ini, the form treats this as a first run.
        File.Delete(Ini)
        Ui.Run(Sub()
                   ' Answers go in order: the first message box, the file dialog (cancelled), then
                   ' the box checked as Shown(1).
                   Ui.Answers.Enqueue("OK")
                   Ui.Answers.Enqueue("Cancel")
                   Ui.Answers.Enqueue("OK")
                   Using form As New Global.DumpCapUI.DumpCapUI()
                       form.Show()
                       Assert.Equal("Invalid executable, please select dumpcap.exe.", Ui.Shown(1))
                       Assert.Equal("Click browse to locate dumpcap", form.DCLocLbl.Text)
                   End Using
                   ' A cancelled pick writes no ini.
                   Assert.False(File.Exists(Ini))
                   Ui.Answers.Enqueue("OK")
                   Ui.Answers.Enqueue("/usr/bin/dumpcap")
                   Using form As New Global.DumpCapUI.DumpCapUI()
                       form.Show()
                       Assert.Equal("/usr/bin/dumpcap", form.DCLocLbl.Text)
                   End Using
                   ' The ini holds the folder on one line, then the full path.
                   Assert.Equal({"/usr/bin", "/usr/bin/dumpcap"}, File.ReadAllLines(Ini))
                   Using form As New Global.DumpCapUI.DumpCapUI()
                       form.Show()
                       Assert.Equal("/usr/bin/dumpcap", form.DCLocLbl.Text)
                   End Using
                   ' The third form reads the ini and shows no box. That leaves two boxes from the
                   ' first form and one from the second.
                   Assert.Equal(3, Ui.Shown.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub DumpcapLocationBrowsePicksAndSaves()
        Ui.Run(Sub()
                   Using form = Ui.Window("/opt/dumpcap")
                       Ui.Answers.Enqueue("/usr/bin/dumpcap")
                       form.DCLocBtn.PerformClick()
                       Assert.Equal("/usr/bin/dumpcap", form.DCLocLbl.Text)
                       Assert.Equal({"/usr/bin", "/usr/bin/dumpcap"}, File.ReadAllLines(Ini))
                       ' Cancel closes the file dialog, and OK answers the warning that follows.
                       Ui.Answers.Enqueue("Cancel")
                       Ui.Answers.Enqueue("OK")
                       form.DCLocBtn.PerformClick()
                       Assert.Equal({"Invalid executable, please select dumpcap.exe."}, Ui.Shown)
                       Assert.Equal("Click browse to locate dumpcap", form.DCLocLbl.Text)
                       ' A cancelled browse resets the label but leaves the saved ini as it was.
                       Assert.Equal({"/usr/bin", "/usr/bin/dumpcap"}, File.ReadAllLines(Ini))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutBoxShowsTheProgramAndClosesOnOK()
        Ui.Run(Sub()
                   Using form = Ui.Window()
                       form.AboutBtn.PerformClick()
                       ' Single fails unless exactly one About box is open.
                       Dim about = Application.OpenForms.OfType(Of Global.DumpCapUI.AboutBx)().Single()
                       Assert.Equal("About DumpCapUI", about.Text)
                       Assert.Equal("DumpCapUI", about.LabelProductName.Text)
                       Assert.Equal("Version 1.3.0.0", about.LabelVersion.Text)
                       Assert.StartsWith("Copyright", about.LabelCopyright.Text)
                       about.OKButton.PerformClick()
                       ' Clicking OK disposes the box, not just hides it.
                       Assert.True(about.IsDisposed)
                   End Using
               End Sub)
    End Sub

End Class
