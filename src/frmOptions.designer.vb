<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.flpAppearance = New System.Windows.Forms.FlowLayoutPanel
        Me.flpOpacity = New System.Windows.Forms.FlowLayoutPanel
        Me.lblOpacity = New System.Windows.Forms.Label
        Me.nudOpacity = New System.Windows.Forms.NumericUpDown
        Me.ckbCloseToSystemTray = New System.Windows.Forms.CheckBox
        Me.ckbMinimizeToSystemTray = New System.Windows.Forms.CheckBox
        Me.ckbAlwaysOnTop = New System.Windows.Forms.CheckBox
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel
        Me.flpButtons = New System.Windows.Forms.FlowLayoutPanel
        Me.tbcMain = New System.Windows.Forms.TabControl
        Me.tbpAppearance = New System.Windows.Forms.TabPage
        Me.tbpBehavior = New System.Windows.Forms.TabPage
        Me.flpBehavior = New System.Windows.Forms.FlowLayoutPanel
        Me.ckbStartWithWindows = New System.Windows.Forms.CheckBox
        Me.ckbUpdate = New System.Windows.Forms.CheckBox
        Me.ckbAutoRemove = New System.Windows.Forms.CheckBox
        Me.ckbSound = New System.Windows.Forms.CheckBox
        Me.flpAppearance.SuspendLayout()
        Me.flpOpacity.SuspendLayout()
        CType(Me.nudOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpMain.SuspendLayout()
        Me.flpButtons.SuspendLayout()
        Me.tbcMain.SuspendLayout()
        Me.tbpAppearance.SuspendLayout()
        Me.tbpBehavior.SuspendLayout()
        Me.flpBehavior.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(274, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(67, 22)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(347, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 22)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'flpAppearance
        '
        Me.flpAppearance.Controls.Add(Me.flpOpacity)
        Me.flpAppearance.Controls.Add(Me.ckbCloseToSystemTray)
        Me.flpAppearance.Controls.Add(Me.ckbMinimizeToSystemTray)
        Me.flpAppearance.Controls.Add(Me.ckbAlwaysOnTop)
        Me.flpAppearance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpAppearance.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpAppearance.Location = New System.Drawing.Point(3, 3)
        Me.flpAppearance.Name = "flpAppearance"
        Me.flpAppearance.Size = New System.Drawing.Size(403, 103)
        Me.flpAppearance.TabIndex = 1
        '
        'flpOpacity
        '
        Me.flpOpacity.Controls.Add(Me.lblOpacity)
        Me.flpOpacity.Controls.Add(Me.nudOpacity)
        Me.flpOpacity.Location = New System.Drawing.Point(3, 3)
        Me.flpOpacity.Name = "flpOpacity"
        Me.flpOpacity.Size = New System.Drawing.Size(105, 25)
        Me.flpOpacity.TabIndex = 3
        '
        'lblOpacity
        '
        Me.lblOpacity.Location = New System.Drawing.Point(3, 0)
        Me.lblOpacity.Name = "lblOpacity"
        Me.lblOpacity.Size = New System.Drawing.Size(46, 23)
        Me.lblOpacity.TabIndex = 1
        Me.lblOpacity.Text = "Opacity"
        Me.lblOpacity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudOpacity
        '
        Me.nudOpacity.Location = New System.Drawing.Point(55, 3)
        Me.nudOpacity.Name = "nudOpacity"
        Me.nudOpacity.Size = New System.Drawing.Size(44, 20)
        Me.nudOpacity.TabIndex = 2
        Me.nudOpacity.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'ckbCloseToSystemTray
        '
        Me.ckbCloseToSystemTray.AutoSize = True
        Me.ckbCloseToSystemTray.Location = New System.Drawing.Point(3, 34)
        Me.ckbCloseToSystemTray.Name = "ckbCloseToSystemTray"
        Me.ckbCloseToSystemTray.Size = New System.Drawing.Size(130, 17)
        Me.ckbCloseToSystemTray.TabIndex = 1
        Me.ckbCloseToSystemTray.Text = "Close To System Tray"
        Me.ckbCloseToSystemTray.UseVisualStyleBackColor = True
        '
        'ckbMinimizeToSystemTray
        '
        Me.ckbMinimizeToSystemTray.AutoSize = True
        Me.ckbMinimizeToSystemTray.Location = New System.Drawing.Point(3, 57)
        Me.ckbMinimizeToSystemTray.Name = "ckbMinimizeToSystemTray"
        Me.ckbMinimizeToSystemTray.Size = New System.Drawing.Size(143, 17)
        Me.ckbMinimizeToSystemTray.TabIndex = 0
        Me.ckbMinimizeToSystemTray.Text = "Minimize To System Tray"
        Me.ckbMinimizeToSystemTray.UseVisualStyleBackColor = True
        '
        'ckbAlwaysOnTop
        '
        Me.ckbAlwaysOnTop.AutoSize = True
        Me.ckbAlwaysOnTop.Location = New System.Drawing.Point(3, 80)
        Me.ckbAlwaysOnTop.Name = "ckbAlwaysOnTop"
        Me.ckbAlwaysOnTop.Size = New System.Drawing.Size(98, 17)
        Me.ckbAlwaysOnTop.TabIndex = 2
        Me.ckbAlwaysOnTop.Text = "Always On Top"
        Me.ckbAlwaysOnTop.UseVisualStyleBackColor = True
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 1
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpMain.Controls.Add(Me.flpButtons, 0, 1)
        Me.tlpMain.Controls.Add(Me.tbcMain, 0, 0)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(9, 9)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 2
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpMain.Size = New System.Drawing.Size(423, 175)
        Me.tlpMain.TabIndex = 2
        '
        'flpButtons
        '
        Me.flpButtons.Controls.Add(Me.btnCancel)
        Me.flpButtons.Controls.Add(Me.btnOK)
        Me.flpButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.flpButtons.Location = New System.Drawing.Point(3, 144)
        Me.flpButtons.Name = "flpButtons"
        Me.flpButtons.Size = New System.Drawing.Size(417, 28)
        Me.flpButtons.TabIndex = 2
        '
        'tbcMain
        '
        Me.tbcMain.Controls.Add(Me.tbpAppearance)
        Me.tbcMain.Controls.Add(Me.tbpBehavior)
        Me.tbcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcMain.Location = New System.Drawing.Point(3, 3)
        Me.tbcMain.Name = "tbcMain"
        Me.tbcMain.SelectedIndex = 0
        Me.tbcMain.Size = New System.Drawing.Size(417, 135)
        Me.tbcMain.TabIndex = 3
        '
        'tbpAppearance
        '
        Me.tbpAppearance.Controls.Add(Me.flpAppearance)
        Me.tbpAppearance.Location = New System.Drawing.Point(4, 22)
        Me.tbpAppearance.Name = "tbpAppearance"
        Me.tbpAppearance.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpAppearance.Size = New System.Drawing.Size(409, 109)
        Me.tbpAppearance.TabIndex = 0
        Me.tbpAppearance.Text = "Appearance"
        Me.tbpAppearance.UseVisualStyleBackColor = True
        '
        'tbpBehavior
        '
        Me.tbpBehavior.Controls.Add(Me.flpBehavior)
        Me.tbpBehavior.Location = New System.Drawing.Point(4, 22)
        Me.tbpBehavior.Name = "tbpBehavior"
        Me.tbpBehavior.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpBehavior.Size = New System.Drawing.Size(409, 109)
        Me.tbpBehavior.TabIndex = 1
        Me.tbpBehavior.Text = "Behavior"
        Me.tbpBehavior.UseVisualStyleBackColor = True
        '
        'flpBehavior
        '
        Me.flpBehavior.Controls.Add(Me.ckbStartWithWindows)
        Me.flpBehavior.Controls.Add(Me.ckbUpdate)
        Me.flpBehavior.Controls.Add(Me.ckbAutoRemove)
        Me.flpBehavior.Controls.Add(Me.ckbSound)
        Me.flpBehavior.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpBehavior.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpBehavior.Location = New System.Drawing.Point(3, 3)
        Me.flpBehavior.Name = "flpBehavior"
        Me.flpBehavior.Size = New System.Drawing.Size(403, 103)
        Me.flpBehavior.TabIndex = 2
        '
        'ckbStartWithWindows
        '
        Me.ckbStartWithWindows.AutoSize = True
        Me.ckbStartWithWindows.Location = New System.Drawing.Point(3, 3)
        Me.ckbStartWithWindows.Name = "ckbStartWithWindows"
        Me.ckbStartWithWindows.Size = New System.Drawing.Size(121, 17)
        Me.ckbStartWithWindows.TabIndex = 7
        Me.ckbStartWithWindows.Text = "Start With Windows"
        Me.ckbStartWithWindows.UseVisualStyleBackColor = True
        '
        'ckbUpdate
        '
        Me.ckbUpdate.AutoSize = True
        Me.ckbUpdate.Location = New System.Drawing.Point(3, 26)
        Me.ckbUpdate.Name = "ckbUpdate"
        Me.ckbUpdate.Size = New System.Drawing.Size(169, 17)
        Me.ckbUpdate.TabIndex = 8
        Me.ckbUpdate.Text = "Check for Updates on Startup"
        Me.ckbUpdate.UseVisualStyleBackColor = True
        '
        'ckbAutoRemove
        '
        Me.ckbAutoRemove.AutoSize = True
        Me.ckbAutoRemove.Location = New System.Drawing.Point(3, 49)
        Me.ckbAutoRemove.Name = "ckbAutoRemove"
        Me.ckbAutoRemove.Size = New System.Drawing.Size(231, 17)
        Me.ckbAutoRemove.TabIndex = 6
        Me.ckbAutoRemove.Text = "Auto Remove Extracted Archives From List"
        Me.ckbAutoRemove.UseVisualStyleBackColor = True
        '
        'ckbSound
        '
        Me.ckbSound.AutoSize = True
        Me.ckbSound.Location = New System.Drawing.Point(3, 72)
        Me.ckbSound.Name = "ckbSound"
        Me.ckbSound.Size = New System.Drawing.Size(138, 17)
        Me.ckbSound.TabIndex = 9
        Me.ckbSound.Text = "Play Sound When Done"
        Me.ckbSound.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(441, 193)
        Me.Controls.Add(Me.tlpMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.flpAppearance.ResumeLayout(False)
        Me.flpAppearance.PerformLayout()
        Me.flpOpacity.ResumeLayout(False)
        CType(Me.nudOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpMain.ResumeLayout(False)
        Me.flpButtons.ResumeLayout(False)
        Me.tbcMain.ResumeLayout(False)
        Me.tbpAppearance.ResumeLayout(False)
        Me.tbpBehavior.ResumeLayout(False)
        Me.flpBehavior.ResumeLayout(False)
        Me.flpBehavior.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents flpAppearance As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ckbMinimizeToSystemTray As System.Windows.Forms.CheckBox
    Friend WithEvents ckbCloseToSystemTray As System.Windows.Forms.CheckBox
    Friend WithEvents ckbAlwaysOnTop As System.Windows.Forms.CheckBox
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents flpButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents flpOpacity As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblOpacity As System.Windows.Forms.Label
    Friend WithEvents nudOpacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbcMain As System.Windows.Forms.TabControl
    Friend WithEvents tbpAppearance As System.Windows.Forms.TabPage
    Friend WithEvents tbpBehavior As System.Windows.Forms.TabPage
    Friend WithEvents flpBehavior As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ckbAutoRemove As System.Windows.Forms.CheckBox
    Friend WithEvents ckbStartWithWindows As System.Windows.Forms.CheckBox
    Friend WithEvents ckbUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents ckbSound As System.Windows.Forms.CheckBox
End Class
