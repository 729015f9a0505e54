''' <summary>
''' Registration dialog that must end with a stored key: on load it titles itself from assembly info
''' and focuses the key box. Only one fixed key is accepted; it is saved to settings and the form
''' closes with OK, while any other way of closing ends the whole program.
''' </summary>
Public NotInheritable Class frmRegister
    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'Set the text with assembly informations
        Me.Text = String.Format("Register {0} ({1})", My.Application.Info.Description, My.Application.Info.AssemblyName)

        'Select input box
        txbRegistrationKey.Select()

    End Sub

    Private Sub frmRegister_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' btnOK_Click sets OK before calling Close, so only an accepted key gets past this check;
        ' every other close runs End.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            End
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txbRegistrationKey.Text = "REGISTRATION-KEY-PLACEHOLDER" Then
            My.Settings.RegistrationKey = txbRegistrationKey.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' A wrong key keeps the dialog open for another try and saves nothing.
            MsgBox("Invalid Registration Key!", vbExclamation)
        End If
    End Sub

    Private Sub lnkRegisterPage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRegisterPage.LinkClicked
        System.Diagnostics.Process.Start("http://www.archive-tool.example/download")
    End Sub
End Class
