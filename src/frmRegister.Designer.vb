<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegister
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
    Friend WithEvents tlpAppData As System.Windows.Forms.TableLayoutPanel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegister))
        Me.tlpAppData = New System.Windows.Forms.TableLayoutPanel()
        Me.lnkRegisterPage = New System.Windows.Forms.LinkLabel()
        Me.lblRegister = New System.Windows.Forms.Label()
        Me.gpbRegistrationKey = New System.Windows.Forms.GroupBox()
        Me.txbRegistrationKey = New System.Windows.Forms.TextBox()
        Me.flpButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpAppData.SuspendLayout
        Me.gpbRegistrationKey.SuspendLayout
        Me.flpButtons.SuspendLayout
        Me.tlpMain.SuspendLayout
        Me.SuspendLayout
        '
        'tlpAppData
        '
        Me.tlpAppData.ColumnCount = 1
        Me.tlpAppData.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.tlpAppData.Controls.Add(Me.lnkRegisterPage, 0, 2)
        Me.tlpAppData.Controls.Add(Me.lblRegister, 0, 1)
        Me.tlpAppData.Controls.Add(Me.gpbRegistrationKey, 0, 0)
        Me.tlpAppData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpAppData.Location = New System.Drawing.Point(3, 3)
        Me.tlpAppData.Name = "tlpAppData"
        Me.tlpAppData.RowCount = 3
        Me.tlpAppData.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.tlpAppData.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20!))
        Me.tlpAppData.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20!))
        Me.tlpAppData.Size = New System.Drawing.Size(405, 95)
        Me.tlpAppData.TabIndex = 0
        '
        'lnkRegisterPage
        '
        Me.lnkRegisterPage.AutoSize = true
        Me.lnkRegisterPage.Location = New System.Drawing.Point(3, 75)
        Me.lnkRegisterPage.Name = "lnkRegisterPage"
        Me.lnkRegisterPage.Size = New System.Drawing.Size(180, 13)
        Me.lnkRegisterPage.TabIndex = 4
        Me.lnkRegisterPage.TabStop = true
        Me.lnkRegisterPage.Text = "http://www.archive-tool.example/download"
        '
        'lblRegister
        '
        Me.lblRegister.AutoSize = true
        Me.lblRegister.Location = New System.Drawing.Point(3, 55)
        Me.lblRegister.Name = "lblRegister"
        Me.lblRegister.Size = New System.Drawing.Size(321, 13)
        Me.lblRegister.TabIndex = 6
        Me.lblRegister.Text = "Click the link below to register your product. Registration is FREE!"
        '
        'gpbRegistrationKey
        '
        Me.gpbRegistrationKey.Controls.Add(Me.txbRegistrationKey)
        Me.gpbRegistrationKey.Dock = System.Windows.Forms.DockStyle.Top
        Me.gpbRegistrationKey.Location = New System.Drawing.Point(3, 3)
        Me.gpbRegistrationKey.Name = "gpbRegistrationKey"
        Me.gpbRegistrationKey.Size = New System.Drawing.Size(399, 44)
        Me.gpbRegistrationKey.TabIndex = 7
        Me.gpbRegistrationKey.TabStop = false
        Me.gpbRegistrationKey.Text = "Registration Key"
        '
        'txbRegistrationKey
        '
        Me.txbRegistrationKey.Dock = System.Windows.Forms.DockStyle.Top
        Me.txbRegistrationKey.Location = New System.Drawing.Point(3, 16)
        Me.txbRegistrationKey.Name = "txbRegistrationKey"
        Me.txbRegistrationKey.Size = New System.Drawing.Size(393, 20)
        Me.txbRegistrationKey.TabIndex = 5
        '
        'flpButtons
        '
        Me.flpButtons.Controls.Add(Me.btnOK)
        Me.flpButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.flpButtons.Location = New System.Drawing.Point(3, 104)
        Me.flpButtons.Name = "flpButtons"
        Me.flpButtons.Size = New System.Drawing.Size(405, 28)
        Me.flpButtons.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(327, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = true
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 1
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.tlpMain.Controls.Add(Me.tlpAppData, 0, 0)
        Me.tlpMain.Controls.Add(Me.flpButtons, 0, 1)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(9, 9)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 2
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34!))
        Me.tlpMain.Size = New System.Drawing.Size(411, 135)
        Me.tlpMain.TabIndex = 3
        '
        'frmRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(429, 153)
        Me.Controls.Add(Me.tlpMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmRegister"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.tlpAppData.ResumeLayout(false)
        Me.tlpAppData.PerformLayout
        Me.gpbRegistrationKey.ResumeLayout(false)
        Me.gpbRegistrationKey.PerformLayout
        Me.flpButtons.ResumeLayout(false)
        Me.tlpMain.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents flpButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lnkRegisterPage As System.Windows.Forms.LinkLabel
    Friend WithEvents txbRegistrationKey As System.Windows.Forms.TextBox
    Friend WithEvents lblRegister As System.Windows.Forms.Label
    Friend WithEvents gpbRegistrationKey As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
