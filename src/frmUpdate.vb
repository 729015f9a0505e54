''' <summary>
''' Update dialog that compares the version string kept in settings with the running assembly's
''' version. It then shows either an offer with a download link or a note that the program is
''' current. It also loads the update option into a checkbox, and saves the checkbox only when OK is
''' pressed.
''' </summary>
Public NotInheritable Class frmUpdate
    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'Set the text with assembly informations
        Me.Text = String.Format("Update for {0} ({1})", My.Application.Info.Description, My.Application.Info.AssemblyName)

        'Check if available version is higher than current version
        Dim latestVersion As Version = Nothing
        If Version.TryParse(My.Settings.LatestVersion, latestVersion) AndAlso latestVersion > My.Application.Info.Version Then
            lblUpdate.Text = "Version " & My.Settings.LatestVersion & " is now available!" & vbCrLf & "Click the link below to get it."
            lnkUpdatePage.Visible = True
        Else
            lblUpdate.Text = "You already have the latest version!"
            lnkUpdatePage.Visible = False
        End If

        'Load checkbox optUpdate
        ckbUpdate.Checked = My.Settings.optUpdate

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Closing the form any other way leaves the stored update option unchanged.
        Me.DialogResult = Windows.Forms.DialogResult.OK

        'Save checkbox value
        My.Settings.optUpdate = ckbUpdate.Checked

        Me.Close()

    End Sub

    Private Sub lnkUpdatePage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkUpdatePage.LinkClicked
        System.Diagnostics.Process.Start("http://www.archive-tool.example/update")
    End Sub
End Class
