<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdate))
        Me.tlpAppData = New System.Windows.Forms.TableLayoutPanel()
        Me.ckbUpdate = New System.Windows.Forms.CheckBox()
        Me.lnkUpdatePage = New System.Windows.Forms.LinkLabel()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.flpButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpAppData.SuspendLayout
        Me.flpButtons.SuspendLayout
        Me.tlpMain.SuspendLayout
        Me.SuspendLayout
        '
        'tlpAppData
        '
        Me.tlpAppData.ColumnCount = 1
        Me.tlpAppData.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.tlpAppData.Controls.Add(Me.ckbUpdate, 0, 2)
        Me.tlpAppData.Controls.Add(Me.lnkUpdatePage, 0, 1)
        Me.tlpAppData.Controls.Add(Me.lblUpdate, 0, 0)
        Me.tlpAppData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpAppData.Location = New System.Drawing.Point(3, 3)
        Me.tlpAppData.Name = "tlpAppData"
        Me.tlpAppData.RowCount = 3
        Me.tlpAppData.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.tlpAppData.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpAppData.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpAppData.Size = New System.Drawing.Size(405, 70)
        Me.tlpAppData.TabIndex = 0
        '
        'ckbUpdate
        '
        Me.ckbUpdate.AutoSize = true
        Me.ckbUpdate.Location = New System.Drawing.Point(3, 50)
        Me.ckbUpdate.Name = "ckbUpdate"
        Me.ckbUpdate.Size = New System.Drawing.Size(169, 17)
        Me.ckbUpdate.TabIndex = 9
        Me.ckbUpdate.Text = "Check for Updates on Startup"
        Me.ckbUpdate.UseVisualStyleBackColor = true
        '
        'lnkUpdatePage
        '
        Me.lnkUpdatePage.AutoSize = true
        Me.lnkUpdatePage.Location = New System.Drawing.Point(3, 34)
        Me.lnkUpdatePage.Name = "lnkUpdatePage"
        Me.lnkUpdatePage.Size = New System.Drawing.Size(168, 13)
        Me.lnkUpdatePage.TabIndex = 4
        Me.lnkUpdatePage.TabStop = true
        Me.lnkUpdatePage.Text = "http://www.archive-tool.example/update"
        Me.lnkUpdatePage.Visible = false
        '
        'lblUpdate
        '
        Me.lblUpdate.AutoSize = true
        Me.lblUpdate.Location = New System.Drawing.Point(3, 0)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(0, 13)
        Me.lblUpdate.TabIndex = 6
        '
        'flpButtons
        '
        Me.flpButtons.Controls.Add(Me.btnOK)
        Me.flpButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.flpButtons.Location = New System.Drawing.Point(3, 79)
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
        Me.tlpMain.Size = New System.Drawing.Size(411, 110)
        Me.tlpMain.TabIndex = 3
        '
        'frmUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(429, 128)
        Me.Controls.Add(Me.tlpMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmUpdate"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.tlpAppData.ResumeLayout(false)
        Me.tlpAppData.PerformLayout
        Me.flpButtons.ResumeLayout(false)
        Me.tlpMain.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents flpButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lnkUpdatePage As System.Windows.Forms.LinkLabel
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ckbUpdate As System.Windows.Forms.CheckBox
End Class
