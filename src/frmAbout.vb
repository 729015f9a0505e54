''' <summary>
''' Fills the caption and a three-line label from the assembly's description, name and version when
''' the form loads, and closes the form with an OK result when its button is clicked.
''' </summary>
Public NotInheritable Class frmAbout
    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'Set the text with assembly informations
        Me.Text = String.Format("About {0} ({1})", My.Application.Info.Description, My.Application.Info.AssemblyName)
        lblAbout.Text = My.Application.Info.Description & vbCrLf & My.Application.Info.AssemblyName & vbCrLf & _
            "Version " & My.Application.Info.Version.ToString

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
End Class
