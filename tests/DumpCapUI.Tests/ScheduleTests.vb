''' <summary>
''' Creates, lists and deletes scheduled capture tasks through the Schedule tab, and checks both the
''' schtasks command the form shows and the task each run leaves behind. The constructor points
''' SCHTASKS_DIR at a tasks folder under Ui.Temp and empties it. Task reads the file kept there for
''' a task as named fields, or gives Nothing when there is no such task. Window sets a fixed
''' interface, date and time so every expected command and field is known. Create and the tests poll
''' with Ui.WaitFor, since tasks appear only after the click returns.
''' </summary>
Public Class ScheduleTests

    ''' <summary>
    ''' Task reads every task from here, one file per task, named after the task.
    ''' </summary>
    Private ReadOnly Tasks As String = Path.Combine(Ui.Temp, "tasks")

    Public Sub New()
        ' The folder is removed so that tasks from earlier tests cannot satisfy a wait or the file
        ' count in CreateRefusesWithoutWhatItNeeds.
        Environment.SetEnvironmentVariable("SCHTASKS_DIR", Tasks)
        If Directory.Exists(Tasks) Then Directory.Delete(Tasks, True)
    End Sub

    ''' <summary>The fields the schtasks stand-in keeps for the task; nothing where there is no such task.</summary>
    Private Function Task(name As String) As Dictionary(Of String, String)
        Dim file = Path.Combine(Tasks, name)
        If Not IO.File.Exists(file) Then Return Nothing
        ' The key is the text before the first colon and the value is the text after the first
        ' colon-space: "Start Time: 13:05:09" gives the key Start Time and the value 13:05:09. A
        ' key repeated in the file would make ToDictionary throw.
        Return IO.File.ReadAllLines(file).ToDictionary(Function(line) line.Split(":"c)(0), Function(line) line.Substring(line.IndexOf(": ") + 2))
    End Function

    ''' <summary>A window on the Schedule tab, with the capture file picked through its Browse button unless told not to.</summary>
    Private Shared Function Window(Optional capture As String = "/tmp/s.pcap") As Global.DumpCapUI.DumpCapUI
        Dim form = Ui.Window()
        ' An empty capture skips Browse, leaving the form without a file so that refusal can be
        ' tested.
        If capture <> "" Then
            Ui.Answers.Enqueue(capture)
            form.BrowseBtn.PerformClick()
        End If
        form.IntBx.Text = "lo"
        form.TabControl1.SelectedTab = form.TabPage2
        form.SchedDate.Value = #12/24/2026#
        ' 1:05:09 PM is expected back in 24-hour form, as /ST 13:05:09 and as Start Time 13:05:09.
        form.SchedTime.Value = #12/24/2026 1:05:09 PM#
        Return form
    End Function

    ''' <summary>Creates the one-time task cap-NAME through the window, answering Yes, and waits for it.</summary>
    Private Sub Create(name As String)
        Ui.Run(Sub()
                   Using form = Window()
                       form.TaskBx.Text = name
                       Ui.Answers.Enqueue("Yes")
                       form.CreateTaskBtn.PerformClick()
                   End Using
               End Sub)
        ' Every task name gets the cap- prefix.
        Assert.True(Ui.WaitFor(Function() Task("cap-" & name) IsNot Nothing))
    End Sub

    <Fact>
    Public Sub CreateStoresTheScheduleOnScreen()
        ' Runs once without a filter and once with udp, whose -f part then appears in the expected
        ' command and in the stored Task To Run.
        For Each onlyUdp In {"", "udp"}
            Dim run = If(onlyUdp = "", "", " -f ""udp""")
            Ui.Run(Sub()
                       Using form = Window()
                           form.FilterBx.Text = onlyUdp
                           form.TaskBx.Text = "once" & onlyUdp
                           Ui.Answers.Enqueue("Yes")
                           form.CreateTaskBtn.PerformClick()
                           ' The daily task uses DailyNum 2, expected back as Modifier 2.
                           Ui.Click(form.DailyRadio)
                           form.DailyNum.Value = 2
                           form.TaskBx.Text = "daily" & onlyUdp
                           Ui.Answers.Enqueue("Yes")
                           form.CreateTaskBtn.PerformClick()
                           Ui.Click(form.WeekRadio)
                           ' Weekly with Monday and Wednesday: the command passes /D "MON WED "
                           ' with a trailing space, and the stored Days reads MON, WED.
                           form.MonChk.Checked = True
                           form.WedChk.Checked = True
                           form.TaskBx.Text = "weekly" & onlyUdp
                           Ui.Answers.Enqueue("Yes")
                           form.CreateTaskBtn.PerformClick()
                           ' Inside /TR the whole run line is quoted and each inner quote is
                           ' escaped as \"; the same escaping is applied to the filter part.
                           Assert.Equal("schtasks /Create /SC Weekly /MO 1 /D ""MON WED "" /SD 12/24/2026 /ST 13:05:09 /TN cap-weekly" & onlyUdp & " /TR ""\""/usr/bin/dumpcap\"" -i lo -w \""/tmp/s.pcap\""" & run.Replace("""", "\""") & """", Ui.Shown.Last())
                       End Using
                   End Sub)
            ' Each entry is name:type:modifier:days; the once task keeps Modifier 1 and no days.
            For Each expected In {"once:ONCE:1:", "daily:DAILY:2:", "weekly:WEEKLY:1:MON, WED"}
                Dim fields = expected.Split(":"c)
                Assert.True(Ui.WaitFor(Function() Task("cap-" & fields(0) & onlyUdp) IsNot Nothing), fields(0))
                Dim created = Task("cap-" & fields(0) & onlyUdp)
                Assert.Equal(fields(1), created("Schedule Type"))
                Assert.Equal(fields(2), created("Modifier"))
                Assert.Equal(fields(3), created("Days"))
                Assert.Equal("12/24/2026", created("Start Date"))
                Assert.Equal("13:05:09", created("Start Time"))
                ' The stored Task To Run has plain quotes, without the escapes.
                Assert.Equal("""/usr/bin/dumpcap"" -i lo -w ""/tmp/s.pcap""" & run, created("Task To Run"))
            Next
        Next
    End Sub

    <Fact>
    Public Sub CreateGivesTheStartDateInTheUsersOrder()
        Dim culture = Globalization.CultureInfo.CurrentCulture
        ' Both the .NET culture and LC_ALL are switched to British order, and the Finally restores
        ' them so later tests keep the old settings.
        Globalization.CultureInfo.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Environment.SetEnvironmentVariable("LC_ALL", "en_GB.UTF-8")
        Try
            Create("daymonth")
        Finally
            Environment.SetEnvironmentVariable("LC_ALL", Nothing)
            Globalization.CultureInfo.CurrentCulture = culture
        End Try
        ' Day comes before month: 24/12/2026 where the other test expects 12/24/2026.
        Assert.Equal("24/12/2026", Task("cap-daymonth")("Start Date"))
    End Sub

    <Fact>
    Public Sub CreateRefusesWithoutWhatItNeeds()
        Ui.Run(Sub()
                   Using form = Window("")
                       form.TaskBx.Text = "nofile"
                       form.CreateTaskBtn.PerformClick()
                   End Using
                   Using form = Window()
                       form.TaskBx.Text = ""
                       form.CreateTaskBtn.PerformClick()
                       ' An empty name is refused and the box is refilled with the placeholder.
                       Assert.Equal("<Enter Task Name>", form.TaskBx.Text)
                       Ui.Click(form.WeekRadio)
                       form.TaskBx.Text = "noday"
                       ' Weekly with no day checked is refused with the third message.
                       form.CreateTaskBtn.PerformClick()
                       Ui.Click(form.OnceRadio)
                       form.TaskBx.Text = "answered no"
                       Ui.Answers.Enqueue("No")
                       form.CreateTaskBtn.PerformClick()
                       ' Spaces in the name become hyphens, both in the box and in /TN, even when
                       ' the answer is No.
                       Assert.Equal("answered-no", form.TaskBx.Text)
                       Assert.Contains(" /TN cap-answered-no ", Ui.Shown.Last())
                       form.TaskBx.Text = "with spaces"
                       Ui.Answers.Enqueue("Yes")
                       form.CreateTaskBtn.PerformClick()
                   End Using
                   ' Refusals show only their messages, in this order; the later entries are
                   ' commands.
                   Assert.Equal({"Click browse on capture tab to select capture file.", "Please enter a Task Name.", "You must select at least one day"}, Ui.Shown.Take(3))
               End Sub)
        Assert.True(Ui.WaitFor(Function() Task("cap-with-spaces") IsNot Nothing))
        ' The only task file is the one answered Yes, so the refusals and the No created nothing.
        Assert.Equal({"cap-with-spaces"}, Directory.GetFiles(Tasks).Select(Function(file) Path.GetFileName(file)))
    End Sub

    <Fact>
    Public Sub QueryListsTheCreatedTasks()
        Create("listed")
        Dim log = Ui.ConsoleLog()
        Ui.Run(Sub()
                   Using form = Window()
                       form.QueryTaskBtn.PerformClick()
                   End Using
               End Sub)
        Assert.True(Ui.WaitFor(Function() Ui.Text(log).Contains("Press any key")), Ui.Text(log))
        ' Columns are padded with runs of spaces, hence the + in the pattern; the row gives the
        ' name, next run date and time, and the status Ready.
        Assert.Matches("cap-listed +12/24/2026 13:05:09 +Ready", Ui.Text(log))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheTaskOnlyWhenConfirmed()
        Create("gone")
        Ui.Run(Sub()
                   Using form = Window()
                       form.TaskBx.Text = ""
                       form.DelTaskBtn.PerformClick()
                       Assert.Equal("<Enter Task Name>", form.TaskBx.Text)
                       form.TaskBx.Text = "a&b"
                       ' A name containing & is refused as invalid.
                       form.DelTaskBtn.PerformClick()
                       form.TaskBx.Text = "gone"
                       Ui.Answers.Enqueue("No")
                       form.DelTaskBtn.PerformClick()
                       ' Exactly three texts: the two refusals and the confirmation, whose name
                       ' already carries cap-.
                       Assert.Equal({"Please enter task name.", "Invalid task name.", "Delete this task: ""cap-gone"""}, Ui.Shown)
                   End Using
               End Sub)
        ' Waits before checking that the No left the task, since a deletion could land after the
        ' click returns.
        Threading.Thread.Sleep(1000)
        Assert.NotNull(Task("cap-gone"))
        Ui.Run(Sub()
                   Using form = Window()
                       form.TaskBx.Text = "gone"
                       Ui.Answers.Enqueue("Yes")
                       form.DelTaskBtn.PerformClick()
                   End Using
               End Sub)
        Assert.True(Ui.WaitFor(Function() Task("cap-gone") Is Nothing))
    End Sub

    <Fact>
    Public Sub RadiosAndPagesStayInStep()
        Ui.Run(Sub()
                   Using form = Window()
                       form.DailyNum.Value = 5
                       ' Choosing Daily selects TabPage4 and resets DailyNum from 5 to 1.
                       Ui.Click(form.DailyRadio)
                       Assert.Same(form.TabPage4, form.TabControl2.SelectedTab)
                       Assert.Equal(1, form.DailyNum.Value)
                       form.WeekNum.Value = 3
                       form.SunChk.Checked = True
                       Ui.Click(form.WeekRadio)
                       Assert.Same(form.TabPage5, form.TabControl2.SelectedTab)
                       Assert.Equal(1, form.WeekNum.Value)
                       ' Choosing Weekly selects TabPage5, resets WeekNum to 1 and clears the
                       ' checked days.
                       Assert.False(form.SunChk.Checked)
                       Ui.Click(form.OnceRadio)
                       Assert.Same(form.TabPage3, form.TabControl2.SelectedTab)
                       ' In the other direction, selecting a page checks its radio and unchecks
                       ' the others.
                       form.TabControl2.SelectedTab = form.TabPage4
                       Assert.True(form.DailyRadio.Checked)
                       form.TabControl2.SelectedTab = form.TabPage5
                       Assert.True(form.WeekRadio.Checked)
                       Assert.False(form.DailyRadio.Checked)
                       form.TabControl2.SelectedTab = form.TabPage3
                       Assert.True(form.OnceRadio.Checked)
                       form.TaskBx.Text = "typed"
                       ' Clicking the task box clears whatever it holds.
                       Ui.Click(form.TaskBx)
                       Assert.Equal("", form.TaskBx.Text)
                   End Using
               End Sub)
    End Sub

End Class
