''' <summary>
''' Options dialog that copies saved user settings onto its controls when it loads, and writes them
''' back only when OK is clicked. The start-with-Windows choice is not kept in My.Settings: it is
''' read with WillItRunAtStartup and applied with RunAtStartup or DontRunAtStartup, keyed by
''' strCaption.
''' </summary>
Public Class frmOptions

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = String.Format("{0} ({1}) Options", _
                                My.Application.Info.Description, My.Application.Info.AssemblyName)

        With My.Settings
            ckbCloseToSystemTray.Checked = .optCloseToSystemTray
            ckbMinimizeToSystemTray.Checked = .optMinimizeToSystemTray
            ckbAlwaysOnTop.Checked = .optAlwaysOnTop
            ' NumericUpDown throws if the stored opacity lies outside the control's Minimum to
            ' Maximum range.
            nudOpacity.Value = .optOpacity
            ckbAutoRemove.Checked = .optAutoRemove
            ckbUpdate.Checked = .optUpdate
            ckbSound.Checked = .optSound
            ckbStartWithWindows.Checked = WillItRunAtStartup(strCaption, AppFullPath)
        End With

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        With My.Settings
            .optCloseToSystemTray = ckbCloseToSystemTray.Checked
            .optMinimizeToSystemTray = ckbMinimizeToSystemTray.Checked
            .optAlwaysOnTop = ckbAlwaysOnTop.Checked
            ' CInt rounds the Decimal half-to-even, so 2.5 becomes 2.
            .optOpacity = CInt(nudOpacity.Value)
            .optAutoRemove = ckbAutoRemove.Checked
            .optUpdate = ckbUpdate.Checked
            .optSound = ckbSound.Checked
            ' Save persists the values; without it they last only for this session.
            .Save()
            If ckbStartWithWindows.Checked Then
                RunAtStartup(strCaption, AppFullPath)
            Else
                DontRunAtStartup(strCaption)
            End If
        End With

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Settings are not touched here, so any edits made in the dialog are discarded.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

End Class
