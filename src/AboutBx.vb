''' <summary>
''' Fills the about dialog's caption and labels from the assembly's application info when the dialog
''' loads. Clicking its links and the donate button hands external targets to the shell, and OK
''' closes the form.
''' </summary>
Public NotInheritable Class AboutBx

    Private Sub AboutBx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim applicationTitle As String
        ' An empty Title falls back to the assembly name with any extension stripped, so the
        ' caption still names the program.
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub LabelCompanyName_Click(sender As Object, e As EventArgs)

        Process.Start("mailto:selnotor@ellatix.com?subject=DumpCapUI")

    End Sub

    Private Sub Donate_Click(sender As Object, e As EventArgs) Handles Donate.Click

        Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")

    End Sub

    Private Sub EMail_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles EMail.LinkClicked

        ' Process.Start passes the mailto URI to the shell, which opens the default mail client
        ' with the subject already filled in.
        Process.Start("mailto:selnotor@ellatix.com?subject=DumpCapUI")

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("www.ellatix.com/dumpcapui")

    End Sub

    Private Sub TableLayoutPanel_Paint(sender As Object, e As PaintEventArgs) Handles TableLayoutPanel.Paint

    End Sub
End Class
