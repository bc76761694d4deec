Public Class xSleepAbout

    Private Sub xSleepAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Everything shown comes from the assembly's own information.
        Me.Text = "About " & My.Application.Info.Title
        Me.TitleLabel.Text = My.Application.Info.Title
        ' The version's own ToString text follows the word Version, which the about test checks
        ' for.
        Me.VersionLabel.Text = "Version " & My.Application.Info.Version.ToString
        Me.CopyrightLabel.Text = My.Application.Info.Copyright
        Me.DescriptionLabel.Text = My.Application.Info.Description
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
