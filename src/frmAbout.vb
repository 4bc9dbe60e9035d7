Public Class frmAbout

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub lnkRENMEDEX_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRENMEDEX.LinkClicked

        System.Diagnostics.Process.Start("http://www.bookmark-tools.example/wiki/index.php/Main_Page")

    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.txtCompanyName.Text = My.Application.Info.Copyright
        Me.txtDescription.Text = My.Application.Info.Description
        ' The box's designer text acts as the format template, so "{0}.{1}" with version 2.5 would
        ' show "2.5"; the build and revision numbers are left out.
        Me.txtVersion.Text = String.Format(Me.txtVersion.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)

    End Sub

End Class
