' Turns the capture settings on the form into a Windows Task Scheduler (schtasks) command that
' starts the capture program at a chosen date and time: once, every N days, or every N weeks on
' chosen weekdays. The create handler first reads each control into a form-level fragment string,
' such as the interface, buffer, ring buffer, stop conditions and output file. It stops early if
' the capture file or task name is missing, then formats the start date and time. For the selected
' schedule it shows the full command for approval and, on Yes, runs it through cmd. The radio and
' tab handlers keep the schedule radios and tab pages in step and reset each page's defaults.
Imports System.Globalization

Partial Public Class DumpCapUI
    Inherits System.Windows.Forms.Form

    'CREATE TASK CLICK
    Private Sub CreateTaskBtn_Click(sender As Object, e As EventArgs) Handles CreateTaskBtn.Click

        'INTERFACE Variables

        IntVar = ""
        ' An empty box adds no interface switch; a semicolon-separated list becomes one -i per
        ' entry.
        If IntBx.Text = "" Then
            IntVar = ""
        ElseIf IntBx.Text.Contains(";") Then
            ' For example "1;3" becomes " -i 1 -i 3".
            IntVar = " -i " & IntBx.Text.Replace(";", " -i ")
        Else
            IntVar = " -i " & IntBx.Text
        End If

        PromVar = ""
        ' The checkbox is inverted: checked adds nothing and unchecked adds " -p", so the switch
        ' is only emitted to turn that option off.
        If PromChk.Checked = True Then
            PromVar = ""
        Else
            PromVar = " -p"
        End If

        NGVar = ""
        ' Same inverted rule as the promiscuous box: only an unchecked box emits " -P".
        If NgChk.Checked = True Then
            NGVar = ""
        Else
            NGVar = " -P"
        End If

        PktSizeVar = ""
        ' The snap length is sent only when its box is checked, e.g. 96 gives " -s 96".
        If PktSizeChk.Checked = True Then
            PktSizeVar = " -s " & PktSizeBx.Value
        Else
            PktSizeVar = ""
        End If

        BuffVar = ""
        ' A buffer value of 1 emits nothing; any other value emits -B, e.g. 4 gives " -B 4".
        If BuffBx.Value = 1 Then
            BuffVar = ""
        Else
            BuffVar = " -B " & BuffBx.Value
        End If

        'CAP FILE Variable

        FileVar = ""
        ' The placeholder text means no file was browsed. Without a -w path no task is built, so
        ' the handler stops here, before the task name is checked or any command is shown.
        If DirPath.Text = "Click browse to select capture file" Then
            FileVar = ""
            MsgBox("Click browse on capture tab to select capture file.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            ' Within the quoted /TR value the path takes \" like the executable path, so the task
            ' gets it as one argument even with spaces.
            FileVar = " -w " & Chr(92) & Chr(34) & DirPath.Text & Chr(92) & Chr(34)
        End If


        'BUFFER Variables

        RBuffFileVar = ""
        ' Ring buffer file count, e.g. 5 gives " -b files:5".
        If RBuffFileChk.Checked = True Then
            RBuffFileVar = " -b files:" & RBuffFileBx.Value
        End If

        RBuffSizeVar = ""
        ' Sizes are sent in kilobytes: megabytes are multiplied by 1024 and gigabytes by 1048576
        ' (1024×1024), so 2 megabyte(s) gives " -b filesize:2048". The three unit tests exclude
        ' each other, so at most one assigns. If the unit list matches none of them, the fragment
        ' stays empty.
        If RBuffSizeChk.Checked = True And RBuffSizeBx2.SelectedItem = "kilobyte(s)" Then
            RBuffSizeVar = " -b filesize:" & RBuffSizeBx.Value
        End If
        If RBuffSizeChk.Checked = True And RBuffSizeBx2.SelectedItem = "megabyte(s)" Then
            RBuffSizeVar = " -b filesize:" & RBuffSizeBx.Value * 1024
        End If
        If RBuffSizeChk.Checked = True And RBuffSizeBx2.SelectedItem = "gigabyte(s)" Then
            RBuffSizeVar = " -b filesize:" & RBuffSizeBx.Value * 1048576
        End If

        RBuffTimeVar = ""
        ' Durations are sent in seconds: minutes ×60, hours ×3600, days ×86400. For example, 2
        ' hour(s) gives " -b duration:7200". As with sizes, an unmatched unit leaves the fragment
        ' empty.
        If RBuffTimeChk.Checked = True And RBuffTimeBx2.SelectedItem = "second(s)" Then
            RBuffTimeVar = " -b duration:" & RBuffTimeBx.Value
        End If
        If RBuffTimeChk.Checked = True And RBuffTimeBx2.SelectedItem = "minute(s)" Then
            RBuffTimeVar = " -b duration:" & RBuffTimeBx.Value * 60
        End If
        If RBuffTimeChk.Checked = True And RBuffTimeBx2.SelectedItem = "hour(s)" Then
            RBuffTimeVar = " -b duration:" & RBuffTimeBx.Value * 3600
        End If
        If RBuffTimeChk.Checked = True And RBuffTimeBx2.SelectedItem = "day(s)" Then
            RBuffTimeVar = " -b duration:" & RBuffTimeBx.Value * 86400
        End If

        'STOP CAPTURE Variables

        StopCapVar1 = ""
        If StopCapChk1.Checked = True Then
            ' Stop after a packet count, e.g. 1000 gives " -c 1000".
            StopCapVar1 = " -c " & StopCapBx1.Value
        End If

        StopCapVar2 = ""
        If StopCapChk2.Checked = True Then
            ' Stop after a number of files, written as " -a files:N".
            StopCapVar2 = " -a files:" & StopCapBx2.Value
        End If

        StopCapVar3 = ""
        ' Same kilobyte conversion as the ring buffer size, so 1 gigabyte(s) gives " -a
        ' filesize:1048576".
        If StopCapChk3.Checked = True And StopCapSizeBx.SelectedItem = "kilobyte(s)" Then
            StopCapVar3 = " -a filesize:" & StopCapBx3.Value
        End If
        If StopCapChk3.Checked = True And StopCapSizeBx.SelectedItem = "megabyte(s)" Then
            StopCapVar3 = " -a filesize:" & StopCapBx3.Value * 1024
        End If
        If StopCapChk3.Checked = True And StopCapSizeBx.SelectedItem = "gigabyte(s)" Then
            StopCapVar3 = " -a filesize:" & StopCapBx3.Value * 1048576
        End If

        StopCapVar4 = ""
        ' Same seconds conversion as the ring buffer duration, so 3 day(s) gives " -a
        ' duration:259200".
        If StopCapChk4.Checked = True And StopCapTimeBx.SelectedItem = "second(s)" Then
            StopCapVar4 = " -a duration:" & StopCapBx4.Value
        End If
        If StopCapChk4.Checked = True And StopCapTimeBx.SelectedItem = "minute(s)" Then
            StopCapVar4 = " -a duration:" & StopCapBx4.Value * 60
        End If
        If StopCapChk4.Checked = True And StopCapTimeBx.SelectedItem = "hour(s)" Then
            StopCapVar4 = " -a duration:" & StopCapBx4.Value * 3600
        End If
        If StopCapChk4.Checked = True And StopCapTimeBx.SelectedItem = "day(s)" Then
            StopCapVar4 = " -a duration:" & StopCapBx4.Value * 86400
        End If

        'FILTER
        FilterVar = ""
        If FilterBx.Text = "" Then
            FilterVar = ""
        Else
            FilterVar = " -f " & Chr(34) & FilterBx.Text & Chr(34)
        End If

        'TASKNAME
        If TaskBx.Text = "<Enter Task Name>" Or TaskBx.Text = "" Or TaskBx.Text = "<Enter-Task-Name>" Then
            ' Either placeholder spelling or an empty box counts as no name. The placeholder is
            ' put back before stopping, and nothing has been launched at that point.
            MsgBox("Please enter a Task Name.", MsgBoxStyle.Exclamation)
            TaskBx.Text = "<Enter Task Name>"
            Exit Sub
        End If
        ' Spaces become hyphens because the name follows "/TN cap-" without quotes, so "nightly
        ' run" becomes task "cap-nightly-run". The box itself is rewritten, so the user sees the
        ' name that is used.
        If TaskBx.Text.Contains(" ") Then
            TaskBx.Text = TaskBx.Text.Replace(" ", "-")
        End If

        Dim StartDate As String
        Dim DateOrder As String
        Dim StartTime As String
        Dim UserParams As ProcessStartInfo

        ' schtasks reads /SD in the order of the user's short date (month, day or year first),
        ' always with "/" and a four-digit year, which the en-US culture writes.
        DateOrder = CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern.ToLower
        ' The first letter of the lower-cased pattern picks the layout. A pattern like
        ' "dd.mm.yyyy" gives day first and "yyyy-mm-dd" gives year first; anything else, such as
        ' "m/d/yyyy", falls back to month first.
        StartDate = SchedDate.Value.ToString(If(DateOrder.StartsWith("d"), "dd/MM/yyyy", If(DateOrder.StartsWith("y"), "yyyy/MM/dd", "MM/dd/yyyy")), CultureInfo.GetCultureInfo("en-US"))
        ' This gives 24-hour time with seconds. The en-US culture makes the ":" separators literal
        ' colons whatever the user's own culture uses.
        StartTime = SchedTime.Value.ToString("HH:mm:ss", CultureInfo.GetCultureInfo("en-US"))
        ' One ProcessStartInfo serves whichever branch matches; only its Arguments differ between
        ' branches.
        UserParams = New ProcessStartInfo

        'TASK ONCE COMMAND
        UserParams.FileName = "cmd"

        ' Each schedule type has a filter-free branch and a filter branch, testing opposite
        ' conditions on FilterBx. For a given radio, at most one of the two runs.
        If OnceRadio.Checked = True And FilterBx.Text = "" Then
            Dim Onceaskreply As String
            Dim Approval As MsgBoxStyle
            Dim Title As String
            Dim Answer As MsgBoxResult
            ' The dialog shows the schtasks command the user is approving. The /TR value opens
            ' with \" around DCFileVar, the program path, and then appends the fragments in a
            ' fixed order, ending with the -w file and the closing quote.
            Onceaskreply = "schtasks /Create /SC Once /SD " & StartDate & " /ST " & StartTime & " /TN cap-" & TaskBx.Text & " /TR " & Chr(34) & Chr(92) & Chr(34) & DCFileVar & Chr(92) & Chr(34) & IntVar & PromVar & NGVar & PktSizeVar & BuffVar & RBuffFileVar & RBuffSizeVar & RBuffTimeVar & StopCapVar1 & StopCapVar2 & StopCapVar3 & StopCapVar4 & FileVar & Chr(34)
            Approval = vbQuestion + vbYesNo
            Title = "Execute this command?"
            Answer = MsgBox(Onceaskreply, Approval, Title)
            ' /K keeps the console open after schtasks runs, so its result stays visible. cmd
            ' counts every quote, \" too: the ^ before the /TR value's first quote keeps that one
            ' from counting, so the paths and the filter lie inside cmd's quotes, where & | < >
            ' stay text. cmd drops the ^; it and this cmd prefix alone differ from the dialog text.
            UserParams.Arguments = " /K echo off & schtasks /Create /SC Once /SD " & StartDate & " /ST " & StartTime & " /TN cap-" & TaskBx.Text & " /TR ^" & Chr(34) & Chr(92) & Chr(34) & DCFileVar & Chr(92) & Chr(34) & IntVar & PromVar & NGVar & PktSizeVar & BuffVar & RBuffFileVar & RBuffSizeVar & RBuffTimeVar & StopCapVar1 & StopCapVar2 & StopCapVar3 & StopCapVar4 & FileVar & Chr(34)
            ' No does nothing further; schtasks is launched only after the user approves the shown
            ' command.
            If Answer = vbYes Then
                Process.Start(UserParams)
            End If
        End If
        If OnceRadio.Checked = True And FilterBx.Text <> "" Then
            Dim Onceaskreply As String
            Dim Approval As MsgBoxStyle
            Dim Title As String
            Dim Answer As MsgBoxResult
            ' With a filter, the filter text goes last inside /TR as -f followed by \"…\". A
            ' filter with spaces, such as "tcp port 80", then reaches the program as one argument
            ' when the task fires, and the final Chr(34) closes /TR.
            Onceaskreply = "schtasks /Create /SC Once /SD " & StartDate & " /ST " & StartTime & " /TN cap-" & TaskBx.Text & " /TR " & Chr(34) & Chr(92) & Chr(34) & DCFileVar & Chr(92) & Chr(34) & IntVar & PromVar & NGVar & PktSizeVar & BuffVar & RBuffFileVar & RBuffSizeVar & RBuffTimeVar & StopCapVar1 & StopCapVar2 & StopCapVar3 & StopCapVar4 & FileVar & " -f " & Chr(92) & Chr(34) & FilterBx.Text & Chr(92) & Chr(34) & Chr(34)
            Approval = vbQuestion + vbYesNo
            Title = "Execute this command?"
            Answer = MsgBox(Onceaskreply, Approval, Title)
            ' As in the filter-free branch, only the cmd prefix and the ^ differ from the dialog
            ' text.
            UserParams.Arguments = " /K echo off & schtasks /Create /SC Once /SD " & StartDate & " /ST " & StartTime & " /TN cap-" & TaskBx.Text & " /TR ^" & Chr(34) & Chr(92) & Chr(34) & DCFileVar & Chr(92) & Chr(34) & IntVar & PromVar & NGVar & PktSizeVar & BuffVar & RBuffFileVar & RBuffSizeVar & RBuffTimeVar & StopCapVar1 & StopCapVar2 & StopCapVar3 & StopCapVar4 & FileVar & " -f " & Chr(92) & Chr(34) & FilterBx.Text & Chr(92) & Chr(34) & Chr(34)
            If Answer = vbYes Then
                Process.Start(UserParams)
            End If
        End If

        'TASK DAILY COMMAND
        Dim NumVar As String
        NumVar = ""

        ' The numeric value becomes text for /MO, the day interval, so 3 runs the task every third
        ' day from the start date.
        NumVar = DailyNum.Value
        ' The daily branches repeat the Once pair with "/SC Daily /MO" in place of "/SC Once"; the
        ' rest of the command is built the same way.
        If DailyRadio.Checked = True And FilterBx.Text = "" Then
            Dim Dailyaskreply As String
            Dim Approval As MsgBoxStyle
            Dim Title As String
            Dim Answer As MsgBoxResult
            Dailyaskreply = "schtasks /Create /SC Daily /MO " & NumVar & " /SD " & StartDate & " /ST " & StartTime & " /TN cap-" & TaskBx.Text & " /TR " & Chr(34) & Chr(92) & Chr(34) & DCFileVar & Chr(92) & Chr(34) & IntVar & PromVar & NGVar & PktSizeVar & BuffVar & RBuffFileVar & RBuffSizeVar & RBuffTimeVar & StopCapVar1 & StopCapVar2 & StopCapVar3 & StopCapVar4 & FileVar & Chr(34)
            Approval = vbQuestion + vbYesNo
            Title = "Execute this command?"
            Answer = MsgBox(Dailyaskreply, Approval, Title)
            UserParams.Arguments = " /K echo off & schtasks /Create /SC Daily /MO " & NumVar & " /SD " & StartDate & " /ST " & StartTime & " /TN cap-" & TaskBx.Text & " /TR ^" & Chr(34) & Chr(92) & Chr(34) & DCFileVar & Chr(92) & Chr(34) & IntVar & PromVar & NGVar & PktSizeVar & BuffVar & RBuffFileVar & RBuffSizeVar & RBuffTimeVar & StopCapVar1 & StopCapVar2 & StopCapVar3 & StopCapVar4 & FileVar & Chr(34)
            If Answer = vbYes Then
                Process.Start(UserParams)
            End If
        End If
        If DailyRadio.Checked = True And FilterBx.Text <> "" Then
            Dim Dailyaskreply As String
            Dim Approval As MsgBoxStyle
            Dim Title As String
            Dim Answer As MsgBoxResult
            Dailyaskreply = "schtasks /Create /SC Daily /MO " & NumVar & " /SD " & StartDate & " /ST " & StartTime & " /TN cap-" & TaskBx.Text & " /TR " & Chr(34) & Chr(92) & Chr(34) & DCFileVar & Chr(92) & Chr(34) & IntVar & PromVar & NGVar & PktSizeVar & BuffVar & RBuffFileVar & RBuffSizeVar & RBuffTimeVar & StopCapVar1 & StopCapVar2 & StopCapVar3 & StopCapVar4 & FileVar & " -f " & Chr(92) & Chr(34) & FilterBx.Text & Chr(92) & Chr(34) & Chr(34)
            Approval = vbQuestion + vbYesNo
            Title = "Execute this command?"
            Answer = MsgBox(Dailyaskreply, Approval, Title)
            UserParams.Arguments = " /K echo off & schtasks /Create /SC Daily /MO " & NumVar & " /SD " & StartDate & " /ST " & StartTime & " /TN cap-" & TaskBx.Text & " /TR ^" & Chr(34) & Chr(92) & Chr(34) & DCFileVar & Chr(92) & Chr(34) & IntVar & PromVar & NGVar & PktSizeVar & BuffVar & RBuffFileVar & RBuffSizeVar & RBuffTimeVar & StopCapVar1 & StopCapVar2 & StopCapVar3 & StopCapVar4 & FileVar & " -f " & Chr(92) & Chr(34) & FilterBx.Text & Chr(92) & Chr(34) & Chr(34)
            If Answer = vbYes Then
                Process.Start(UserParams)
            End If
        End If

        'TASK WEEKLY COMMAND
        Dim SchedDayVar As String
        Dim SchedDayVarSu As String
        Dim SchedDayVarMo As String
        Dim SchedDayVarTu As String
        Dim SchedDayVarWe As String
        Dim SchedDayVarTh As String
        Dim SchedDayVarFr As String
        Dim SchedDayVarSa As String
        Dim WeekVar As String

        SchedDayVarSu = ""
        SchedDayVarMo = ""
        SchedDayVarTu = ""
        SchedDayVarWe = ""
        SchedDayVarTh = ""
        SchedDayVarFr = ""
        SchedDayVarSa = ""
        SchedDayVar = ""
        WeekVar = ""

        ' For weekly tasks /MO is the week interval, e.g. 2 runs on the chosen days every second
        ' week.
        WeekVar = WeekNum.Value

        ' Each checked day adds its code plus a trailing space, except Saturday, which comes last.
        ' Mon and Fri give "MON FRI ", and the list is quoted after /D.
        If SunChk.Checked = True Then
            SchedDayVarSu = "SUN "
        End If
        If MonChk.Checked = True Then
            SchedDayVarMo = "MON "
        End If
        If TueChk.Checked = True Then
            SchedDayVarTu = "TUE "
        End If
        If WedChk.Checked = True Then
            SchedDayVarWe = "WED "
        End If
        If ThuChk.Checked = True Then
            SchedDayVarTh = "THU "
        End If
        If FriChk.Checked = True Then
            SchedDayVarFr = "FRI "
        End If
        If SatChk.Checked = True Then
            SchedDayVarSa = "SAT"
        End If
        ' Days are joined in a fixed Sunday-to-Saturday order, whatever order the boxes were
        ' checked in.
        SchedDayVar = SchedDayVarSu & SchedDayVarMo & SchedDayVarTu & SchedDayVarWe & SchedDayVarTh & SchedDayVarFr & SchedDayVarSa

        If WeekRadio.Checked = True And FilterBx.Text = "" Then
            ' An empty day list stops before the dialog, since no weekly task is offered without a
            ' day. The check sits inside the weekly branches, so Once and Daily never need days.
            If SchedDayVar = "" Then
                MsgBox("You must select at least one day", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Dim WeeklyAskReply As String
            Dim Approval As MsgBoxStyle
            Dim Title As String
            Dim Answer As MsgBoxResult
            WeeklyAskReply = "schtasks /Create /SC Weekly /MO " & WeekVar & " /D " & Chr(34) & SchedDayVar & Chr(34) & " /SD " & StartDate & " /ST " & StartTime & " /TN cap-" & TaskBx.Text & " /TR " & Chr(34) & Chr(92) & Chr(34) & DCFileVar & Chr(92) & Chr(34) & IntVar & PromVar & NGVar & PktSizeVar & BuffVar & RBuffFileVar & RBuffSizeVar & RBuffTimeVar & StopCapVar1 & StopCapVar2 & StopCapVar3 & StopCapVar4 & FileVar & Chr(34)
            Approval = vbQuestion + vbYesNo
            Title = "Execute this command?"
            Answer = MsgBox(WeeklyAskReply, Approval, Title)
            UserParams.Arguments = " /K echo off & schtasks /Create /SC Weekly /MO " & WeekVar & " /D " & Chr(34) & SchedDayVar & Chr(34) & " /SD " & StartDate & " /ST " & StartTime & " /TN cap-" & TaskBx.Text & " /TR ^" & Chr(34) & Chr(92) & Chr(34) & DCFileVar & Chr(92) & Chr(34) & IntVar & PromVar & NGVar & PktSizeVar & BuffVar & RBuffFileVar & RBuffSizeVar & RBuffTimeVar & StopCapVar1 & StopCapVar2 & StopCapVar3 & StopCapVar4 & FileVar & Chr(34)
            If Answer = vbYes Then
                Process.Start(UserParams)
            End If
        End If
        ' Same as the filter-free weekly branch, plus the \"-quoted -f filter at the end of /TR.
        If WeekRadio.Checked = True And FilterBx.Text <> "" Then
            If SchedDayVar = "" Then
                MsgBox("You must select at least one day", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Dim WeeklyAskReply As String
            Dim Approval As MsgBoxStyle
            Dim Title As String
            Dim Answer As MsgBoxResult
            WeeklyAskReply = "schtasks /Create /SC Weekly /MO " & WeekVar & " /D " & Chr(34) & SchedDayVar & Chr(34) & " /SD " & StartDate & " /ST " & StartTime & " /TN cap-" & TaskBx.Text & " /TR " & Chr(34) & Chr(92) & Chr(34) & DCFileVar & Chr(92) & Chr(34) & IntVar & PromVar & NGVar & PktSizeVar & BuffVar & RBuffFileVar & RBuffSizeVar & RBuffTimeVar & StopCapVar1 & StopCapVar2 & StopCapVar3 & StopCapVar4 & FileVar & " -f " & Chr(92) & Chr(34) & FilterBx.Text & Chr(92) & Chr(34) & Chr(34)
            Approval = vbQuestion + vbYesNo
            Title = "Execute this command?"
            Answer = MsgBox(WeeklyAskReply, Approval, Title)
            UserParams.Arguments = " /K echo off & schtasks /Create /SC Weekly /MO " & WeekVar & " /D " & Chr(34) & SchedDayVar & Chr(34) & " /SD " & StartDate & " /ST " & StartTime & " /TN cap-" & TaskBx.Text & " /TR ^" & Chr(34) & Chr(92) & Chr(34) & DCFileVar & Chr(92) & Chr(34) & IntVar & PromVar & NGVar & PktSizeVar & BuffVar & RBuffFileVar & RBuffSizeVar & RBuffTimeVar & StopCapVar1 & StopCapVar2 & StopCapVar3 & StopCapVar4 & FileVar & " -f " & Chr(92) & Chr(34) & FilterBx.Text & Chr(92) & Chr(34) & Chr(34)
            If Answer = vbYes Then
                Process.Start(UserParams)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shared by the month and day lists. Whenever this runs while "&lt;check all&gt;" is among the
    ''' checked items, every item in that list is checked, including "&lt;check all&gt;". Unchecking
    ''' it leaves the other items as they are.
    ''' </summary>
    Private Sub MonthlyList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MonthlyMonth.SelectedIndexChanged, MonthlyDay.SelectedIndexChanged

        ' The cast relies on both handled controls being CheckedListBox; sender tells which list
        ' to fill.
        Dim List As CheckedListBox = sender
        For k = 0 To List.Items.Count - 1

            If List.CheckedItems.Contains("<check all>") Then

                List.SetItemChecked(k, True)

            End If

        Next

    End Sub

    'REMOVE TASKNAME TEXT
    Private Sub TaskBx_Click(sender As Object, e As EventArgs) Handles TaskBx.Click

        ' Any click empties the box, whether it holds the placeholder or a name already typed.
        TaskBx.Text = ""

    End Sub

    Private Sub OnceRadio_Click(sender As Object, e As EventArgs) Handles OnceRadio.Click

        ' Once has no defaults to reset, so only its page is shown.
        TabControl2.SelectedTab = TabPage3

    End Sub

    '****** Change page / defaults ******
    Private Sub DailyRadio_Click(sender As Object, e As EventArgs) Handles DailyRadio.Click

        ' Resets the interval to 1, so a value from an earlier visit does not carry into a new
        ' daily task.
        TabControl2.SelectedTab = TabPage4
        DailyNum.Value = 1

    End Sub

    '******* Change page / defaults ******
    Private Sub WeekRadio_Click(sender As Object, e As EventArgs) Handles WeekRadio.Click

        ' Resets the interval to 1 and clears all seven days, so weekly creation fails the day
        ' check until at least one day is picked again.
        TabControl2.SelectedTab = TabPage5
        WeekNum.Value = 1
        SunChk.Checked = False
        MonChk.Checked = False
        TueChk.Checked = False
        WedChk.Checked = False
        ThuChk.Checked = False
        FriChk.Checked = False
        SatChk.Checked = False

    End Sub

    '****** Change page / defaults *****
    Private Sub MonthRadio_Click(sender As Object, e As EventArgs) Handles MonthRadio.Click

        ' Only switches to the monthly page; no monthly values are reset.
        TabControl2.SelectedTab = TabPage6

    End Sub

    Private Sub DaysRadio_Click(sender As Object, e As EventArgs) Handles DaysRadio.Click

        ' Days and On are opposite modes: this enables the day list and disables the week/day
        ' pair, and the On handler below does the reverse.
        MonthlyDays.Enabled = True
        MonthlyWeek.Enabled = False
        MonthlyDay.Enabled = False

    End Sub

    Private Sub TabControl2_Selected(sender As Object, e As TabControlEventArgs) Handles TabControl2.Selected

        ' A page tab clicked directly checks its radio button, so Create builds the schedule on screen.
        OnceRadio.Checked = TabControl2.SelectedTab Is TabPage3
        ' Each radio is set from the page, so exactly one of the four is checked on these pages,
        ' and any other page unchecks all four so Create builds no schedule. Setting Checked in
        ' code does not raise Click, so the defaults reset by the radio handlers are kept when a
        ' tab is clicked directly.
        DailyRadio.Checked = TabControl2.SelectedTab Is TabPage4
        WeekRadio.Checked = TabControl2.SelectedTab Is TabPage5
        MonthRadio.Checked = TabControl2.SelectedTab Is TabPage6

    End Sub

    Private Sub OnRadio_Click(sender As Object, e As EventArgs) Handles OnRadio.Click

        ' The reverse of the Days handler: the week and day pickers become active and the
        ' day-of-month list is disabled.
        MonthlyDays.Enabled = False
        MonthlyWeek.Enabled = True
        MonthlyDay.Enabled = True

    End Sub

End Class
