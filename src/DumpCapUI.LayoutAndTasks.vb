Partial Public Class DumpCapUI
    Inherits System.Windows.Forms.Form

    '--------------------------------------
    '   Events for the Configuration page
    '
    '   Contains:
    '       - LoadBtn Click
    '       - SaveBtn Click
    '--------------------------------------

    '   Listens for a click on the LoadBtn (Load Configuration button). Loads data from a text file and applies the values.
    Private Sub LoadBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LoadBtn.Click

        ' Stores the filename 
        Dim filename As String = ""

        ' Clear out the dialog's default filename
        LoadConfDialog.FileName = ""

        ' Filter the dialog to only look for *.dad files
        LoadConfDialog.Filter = "DumpCapUI files (*.dad)|*.dad"

        ' Show the dialog. This doesn't have to take in an object to show
        ' its results, the return value is picked up by the IO event handler.
        ' For some reason the event handler doesn't get this return value so I
        ' opted to create a  catch for the file variable
        LoadConfDialog.ShowDialog()

        ' This is the only way I could find to get the return value of the file that
        ' the Open File dialog passes to the event handler
        filename = LoadConfDialog.FileName

        ' Buffer array is used to load data from the file
        Dim buffer() As String = Nothing

        ' This message data is used in every failure case as the message to be displayed
        Dim message As String = "Unable to fully load layout!" & vbCr & vbCr & "Layout has been modified outside this UI, and is not in the expected format."

        ' This is the symbol used for every failure case
        Dim style = MsgBoxStyle.Exclamation

        ' Load only if the file exists
        If (System.IO.File.Exists(filename)) Then

            ' Rather than reading through each line individually, we'll read them all in and step through the array
            buffer = System.IO.File.ReadAllLines(filename)

            ' Every line of the layout must be present
            If (buffer.Length < 26) Then
                ' The file must have at least 26 lines, one per saved value. Any lines after the
                ' 26th are ignored.
                MsgBox(message, style)
                Return
            End If

            ' Check that the file starts with a valid interface designation (Line 1)
            If (buffer(0).StartsWith(";")) Then
                ' The interface line may not start with ";".
                MsgBox(message, style)
                Return
            End If

            ' Check that the interface designation doesn't end with ";"
            If (buffer(0).EndsWith(";")) Then
                ' Nor may it end with ";". Both checks run before IntBx is changed, so a rejected
                ' interface line leaves every control untouched.
                MsgBox(message, style)
                Return
            End If

            ' Set the interfaces value 
            IntBx.Text = buffer(0)

            ' CONFIGURATION PAGE

            ' Set Promiscuous Mode (Line 2)
            If (buffer(1) = "False") Then
                ' Only the exact, case-sensitive strings "False" and "True" pass, which is what
                ' SaveBtn_Click writes. A value such as "true" or "1" is rejected. Every early
                ' Return below leaves the controls already set by earlier lines with their new
                ' values, which is why the message says the layout was not fully loaded.
                PromChk.Checked = CBool(buffer(1))
            ElseIf (buffer(1) = "True") Then
                PromChk.Checked = CBool(buffer(1))
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set pcap-ng (Line 3)
            If (buffer(2) = "False") Then
                NgChk.Checked = CBool(buffer(2))
            ElseIf (buffer(2) = "True") Then
                NgChk.Checked = CBool(buffer(2))
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set max packet size (Line 4)
            If (buffer(3) = "False") Then
                PktSizeChk.Checked = CBool(buffer(3))
            ElseIf (buffer(3) = "True") Then
                PktSizeChk.Checked = CBool(buffer(3))
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set max packet size value (Line 5)
            If (IsNumeric(buffer(4)) AndAlso CDbl(buffer(4)) >= PktSizeBx.Minimum AndAlso CDbl(buffer(4)) <= PktSizeBx.Maximum) Then
                ' Only a number within the box's own range, 0 to 65535, is accepted; other text
                ' gets the message. The same text is read with CDbl for the check and CDec for
                ' the value, both in the current culture, as when the value was written.
                PktSizeBx.Value = CDec(buffer(4))
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set buffer size (Line 6)
            If (IsNumeric(buffer(5)) AndAlso CDbl(buffer(5)) >= BuffBx.Minimum AndAlso CDbl(buffer(5)) <= BuffBx.Maximum) Then
                ' The buffer size must lie within BuffBx's range, 1 to 100. Every numeric line
                ' below is checked the same way against its own box's Minimum and Maximum.
                BuffBx.Value = CDec(buffer(5))
            Else
                MsgBox(message, style)
                Return
            End If

            ' BASIC PAGE SECTION 1

            ' Set multi-file (Line 7)
            If (buffer(6) = "False") Then
                MFileChk.Checked = CBool(buffer(6))
            ElseIf (buffer(6) = "True") Then
                MFileChk.Checked = CBool(buffer(6))
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set ring buffer files (Line 8)
            If (buffer(7) = "False") Then
                RBuffFileChk.Checked = CBool(buffer(7))
            ElseIf (buffer(7) = "True") Then
                RBuffFileChk.Checked = CBool(buffer(7))
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set ring buffer files value (line 9)
            If (IsNumeric(buffer(8)) AndAlso CDbl(buffer(8)) >= RBuffFileBx.Minimum AndAlso CDbl(buffer(8)) <= RBuffFileBx.Maximum) Then
                RBuffFileBx.Value = CDec(buffer(8))
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set ring buffer size (Line 10)
            If (buffer(9) = "False") Then
                RBuffSizeChk.Checked = CBool(buffer(9))
            ElseIf (buffer(9) = "True") Then
                RBuffSizeChk.Checked = CBool(buffer(9))
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set ring buffer size value (Line 11)
            If (IsNumeric(buffer(10)) AndAlso CDbl(buffer(10)) >= RBuffSizeBx.Minimum AndAlso CDbl(buffer(10)) <= RBuffSizeBx.Maximum) Then
                RBuffSizeBx.Value = CDec(buffer(10))
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set ring buffer size unit (Line 12)
            If (buffer(11) = "kilobyte(s)") Then
                ' The unit must match one of these three strings exactly, including case and the
                ' "(s)" suffix, or the load stops here.
                RBuffSizeBx2.Text = buffer(11)
            ElseIf (buffer(11) = "megabyte(s)") Then
                RBuffSizeBx2.Text = buffer(11)
            ElseIf (buffer(11) = "gigabyte(s)") Then
                RBuffSizeBx2.Text = buffer(11)
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set ring buffer period switch (Line 13)
            If (buffer(12) = "False") Then
                RBuffTimeChk.Checked = CBool(buffer(12))
            ElseIf (buffer(12) = "True") Then
                RBuffTimeChk.Checked = CBool(buffer(12))
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set ring buffer period value (Line 14)
            If (IsNumeric(buffer(13)) AndAlso CDbl(buffer(13)) >= RBuffTimeBx.Minimum AndAlso CDbl(buffer(13)) <= RBuffTimeBx.Maximum) Then
                RBuffTimeBx.Value = CDec(buffer(13))
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set ring buffer period units (Line 15)
            If (buffer(14) = "second(s)") Then
                ' The time unit accepts four exact strings: second(s), minute(s), hour(s) and
                ' day(s).
                RBuffTimeBx2.Text = buffer(14)
            ElseIf (buffer(14) = "minute(s)") Then
                RBuffTimeBx2.Text = buffer(14)
            ElseIf (buffer(14) = "hour(s)") Then
                RBuffTimeBx2.Text = buffer(14)
            ElseIf (buffer(14) = "day(s)") Then
                RBuffTimeBx2.Text = buffer(14)
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set capture packet count switch (Line 16)
            If (buffer(15) = "False") Then
                StopCapChk1.Checked = CBool(buffer(15))
            ElseIf (buffer(15) = "True") Then
                StopCapChk1.Checked = CBool(buffer(15))
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set capture packet count value (Line 17)
            If (IsNumeric(buffer(16)) AndAlso CDbl(buffer(16)) >= StopCapBx1.Minimum AndAlso CDbl(buffer(16)) <= StopCapBx1.Maximum) Then
                StopCapBx1.Value = CDec(buffer(16))
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set capture filesize count switch (Line 18)
            If (buffer(17) = "False") Then
                StopCapChk2.Checked = CBool(buffer(17))
            ElseIf (buffer(17) = "True") Then
                StopCapChk2.Checked = CBool(buffer(17))
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set capture filesize count value (Line 19)
            If (IsNumeric(buffer(18)) AndAlso CDbl(buffer(18)) >= StopCapBx2.Minimum AndAlso CDbl(buffer(18)) <= StopCapBx2.Maximum) Then
                StopCapBx2.Value = CDec(buffer(18))
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set capture time elapsed switch (Line 20)
            If (buffer(19) = "False") Then
                StopCapChk3.Checked = CBool(buffer(19))
            ElseIf (buffer(19) = "True") Then
                StopCapChk3.Checked = CBool(buffer(19))
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set capture time elapsed value (Line 21)
            If (IsNumeric(buffer(20)) AndAlso CDbl(buffer(20)) >= StopCapBx3.Minimum AndAlso CDbl(buffer(20)) <= StopCapBx3.Maximum) Then
                StopCapBx3.Value = CDec(buffer(20))
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set capture filesize count units (Line 22)
            If (buffer(21) = "kilobyte(s)") Then
                ' This unit line sits at index 21, after the time-elapsed value, not next to its
                ' size value at index 18. That is the order SaveBtn_Click writes, so the two must
                ' keep matching.
                StopCapSizeBx.Text = buffer(21)
            ElseIf (buffer(21) = "megabyte(s)") Then
                StopCapSizeBx.Text = buffer(21)
            ElseIf (buffer(21) = "gigabyte(s)") Then
                StopCapSizeBx.Text = buffer(21)
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set capture time elapsed switch (Line 23)
            If (buffer(22) = "False") Then
                StopCapChk4.Checked = CBool(buffer(22))
            ElseIf (buffer(22) = "True") Then
                StopCapChk4.Checked = CBool(buffer(22))
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set capture time elapsed value (Line 24)
            If (IsNumeric(buffer(23)) AndAlso CDbl(buffer(23)) >= StopCapBx4.Minimum AndAlso CDbl(buffer(23)) <= StopCapBx4.Maximum) Then
                StopCapBx4.Value = CDec(buffer(23))
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set capture time elapsed units (Line 25)
            If (buffer(24) = "second(s)") Then
                StopCapTimeBx.Text = buffer(24)
            ElseIf (buffer(24) = "minute(s)") Then
                StopCapTimeBx.Text = buffer(24)
            ElseIf (buffer(24) = "hour(s)") Then
                StopCapTimeBx.Text = buffer(24)
            ElseIf (buffer(24) = "day(s)") Then
                StopCapTimeBx.Text = buffer(24)
            Else
                MsgBox(message, style)
                Return
            End If

            ' Set capture filter value (Line 26)
            FilterBx.Text = buffer(25)

            ' End of input validation, handle enable/disable stuff here...

            If (MFileChk.Checked = True) Then
                ' This only enables the three ring buffer options when multi-file is checked. An
                ' unchecked multi-file box leaves their Enabled state as it was before loading.
                RBuffSizeChk.Enabled = True
                RBuffTimeChk.Enabled = True
                RBuffFileChk.Enabled = True
            End If

        End If
    End Sub


    '   Listens for a click on the SaveBtn (Save Configuration button). Saves data to a text file.
    Private Sub SaveBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveBtn.Click

        ' Stores the filename 
        Dim filename As String = ""

        ' Clear out the dialog's default filename
        SaveConfDialog.FileName = ""

        ' Filter the dialog to only look for *.dad files
        SaveConfDialog.Filter = "DumpCapUI files (*.dad)|*.dad"

        ' Show the dialog. This doesn't have to take in an object to show
        ' its results, the return value is picked up by the IO event handler.
        ' For some reason the event handler doesn't get this return value so I
        ' opted to create a  catch for the file variable
        SaveConfDialog.ShowDialog()

        ' This is the only way I could find to get the return value of the file that
        ' the Open File dialog passes to the event handler
        filename = SaveConfDialog.FileName

        ' Save only if the file is not null
        If (filename = "") Then
            ' SaveConfDialog.FileName was cleared before the dialog was shown, so a cancelled
            ' dialog leaves it empty and nothing is written.
            Exit Sub
        End If

        ' Each value goes on its own line, in exactly the order LoadBtn_Click reads them back
        ' (buffer(0) through buffer(25)). Reordering or inserting a value here means shifting
        ' every index there. Booleans concatenate as "True"/"False", which is what the loader
        ' compares against. The final NewLine does not produce a 27th line when the file is read
        ' back with ReadAllLines. An existing file is overwritten.
        System.IO.File.WriteAllText(filename, IntBx.Text & Environment.NewLine &
                                             PromChk.Checked & Environment.NewLine &
                                             NgChk.Checked & Environment.NewLine &
                                             PktSizeChk.Checked & Environment.NewLine &
                                             PktSizeBx.Value & Environment.NewLine &
                                             BuffBx.Value & Environment.NewLine &
                                             MFileChk.Checked & Environment.NewLine &
                                             RBuffFileChk.Checked & Environment.NewLine &
                                             RBuffFileBx.Value & Environment.NewLine &
                                             RBuffSizeChk.Checked & Environment.NewLine &
                                             RBuffSizeBx.Value & Environment.NewLine &
                                             RBuffSizeBx2.Text & Environment.NewLine &
                                             RBuffTimeChk.Checked & Environment.NewLine &
                                             RBuffTimeBx.Value & Environment.NewLine &
                                             RBuffTimeBx2.Text & Environment.NewLine &
                                             StopCapChk1.Checked & Environment.NewLine &
                                             StopCapBx1.Value & Environment.NewLine &
                                             StopCapChk2.Checked & Environment.NewLine &
                                             StopCapBx2.Value & Environment.NewLine &
                                             StopCapChk3.Checked & Environment.NewLine &
                                             StopCapBx3.Value & Environment.NewLine &
                                             StopCapSizeBx.Text & Environment.NewLine &
                                             StopCapChk4.Checked & Environment.NewLine &
                                             StopCapBx4.Value & Environment.NewLine &
                                             StopCapTimeBx.Text & Environment.NewLine &
                                             FilterBx.Text & Environment.NewLine)
    End Sub


    '   Listens for a click on the QueryTaskBtn (Query Tasks button). Lists out currently set up 
    '   scheduled tasks.
    Private Sub QueryTaskBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles QueryTaskBtn.Click

        ' Initialize the startinfo object
        Dim runschtasks = New ProcessStartInfo

        ' Start with CMD
        runschtasks.FileName = "cmd"

        ' Query schtasks, get only cap tasks, prevent the window from closing so user can see the command results
        runschtasks.Arguments = " /K echo off & schtasks /query | find ""cap"" | more & echo. & pause & exit"

        ' Runs cmd to start schtasks
        System.Diagnostics.Process.Start(runschtasks)
    End Sub


    '   Listens for a click on the DeleteTaskBtn (Delete Tasks button). Deletes the specified scheduled task.
    Private Sub DelTaskBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DelTaskBtn.Click

        ' Capture task name and put it in a string
        Dim taskName As String = ""
        ' The name is used without the "cap-" prefix. The prefix is added both in the schtasks
        ' argument and in the confirmation text.
        taskName = TaskBx.Text

        ' Initialize the startinfo object
        Dim runschtasks = New ProcessStartInfo

        ' Start with CMD
        runschtasks.FileName = "cmd"

        ' Delete the cap task, prevent the window from closing so user can see the command results
        runschtasks.Arguments = " /K echo off & schtasks /Delete /TN ""cap-" & taskName & """ /F & echo. & pause & exit"

        ' Prevent accidental task deletion if no text in box
        If TaskBx.Text = "" Or TaskBx.Text = "<Enter Task Name>" Then
            ' An empty box and the placeholder text are both treated as no name. The placeholder
            ' is put back so the box prompts again. These checks run after the argument string is
            ' built, but that string is only used once every check and the confirmation have
            ' passed.
            MsgBox("Please enter task name.", vbExclamation)
            TaskBx.Text = "<Enter Task Name>"
            Exit Sub
        End If

        ' Reject characters that cmd would treat as part of a command
        If taskName.IndexOfAny("&|<>^""%".ToCharArray()) >= 0 Then
            ' The name is placed inside double quotes on a cmd command line. A quote would end the
            ' quoting early, and & | < > ^ % are cmd operators, escapes or variable markers.
            ' Spaces are allowed because of the surrounding quotes.
            MsgBox("Invalid task name.", vbExclamation)
            Exit Sub
        End If

        Dim userChoice As MsgBoxResult
        Dim style = MsgBoxStyle.YesNo Or MsgBoxStyle.Question
        ' The message shows the full task name, with the "cap-" prefix, so the user confirms the
        ' exact name passed to /TN.
        Dim message As String = "Delete this task: " & Chr(34) & "cap-" & taskName & Chr(34)
        Dim title As String = "Are you sure?"

        userChoice = MsgBox(message, style, title)
        ' /F in the arguments makes schtasks delete without asking, so this Yes/No box is the only
        ' confirmation. Any answer other than Yes returns without starting cmd.
        If userChoice = MsgBoxResult.Yes Then
            ' Runs cmd to delete the task
            System.Diagnostics.Process.Start(runschtasks)
        End If

    End Sub


End Class
