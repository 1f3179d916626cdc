' Builds a dumpcap command line from the form's option controls and runs it inside a cmd window.
' On load it reads dumpcap's folder and full path from an ini file under the user's
' application-data folder, or asks for them with a file dialog, and then writes the ini back.
' DCLocBtn repeats that selection later. StartBtn turns each option into an argument fragment held
' in the public string fields, then copies the command to the clipboard, asks for confirmation and
' launches cmd in DCPathVar. The other buttons run fixed dumpcap queries in the same folder, and
' the check boxes enable or disable their value controls.
Partial Public Class DumpCapUI
    Inherits System.Windows.Forms.Form

    Friend WithEvents MonthlyMonth As System.Windows.Forms.CheckedListBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents WeekNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents OnRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DaysRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MFileChk As System.Windows.Forms.CheckBox
    Friend WithEvents DumpCapUINotify As System.Windows.Forms.NotifyIcon
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UpdateBtn As System.Windows.Forms.Button
    ''' <summary>
    ''' Each option field holds either an empty string or a fragment starting with a space, so
    ''' StartBtn can concatenate them directly. All of them are rebuilt on every Start click.
    ''' DCPathVar is the working directory for every cmd launch, and DCFileVar is the full lowercase
    ''' executable path.
    ''' </summary>
    Public DCFileVar, DCPathVar, IntVar, PromVar, NGVar, PktSizeVar, BuffVar, FileVar, RBuffFileVar, RBuffSizeVar, RBuffTimeVar, StopCapVar1, StopCapVar2, StopCapVar3, StopCapVar4, FilterVar, CapCom, AppDataVar As String

    Private Sub DumpCapUI_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        AppDataVar = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        ' Both scheduling pickers start at the current moment.
        SchedDate.Value = Date.Now
        SchedTime.Value = Date.Now

        Dim DCLocSettingInfo() As String = Nothing
        Dim IniFile As String

        If IO.File.Exists(AppDataVar & "\DumpCapUI\DumpCapUI.ini") Then
            DCLocSettingInfo = System.IO.File.ReadAllLines(AppDataVar & "\DumpCapUI\DumpCapUI.ini")
            DCPathVar = DCLocSettingInfo(0)
            DCFileVar = DCLocSettingInfo(1)
            ' This branch falls through to the code below, which rewrites the ini with the values
            ' just read.
            DCLocLbl.Text = DCFileVar.ToLower
        Else
            MsgBox("Please specify the path and executable for ""dumpcap.exe""", MsgBoxStyle.Exclamation)
            ' The FileName preset matters: if the dialog closes without a selection, FileName
            ' keeps this bare name. The check below relies on that.
            DCLocDialog.FileName = "dumpcap.exe"
            DCLocDialog.Filter = "exe files (*.exe)|*.exe"
            DCLocDialog.ShowDialog()
            DCLocLbl.Text = DCLocDialog.FileName.ToLower
            DCPathVar = System.IO.Path.GetDirectoryName(DCLocDialog.FileName.ToLower)

            ' A bare "dumpcap.exe" means no full path was chosen, so the method exits before
            ' anything is saved and the label shows the prompt again.
            If DCLocLbl.Text.ToLower = "dumpcap.exe" Then
                MsgBox("Invalid executable, please select dumpcap.exe.", MsgBoxStyle.Exclamation)
                DCLocLbl.Text = "Click browse to locate dumpcap"
                Exit Sub
            End If
        End If

        ' Both branches reach this point, so DCFileVar always comes from the lowercase label text.
        DCFileVar = DCLocLbl.Text.ToLower
        IniFile = AppDataVar & "\DumpCapUI\DumpCapUI.ini"

        ' The folder is created first because WriteAllText does not create missing directories.
        If System.IO.Directory.Exists(AppDataVar & "\DumpCapUI") Then
        Else
            System.IO.Directory.CreateDirectory(AppDataVar & "\DumpCapUI")
        End If

        ' Directory first, then file, matching the read order above.
        System.IO.File.WriteAllText(IniFile, DCPathVar & Environment.NewLine & DCFileVar)

    End Sub

    ''' <summary>
    ''' Lets the user pick dumpcap again. It uses the same dialog preset, the same bare-name check
    ''' and the same two-line ini layout as the load routine.
    ''' </summary>
    Private Sub DCLocBtn_Click(sender As Object, e As System.EventArgs) Handles DCLocBtn.Click

        Dim IniFile As String

        DCLocDialog.FileName = "dumpcap.exe"
        DCLocDialog.Filter = "exe files (*.exe)|*.exe"
        DCLocDialog.ShowDialog()
        DCLocLbl.Text = DCLocDialog.FileName.ToLower
        DCPathVar = System.IO.Path.GetDirectoryName(DCLocDialog.FileName.ToLower)

        If DCLocLbl.Text.ToLower = "dumpcap.exe" Then
            MsgBox("Invalid executable, please select dumpcap.exe.", MsgBoxStyle.Exclamation)
            DCLocLbl.Text = "Click browse to locate dumpcap"
            Exit Sub
        End If

        DCFileVar = DCLocLbl.Text.ToLower
        IniFile = AppDataVar & "\DumpCapUI\DumpCapUI.ini"

        If System.IO.Directory.Exists(AppDataVar & "\DumpCapUI") Then
        Else
            System.IO.Directory.CreateDirectory(AppDataVar & "\DumpCapUI")
        End If

        System.IO.File.WriteAllText(IniFile, DCPathVar & Environment.NewLine & DCFileVar)

    End Sub

    Private Sub BrowseBtn_Click(sender As Object, e As System.EventArgs) Handles BrowseBtn.Click

        SaveCapDialog.FileName = ""
        SaveCapDialog.Filter = "pcap files (*.pcap)|*.pcap"
        SaveCapDialog.ShowDialog()
        DirPath.Text = SaveCapDialog.FileName

        ' A cancelled dialog leaves FileName empty, so the placeholder is restored. StartBtn
        ' compares against this exact text, so the two strings must stay identical.
        If DirPath.Text = "" Then
            DirPath.Text = "Click browse to select capture file"
        End If

    End Sub

    Private Sub StopBtn_Click(sender As Object, e As System.EventArgs) Handles StopBtn.Click

        ' Kills every process named dumpcap on the machine, not only those started here. The cmd
        ' window then carries on to its "Capture Stopped" message and pause.
        Dim CaptureProcess() As Process = System.Diagnostics.Process.GetProcessesByName("dumpcap")
        Dim Process As Process

        For Each Process In CaptureProcess
            Process.Kill()
        Next

    End Sub

    Private Sub StartBtn_Click(sender As Object, e As System.EventArgs) Handles StartBtn.Click

        Dim Command As String

        IntVar = ""
        ' Semicolons separate interfaces. For example, "1;3" becomes " -i 1 -i 3".
        If IntBx.Text = "" Then
            IntVar = ""
        Else
            If IntBx.Text.Contains(";") Then
                IntVar = " -i " & IntBx.Text.Replace(";", " -i ")
            Else
                IntVar = " -i " & IntBx.Text
            End If
        End If

        PromVar = ""
        ' Checked means no flag. Unchecked adds -p, which tells dumpcap not to use promiscuous
        ' mode.
        If PromChk.Checked = True Then
            PromVar = ""
        Else
            PromVar = " -p"
        End If

        NGVar = ""
        ' Unchecked adds -P, which makes dumpcap write pcap instead of pcapng.
        If NgChk.Checked = True Then
            NGVar = ""
        Else
            NGVar = " -P"
        End If

        PktSizeVar = ""
        If PktSizeChk.Checked = True Then
            PktSizeVar = " -s " & PktSizeBx.Value
        Else
            PktSizeVar = ""
        End If

        BuffVar = ""
        ' A buffer value of 1 is left off. Any other value is passed with -B.
        If BuffBx.Value = 1 Then
            BuffVar = ""
        Else
            BuffVar = " -B " & BuffBx.Value
        End If

        FileVar = ""
        ' Without a chosen capture file, nothing is launched or copied.
        If DirPath.Text = "Click browse to select capture file" Then
            FileVar = ""
            MsgBox("Click browse to select capture file.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            ' The path is wrapped in double quotes so that a path with spaces stays one argument.
            FileVar = " -w " & Chr(34) & DirPath.Text & Chr(34)
        End If

        RBuffFileVar = ""
        If RBuffFileChk.Checked = True Then
            RBuffFileVar = " -b files:" & RBuffFileBx.Value
        End If

        RBuffSizeVar = ""
        ' Sizes are converted to kilobytes before being passed. For example, 5 megabytes becomes 5
        ' × 1024 = 5120, and 2 gigabytes becomes 2 × 1048576 = 2097152. At most one of the three
        ' unit tests can match. If no unit is selected, no fragment is added even when the box is
        ' checked.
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
        ' Durations are converted to seconds. For example, 2 hours becomes 2 × 3600 = 7200, and 1
        ' day becomes 86400. If no unit is selected, the fragment stays empty.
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

        StopCapVar1 = ""
        If StopCapChk1.Checked = True Then
            ' -c stops after a packet count. The -a fragments below stop the capture on a file
            ' count, a file size or a duration.
            StopCapVar1 = " -c " & StopCapBx1.Value
        End If

        StopCapVar2 = ""
        If StopCapChk2.Checked = True Then
            StopCapVar2 = " -a files:" & StopCapBx2.Value
        End If

        StopCapVar3 = ""
        ' Uses the same kilobyte conversion and unit rules as the ring-buffer size above.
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
        ' Uses the same seconds conversion as the ring-buffer duration above.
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

        FilterVar = ""
        If FilterBx.Text = "" Then
            FilterVar = ""
        Else
            ' The capture filter is quoted so that a filter containing spaces reaches dumpcap as
            ' one argument.
            FilterVar = " -f " & Chr(34) & FilterBx.Text & Chr(34)
        End If

        Dim start As New ProcessStartInfo()
        start.FileName = "cmd"
        start.WorkingDirectory = DCPathVar
        ' /K keeps cmd open. The & chain runs dumpcap, prints blank lines and "Capture Stopped"
        ' when it ends, waits for a key and then closes the window.
        start.Arguments = " /K echo off & dumpcap" & IntVar & PromVar & NGVar & PktSizeVar & BuffVar & RBuffFileVar & RBuffSizeVar & RBuffTimeVar & StopCapVar1 & StopCapVar2 & StopCapVar3 & StopCapVar4 & FileVar & FilterVar & "& echo. & echo. & echo Capture Stopped & pause & exit"
        ' The clipboard gets the plain command without the cmd wrapper. This happens before the
        ' existence check, so the command is copied even if the launch is refused below.
        My.Computer.Clipboard.SetText("dumpcap" & IntVar & PromVar & NGVar & PktSizeVar & BuffVar & RBuffFileVar & RBuffSizeVar & RBuffTimeVar & StopCapVar1 & StopCapVar2 & StopCapVar3 & StopCapVar4 & FileVar & FilterVar)
        ' CapCom keeps the full cmd argument string, wrapper included.
        CapCom = start.Arguments

        ' The command runs a bare "dumpcap" from DCPathVar, while this check tests DCFileVar. Both
        ' must point to the same folder for the check to mean anything.
        If System.IO.File.Exists(DCFileVar) Then
        Else
            MsgBox("dumpcap.exe not found, please relocate before attempting execution.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Command = "dumpcap" & IntVar & PromVar & NGVar & PktSizeVar & BuffVar & RBuffFileVar & RBuffSizeVar & RBuffTimeVar & StopCapVar1 & StopCapVar2 & StopCapVar3 & StopCapVar4 & FileVar & FilterVar
        ' Answering No simply returns without starting anything.
        Dim MsgBoxRes As MsgBoxResult = MsgBox(Command, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Execute this command?")
        If MsgBoxRes = MsgBoxResult.Yes Then
            System.Diagnostics.Process.Start(start)
        Else
        End If
        Exit Sub

    End Sub

    Private Sub IntBtn_Click(sender As Object, e As System.EventArgs) Handles IntBtn.Click

        ' -D lists the capture interfaces, and -M makes the output machine-readable. The interface
        ' numbers or names shown are the values IntBx accepts, separated by semicolons.
        Dim start As New ProcessStartInfo()
        start.FileName = "cmd"
        start.WorkingDirectory = DCPathVar
        start.Arguments = " /K echo off & dumpcap -D -M & echo. & pause & exit"
        System.Diagnostics.Process.Start(start)

    End Sub

    Private Sub StatBtn_Click(sender As Object, e As System.EventArgs) Handles StatBtn.Click

        Dim start As New ProcessStartInfo()
        start.FileName = "cmd"
        start.WorkingDirectory = DCPathVar
        ' -S prints interface statistics. With no pause or exit after it, the window stays open
        ' under /K.
        start.Arguments = " /K echo off & dumpcap -S -M"
        System.Diagnostics.Process.Start(start)

    End Sub

    Private Sub DumpCapVerBtn_Click(sender As Object, e As System.EventArgs) Handles DumpCapVerBtn.Click

        Dim start As New ProcessStartInfo()
        start.FileName = "cmd"
        start.WorkingDirectory = DCPathVar
        ' Shows dumpcap's version, then pauses so the output can be read before the window closes.
        start.Arguments = " /K echo off & dumpcap -version & echo. & pause & exit"
        System.Diagnostics.Process.Start(start)

    End Sub

    ''' <summary>
    ''' One handler serves all eight boxes and recomputes every enable state, so the result does not
    ''' depend on which box changed.
    ''' </summary>
    Private Sub OptionChk_CheckedChanged(sender As Object, e As System.EventArgs) Handles PktSizeChk.CheckedChanged, RBuffFileChk.CheckedChanged, RBuffSizeChk.CheckedChanged, RBuffTimeChk.CheckedChanged, StopCapChk1.CheckedChanged, StopCapChk2.CheckedChanged, StopCapChk3.CheckedChanged, StopCapChk4.CheckedChanged

        ' Each option's fields are usable only while its box is checked.
        PktSizeBx.Enabled = PktSizeChk.Checked
        RBuffFileBx.Enabled = RBuffFileChk.Checked
        RBuffSizeBx.Enabled = RBuffSizeChk.Checked
        RBuffSizeBx2.Enabled = RBuffSizeChk.Checked
        RBuffTimeBx.Enabled = RBuffTimeChk.Checked
        RBuffTimeBx2.Enabled = RBuffTimeChk.Checked
        StopCapBx1.Enabled = StopCapChk1.Checked
        StopCapBx2.Enabled = StopCapChk2.Checked
        StopCapBx3.Enabled = StopCapChk3.Checked
        StopCapSizeBx.Enabled = StopCapChk3.Checked
        StopCapBx4.Enabled = StopCapChk4.Checked
        StopCapTimeBx.Enabled = StopCapChk4.Checked

    End Sub

    ''' <summary>
    ''' Handles Click rather than CheckedChanged. It only enables or disables the three ring-buffer
    ''' check boxes and does not change their checked state.
    ''' </summary>
    Private Sub MFileChk_Click(sender As Object, e As System.EventArgs) Handles MFileChk.Click

        RBuffSizeChk.Enabled = MFileChk.Checked
        RBuffTimeChk.Enabled = MFileChk.Checked
        RBuffFileChk.Enabled = MFileChk.Checked

    End Sub

    Private Sub UpdateBtn_Click(sender As Object, e As System.EventArgs) Handles UpdateBtn.Click

        ' Hands the address to the shell, which opens it with the default handler.
        Process.Start("www.ellatix.com/dumpcapui")

    End Sub

    Private Sub AboutBtn_Click(sender As Object, e As System.EventArgs) Handles AboutBtn.Click

        ' Each click opens a new modeless About window.
        Dim frm As New AboutBx
        frm.Show()

    End Sub

End Class
