''' <summary>
''' Round-trips the form's settings through layout files; Save and Load each queue the file path and
''' then click their button. One test saves a changed window, loads it into a fresh one and saves
''' again, expecting identical text. The other corrupts copies of a default layout and expects each
''' load to be refused.
''' </summary>
Public Class LayoutTests

    Private Shared Sub Save(form As Global.DumpCapUI.DumpCapUI, layout As String)
        Ui.Answers.Enqueue(layout)
        form.SaveBtn.PerformClick()
    End Sub

    Private Shared Sub Load(form As Global.DumpCapUI.DumpCapUI, layout As String)
        Ui.Answers.Enqueue(layout)
        form.LoadBtn.PerformClick()
    End Sub

    <Fact>
    Public Sub SavedLayoutLoadsIntoANewWindow()
        Dim layout = Path.Combine(Ui.Temp, "saved.dad")
        Dim again = Path.Combine(Ui.Temp, "again.dad")
        Ui.Run(Sub()
                   Using form = Ui.Window()
                       form.IntBx.Text = "lo;any"
                       Ui.Click(form.PromChk)
                       Ui.Click(form.PktSizeChk)
                       form.PktSizeBx.Value = 200
                       form.BuffBx.Value = 3
                       Ui.Click(form.MFileChk)
                       Ui.Click(form.RBuffSizeChk)
                       form.RBuffSizeBx.Value = 7
                       form.RBuffSizeBx2.SelectedItem = "gigabyte(s)"
                       Ui.Click(form.StopCapChk4)
                       form.StopCapBx4.Value = 9
                       form.StopCapTimeBx.SelectedItem = "hour(s)"
                       form.FilterBx.Text = "udp"
                       Save(form, layout)
                   End Using
                   ' The saved layout is expected to be 26 lines; the refusal test cuts it to 25.
                   Assert.Equal(26, File.ReadAllLines(layout).Length)
                   Using form = Ui.Window()
                       Load(form, layout)
                       Assert.Equal("lo;any", form.IntBx.Text)
                       ' One click on PromChk before saving is expected to load back as unchecked.
                       Assert.False(form.PromChk.Checked)
                       ' Being enabled shows that loading MFileChk also enabled the ring-buffer
                       ' boxes.
                       Assert.True(form.RBuffSizeChk.Enabled)
                       Save(form, again)
                   End Using
                   ' Identical text means Load restored every field that Save writes.
                   Assert.Equal(File.ReadAllText(layout), File.ReadAllText(again))
               End Sub)
    End Sub

    <Fact>
    Public Sub LoadRefusesALayoutNotInItsForm()
        Dim layout = Path.Combine(Ui.Temp, "default.dad")
        Dim bad = Path.Combine(Ui.Temp, "bad.dad")
        Ui.Run(Sub()
                   Using form = Ui.Window()
                       Save(form, layout)
                       Dim lines = File.ReadAllLines(layout)
                       ' Each change breaks one thing: a missing last line, or a value at index 1,
                       ' 4, 10 or 11 that the form cannot take.
                       For Each change In {Sub() lines = lines.Take(25).ToArray(), Sub() lines(1) = "yes", Sub() lines(4) = "many", Sub() lines(10) = "5000", Sub() lines(11) = "bytes"}
                           ' Re-read so that each change starts from the intact file.
                           lines = File.ReadAllLines(layout)
                           change()
                           File.WriteAllLines(bad, lines)
                           Load(form, bad)
                           Assert.StartsWith("Unable to fully load layout!", Ui.Shown.Last())
                       Next
                       ' Exactly five messages: one refusal per bad load and none from Save.
                       Assert.Equal(5, Ui.Shown.Count)
                   End Using
               End Sub)
    End Sub

End Class
