''' <summary>
''' Drives the DumpCapUI form through its buttons, check boxes and lists, and checks four things:
''' the dumpcap command line it builds, which fields each check box enables, the messages it refuses
''' with, and real dumpcap processes that start, write a capture file and stop. Every form action
''' runs inside Ui.Run. An answer is queued in Ui.Answers before each click that is expected to need
''' one, in the order the clicks come. Running and Ui.WaitFor poll for dumpcap outside Ui.Run, so
''' forms that must outlive one Ui.Run call are created and disposed by hand.
''' </summary>
Public Class CaptureTests

    Private Shared Function Running() As Boolean
        ' Matches any process named dumpcap, not only those these tests start, so a capture
        ' running from elsewhere also keeps it true.
        Return Process.GetProcessesByName("dumpcap").Length > 0
    End Function

    ''' <summary>A form with the capture file picked through its Browse button.</summary>
    Private Shared Function Window(capture As String) As Global.DumpCapUI.DumpCapUI
        Dim form = Ui.Window()
        ' The path is queued before the Browse click; CaptureFileBrowseSetsThePathOrThePlaceholder
        ' shows that DirPath then holds it, and Start refuses without it.
        Ui.Answers.Enqueue(capture)
        form.BrowseBtn.PerformClick()
        Return form
    End Function

    <Fact>
    Public Sub StartCaptureRunsDumpcapOnLoopback()
        Dim capture = Path.Combine(Ui.Temp, "start.pcap")
        Ui.Run(Sub()
                   Using form = Window(capture)
                       form.IntBx.Text = "lo"
                       ' With seconds as the unit and StopCapBx4 left at its starting value, the
                       ' expected command ends the capture after one second (-a duration:1), so
                       ' dumpcap can finish by itself for the wait after the form closes.
                       Ui.Click(form.StopCapChk4)
                       form.StopCapTimeBx.SelectedItem = "second(s)"
                       ' Yes is the answer that lets the capture run; the tests that answer No see
                       ' the command but start nothing.
                       Ui.Answers.Enqueue("Yes")
                       form.StartBtn.PerformClick()
                       Dim command = "dumpcap -i lo -a duration:1 -w """ & capture & """"
                       ' The command is the only text in Ui.Shown, and the same text is on the
                       ' clipboard.
                       Assert.Equal({command}, Ui.Shown)
                       Assert.Equal(command, Clipboard.GetText())
                       ' CapCom wraps the command for /K: echo off first, then two blank lines and
                       ' Capture Stopped once dumpcap ends, then pause and exit; there is no space
                       ' between the command and the & after it.
                       Assert.Equal(" /K echo off & " & command & "& echo. & echo. & echo Capture Stopped & pause & exit", form.CapCom)
                   End Using
               End Sub)
        ' Passes only once no dumpcap process is left and the file has bytes in it, so the
        ' one-second stop must have happened.
        Assert.True(Ui.WaitFor(Function() Not Running() AndAlso File.Exists(capture) AndAlso New FileInfo(capture).Length > 0))
    End Sub

    <Fact>
    Public Sub CommandFollowsTheOptions()
        Ui.Run(Sub()
                   Using form = Window("/tmp/x.pcap")
                       ' Answering No shows the command without running it, so the last shown text
                       ' is the command for the current options.
                       Dim command = Function()
                                         Ui.Answers.Enqueue("No")
                                         form.StartBtn.PerformClick()
                                         Return Ui.Shown.Last()
                                     End Function
                       ' Each ;-separated interface becomes its own -i, in the order typed.
                       form.IntBx.Text = "lo;any"
                       Ui.Click(form.PromChk)
                       Ui.Click(form.NgChk)
                       form.FilterBx.Text = "tcp port 80"
                       ' Order in the expected line: interfaces, -p from PromChk, -P from NgChk,
                       ' -w with the quoted file, and the filter last as a quoted -f.
                       Assert.Equal("dumpcap -i lo -i any -p -P -w ""/tmp/x.pcap"" -f ""tcp port 80""", command())
                       ' A second click clears both options, and an empty filter drops -f
                       ' altogether.
                       Ui.Click(form.PromChk)
                       Ui.Click(form.NgChk)
                       form.FilterBx.Text = ""
                       form.BuffBx.Value = 2
                       Ui.Click(form.PktSizeChk)
                       form.PktSizeBx.Value = 128
                       Ui.Click(form.MFileChk)
                       Ui.Click(form.RBuffFileChk)
                       form.RBuffFileBx.Value = 3
                       Ui.Click(form.StopCapChk1)
                       form.StopCapBx1.Value = 10
                       Ui.Click(form.StopCapChk2)
                       form.StopCapBx2.Value = 4
                       ' Ring-buffer options need MFileChk first. Expected order: -s snap length,
                       ' -B buffer, -b files, -c count, -a files, then -w; there is no -f now that
                       ' the filter is empty.
                       Assert.Equal("dumpcap -i lo -i any -s 128 -B 2 -b files:3 -c 10 -a files:4 -w ""/tmp/x.pcap""", command())
                       Ui.Click(form.RBuffSizeChk)
                       Ui.Click(form.StopCapChk3)
                       Ui.Click(form.RBuffTimeChk)
                       Ui.Click(form.StopCapChk4)
                       form.RBuffSizeBx.Value = 5
                       form.StopCapBx3.Value = 5
                       ' Each unit is paired with its factor in kilobytes; with both boxes at 5,
                       ' kilobyte gives 5, megabyte gives 5120 and gigabyte gives 5 × 1048576 =
                       ' 5242880.
                       For Each unit In {"kilobyte(s):1", "megabyte(s):1024", "gigabyte(s):1048576"}
                           form.RBuffSizeBx2.SelectedItem = unit.Split(":"c)(0)
                           form.StopCapSizeBx.SelectedItem = unit.Split(":"c)(0)
                           Dim size = 5 * CInt(unit.Split(":"c)(1))
                           Assert.Contains(" -b filesize:" & size & " ", command())
                           ' Reads the same shown command again rather than clicking Start a
                           ' second time.
                           Assert.Contains(" -a filesize:" & size & " ", Ui.Shown.Last())
                       Next
                       ' Units are paired with their seconds, and the expected value is the factor
                       ' alone, so both time boxes are expected to start at 1, as in the
                       ' one-second capture; for example, hour gives duration:3600.
                       For Each unit In {"second(s):1", "minute(s):60", "hour(s):3600", "day(s):86400"}
                           form.RBuffTimeBx2.SelectedItem = unit.Split(":"c)(0)
                           form.StopCapTimeBx.SelectedItem = unit.Split(":"c)(0)
                           Dim time = CInt(unit.Split(":"c)(1))
                           Assert.Contains(" -b duration:" & time & " ", command())
                           Assert.Contains(" -a duration:" & time & " ", Ui.Shown.Last())
                       Next
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub OptionBoxesMakeTheirFieldsUsable()
        Ui.Run(Sub()
                   Using form = Ui.Window()
                       ' The ring-buffer check boxes stay disabled until MFileChk is checked, and
                       ' are disabled again when it is cleared.
                       Dim rings = {form.RBuffFileChk, form.RBuffSizeChk, form.RBuffTimeChk}
                       Assert.All(rings, Sub(box) Assert.False(box.Enabled))
                       Ui.Click(form.MFileChk)
                       Assert.All(rings, Sub(box) Assert.True(box.Enabled))
                       ' Each check box against the fields it must enable when checked and disable
                       ' when cleared; the size and time pairs include their unit lists.
                       Dim fields As New Dictionary(Of CheckBox, Control()) From {
                           {form.PktSizeChk, {form.PktSizeBx}},
                           {form.RBuffFileChk, {form.RBuffFileBx}},
                           {form.RBuffSizeChk, {form.RBuffSizeBx, form.RBuffSizeBx2}},
                           {form.RBuffTimeChk, {form.RBuffTimeBx, form.RBuffTimeBx2}},
                           {form.StopCapChk1, {form.StopCapBx1}},
                           {form.StopCapChk2, {form.StopCapBx2}},
                           {form.StopCapChk3, {form.StopCapBx3, form.StopCapSizeBx}},
                           {form.StopCapChk4, {form.StopCapBx4, form.StopCapTimeBx}}}
                       For Each box In fields
                           Ui.Click(box.Key)
                           ' The field name is the failure message, naming which control did not
                           ' follow its box.
                           Assert.All(box.Value, Sub(field) Assert.True(field.Enabled, field.Name))
                           Ui.Click(box.Key)
                           Assert.All(box.Value, Sub(field) Assert.False(field.Enabled, field.Name))
                       Next
                       Ui.Click(form.MFileChk)
                       Assert.All(rings, Sub(box) Assert.False(box.Enabled))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub CaptureFileBrowseSetsThePathOrThePlaceholder()
        Ui.Run(Sub()
                   Using form = Window("/tmp/y.pcap")
                       Assert.Equal("/tmp/y.pcap", form.DirPath.Text)
                       ' Cancelling the picker replaces the earlier path with the placeholder
                       ' rather than keeping it.
                       Ui.Answers.Enqueue("Cancel")
                       form.BrowseBtn.PerformClick()
                       Assert.Equal("Click browse to select capture file", form.DirPath.Text)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub StartCaptureRefusesAndNoStartsNothing()
        ' Nothing below may start a console, so no file may appear at this log path.
        Dim log = Ui.ConsoleLog()
        Ui.Run(Sub()
                   Using form = Ui.Window()
                       Ui.Answers.Enqueue("OK")
                       form.StartBtn.PerformClick()
                       ' With no capture file chosen, Start shows only this message.
                       Assert.Equal({"Click browse to select capture file."}, Ui.Shown)
                   End Using
                   Using form = Window("/tmp/x.pcap")
                       Ui.Answers.Enqueue("No")
                       form.StartBtn.PerformClick()
                   End Using
                   ' A form given a dumpcap path that does not exist refuses with this message.
                   Using form = Ui.Window("/opt/none/dumpcap")
                       Ui.Answers.Enqueue("/tmp/x.pcap")
                       form.BrowseBtn.PerformClick()
                       Ui.Answers.Enqueue("OK")
                       form.StartBtn.PerformClick()
                       Assert.Equal("dumpcap.exe not found, please relocate before attempting execution.", Ui.Shown.Last())
                   End Using
               End Sub)
        ' Gives any console started by mistake time to write its log before the check.
        Threading.Thread.Sleep(1000)
        Assert.False(File.Exists(log))
    End Sub

    <Fact>
    Public Sub StopCaptureEndsARunningCapture()
        Dim capture = Path.Combine(Ui.Temp, "stop.pcap")
        ' Declared outside Ui.Run and disposed by hand because the form must stay open while
        ' dumpcap runs between the Ui.Run calls.
        Dim form As Global.DumpCapUI.DumpCapUI = Nothing
        Ui.Run(Sub()
                   form = Window(capture)
                   form.IntBx.Text = "lo"
                   ' No stop condition is set, so dumpcap keeps running until StopBtn is clicked.
                   Ui.Answers.Enqueue("Yes")
                   form.StartBtn.PerformClick()
               End Sub)
        Assert.True(Ui.WaitFor(AddressOf Running))
        Ui.Run(Sub() form.StopBtn.PerformClick())
        Assert.True(Ui.WaitFor(Function() Not Running()))
        Ui.Run(Sub() form.Dispose())
        ' Only the file's existence is checked here, not its size.
        Assert.True(File.Exists(capture))
    End Sub

    <Fact>
    Public Sub DumpcapButtonsShowItsAnswersInTheConsole()
        Dim form As Global.DumpCapUI.DumpCapUI = Nothing
        Dim log = Ui.ConsoleLog()
        Ui.Run(Sub()
                   form = Ui.Window()
                   form.IntBtn.PerformClick()
               End Sub)
        ' Press any key marks the end of the output; ". lo" is the loopback entry in the interface
        ' list.
        Assert.True(Ui.WaitFor(Function() Ui.Text(log).Contains("Press any key")), Ui.Text(log))
        Assert.Contains(". lo", Ui.Text(log))
        ' A fresh log path for each button, so each wait sees only that button's output.
        log = Ui.ConsoleLog()
        Ui.Run(Sub() form.DumpCapVerBtn.PerformClick())
        Assert.True(Ui.WaitFor(Function() Ui.Text(log).Contains("Dumpcap")), Ui.Text(log))
        log = Ui.ConsoleLog()
        Ui.Run(Sub() form.StatBtn.PerformClick())
        ' The statistics are expected to contain a line starting with lo and a tab; this run
        ' leaves dumpcap running, hence StopBtn and the wait for no process.
        Assert.True(Ui.WaitFor(Function() Ui.Text(log).Contains("lo" & vbTab)), Ui.Text(log))
        Ui.Run(Sub() form.StopBtn.PerformClick())
        Assert.True(Ui.WaitFor(Function() Not Running()))
        Ui.Run(Sub() form.Dispose())
    End Sub

End Class
