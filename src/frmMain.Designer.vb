<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.nfiMain = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.stsMain = New System.Windows.Forms.StatusStrip()
        Me.tslCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.mnsMain = New System.Windows.Forms.MenuStrip()
        Me.mniFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniExtract = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniPath = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniBrowse = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mniSelectedOnly = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniCustomize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mniAssociateSupportedFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniDeassociateSupportedFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniCheckForUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniCheckForUpdatesOnStartup = New System.Windows.Forms.ToolStripMenuItem()
        Me.imlFiles = New System.Windows.Forms.ImageList(Me.components)
        Me.ltvFiles = New System.Windows.Forms.ListView()
        Me.clhName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clhType = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clhPath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.gpbButtons = New System.Windows.Forms.GroupBox()
        Me.btnClearSelected = New System.Windows.Forms.Button()
        Me.btnPath = New System.Windows.Forms.Button()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txbPassword = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txbLog = New System.Windows.Forms.TextBox()
        Me.picBanner = New System.Windows.Forms.PictureBox()
        Me.fbdMain = New System.Windows.Forms.FolderBrowserDialog()
        Me.stsMain.SuspendLayout()
        Me.mnsMain.SuspendLayout()
        Me.tlpMain.SuspendLayout()
        Me.gpbButtons.SuspendLayout()
        CType(Me.picBanner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nfiMain
        '
        '
        'stsMain
        '
        Me.stsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslCount})
        Me.stsMain.Location = New System.Drawing.Point(0, 429)
        Me.stsMain.Name = "stsMain"
        Me.stsMain.Size = New System.Drawing.Size(671, 22)
        Me.stsMain.TabIndex = 1
        '
        'tslCount
        '
        Me.tslCount.Name = "tslCount"
        Me.tslCount.Size = New System.Drawing.Size(0, 17)
        '
        'mnsMain
        '
        Me.mnsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniFile, Me.mniExtract, Me.mniOptions, Me.mniHelp, Me.UpdateToolStripMenuItem})
        Me.mnsMain.Location = New System.Drawing.Point(0, 0)
        Me.mnsMain.Name = "mnsMain"
        Me.mnsMain.Size = New System.Drawing.Size(671, 24)
        Me.mnsMain.TabIndex = 2
        '
        'mniFile
        '
        Me.mniFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniExit})
        Me.mniFile.Name = "mniFile"
        Me.mniFile.Size = New System.Drawing.Size(35, 20)
        Me.mniFile.Text = "&File"
        '
        'mniExit
        '
        Me.mniExit.Name = "mniExit"
        Me.mniExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mniExit.Size = New System.Drawing.Size(130, 22)
        Me.mniExit.Text = "E&xit"
        '
        'mniExtract
        '
        Me.mniExtract.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniPath, Me.mniFolder, Me.mniBrowse, Me.mniSep3, Me.mniSelectedOnly})
        Me.mniExtract.Name = "mniExtract"
        Me.mniExtract.Size = New System.Drawing.Size(54, 20)
        Me.mniExtract.Text = "Extract"
        '
        'mniPath
        '
        Me.mniPath.Name = "mniPath"
        Me.mniPath.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mniPath.Size = New System.Drawing.Size(249, 22)
        Me.mniPath.Text = "To the Archive &Path"
        '
        'mniFolder
        '
        Me.mniFolder.Name = "mniFolder"
        Me.mniFolder.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mniFolder.Size = New System.Drawing.Size(249, 22)
        Me.mniFolder.Text = "To &Folder with Archive Name"
        '
        'mniBrowse
        '
        Me.mniBrowse.Name = "mniBrowse"
        Me.mniBrowse.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mniBrowse.Size = New System.Drawing.Size(249, 22)
        Me.mniBrowse.Text = "&To ..."
        '
        'mniSep3
        '
        Me.mniSep3.Name = "mniSep3"
        Me.mniSep3.Size = New System.Drawing.Size(246, 6)
        '
        'mniSelectedOnly
        '
        Me.mniSelectedOnly.Name = "mniSelectedOnly"
        Me.mniSelectedOnly.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mniSelectedOnly.Size = New System.Drawing.Size(249, 22)
        Me.mniSelectedOnly.Text = "Selected Only"
        '
        'mniOptions
        '
        Me.mniOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniCustomize, Me.mniSep1, Me.mniAssociateSupportedFiles, Me.mniDeassociateSupportedFiles})
        Me.mniOptions.Name = "mniOptions"
        Me.mniOptions.Size = New System.Drawing.Size(56, 20)
        Me.mniOptions.Text = "&Options"
        '
        'mniCustomize
        '
        Me.mniCustomize.Name = "mniCustomize"
        Me.mniCustomize.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mniCustomize.Size = New System.Drawing.Size(248, 22)
        Me.mniCustomize.Text = "Customize"
        '
        'mniSep1
        '
        Me.mniSep1.Name = "mniSep1"
        Me.mniSep1.Size = New System.Drawing.Size(245, 6)
        '
        'mniAssociateSupportedFiles
        '
        Me.mniAssociateSupportedFiles.Name = "mniAssociateSupportedFiles"
        Me.mniAssociateSupportedFiles.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mniAssociateSupportedFiles.Size = New System.Drawing.Size(248, 22)
        Me.mniAssociateSupportedFiles.Text = "&Associate Supported Files"
        '
        'mniDeassociateSupportedFiles
        '
        Me.mniDeassociateSupportedFiles.Name = "mniDeassociateSupportedFiles"
        Me.mniDeassociateSupportedFiles.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mniDeassociateSupportedFiles.Size = New System.Drawing.Size(248, 22)
        Me.mniDeassociateSupportedFiles.Text = "&Deassociate Supported Files"
        '
        'mniHelp
        '
        Me.mniHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniAbout})
        Me.mniHelp.Name = "mniHelp"
        Me.mniHelp.Size = New System.Drawing.Size(40, 20)
        Me.mniHelp.Text = "&Help"
        '
        'mniAbout
        '
        Me.mniAbout.Name = "mniAbout"
        Me.mniAbout.Size = New System.Drawing.Size(103, 22)
        Me.mniAbout.Text = "&About"
        '
        'UpdateToolStripMenuItem
        '
        Me.UpdateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniCheckForUpdates, Me.mniCheckForUpdatesOnStartup})
        Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
        Me.UpdateToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.UpdateToolStripMenuItem.Text = "&Update"
        '
        'mniCheckForUpdates
        '
        Me.mniCheckForUpdates.Name = "mniCheckForUpdates"
        Me.mniCheckForUpdates.Size = New System.Drawing.Size(217, 22)
        Me.mniCheckForUpdates.Text = "Check for Updates"
        '
        'mniCheckForUpdatesOnStartup
        '
        Me.mniCheckForUpdatesOnStartup.Name = "mniCheckForUpdatesOnStartup"
        Me.mniCheckForUpdatesOnStartup.Size = New System.Drawing.Size(217, 22)
        Me.mniCheckForUpdatesOnStartup.Text = "Check for Updates on Startup"
        '
        'imlFiles
        '
        Me.imlFiles.ImageStream = CType(resources.GetObject("imlFiles.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlFiles.TransparentColor = System.Drawing.Color.Transparent
        Me.imlFiles.Images.SetKeyName(0, "00.ico")
        Me.imlFiles.Images.SetKeyName(1, "01.ico")
        Me.imlFiles.Images.SetKeyName(2, "02.ico")
        Me.imlFiles.Images.SetKeyName(3, "03.ico")
        Me.imlFiles.Images.SetKeyName(4, "04.ico")
        Me.imlFiles.Images.SetKeyName(5, "05.ico")
        Me.imlFiles.Images.SetKeyName(6, "06.ico")
        Me.imlFiles.Images.SetKeyName(7, "07.ico")
        Me.imlFiles.Images.SetKeyName(8, "08.ico")
        Me.imlFiles.Images.SetKeyName(9, "09.ico")
        Me.imlFiles.Images.SetKeyName(10, "10.ico")
        Me.imlFiles.Images.SetKeyName(11, "11.ico")
        Me.imlFiles.Images.SetKeyName(12, "12.ico")
        Me.imlFiles.Images.SetKeyName(13, "13.ico")
        Me.imlFiles.Images.SetKeyName(14, "14.ico")
        Me.imlFiles.Images.SetKeyName(15, "15.ico")
        '
        'ltvFiles
        '
        Me.ltvFiles.AllowDrop = True
        Me.ltvFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clhName, Me.clhType, Me.clhPath})
        Me.ltvFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ltvFiles.FullRowSelect = True
        Me.ltvFiles.HideSelection = False
        Me.ltvFiles.Location = New System.Drawing.Point(3, 79)
        Me.ltvFiles.Name = "ltvFiles"
        Me.ltvFiles.Size = New System.Drawing.Size(665, 143)
        Me.ltvFiles.SmallImageList = Me.imlFiles
        Me.ltvFiles.TabIndex = 3
        Me.ltvFiles.UseCompatibleStateImageBehavior = False
        Me.ltvFiles.View = System.Windows.Forms.View.Details
        '
        'clhName
        '
        Me.clhName.Text = "Name"
        Me.clhName.Width = 126
        '
        'clhType
        '
        Me.clhType.Text = "Type"
        Me.clhType.Width = 94
        '
        'clhPath
        '
        Me.clhPath.Text = "Path"
        Me.clhPath.Width = 292
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 1
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.Controls.Add(Me.gpbButtons, 0, 2)
        Me.tlpMain.Controls.Add(Me.ltvFiles, 0, 1)
        Me.tlpMain.Controls.Add(Me.txbLog, 0, 3)
        Me.tlpMain.Controls.Add(Me.picBanner, 0, 0)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 24)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 4
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 76.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 89.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 91.0!))
        Me.tlpMain.Size = New System.Drawing.Size(671, 405)
        Me.tlpMain.TabIndex = 4
        '
        'gpbButtons
        '
        Me.gpbButtons.Controls.Add(Me.btnClearSelected)
        Me.gpbButtons.Controls.Add(Me.btnPath)
        Me.gpbButtons.Controls.Add(Me.btnBrowse)
        Me.gpbButtons.Controls.Add(Me.txbPassword)
        Me.gpbButtons.Controls.Add(Me.lblPassword)
        Me.gpbButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gpbButtons.Location = New System.Drawing.Point(3, 228)
        Me.gpbButtons.Name = "gpbButtons"
        Me.gpbButtons.Size = New System.Drawing.Size(665, 83)
        Me.gpbButtons.TabIndex = 5
        Me.gpbButtons.TabStop = False
        '
        'btnClearSelected
        '
        Me.btnClearSelected.Location = New System.Drawing.Point(9, 19)
        Me.btnClearSelected.Name = "btnClearSelected"
        Me.btnClearSelected.Size = New System.Drawing.Size(75, 49)
        Me.btnClearSelected.TabIndex = 1
        Me.btnClearSelected.Text = "Clear"
        Me.btnClearSelected.UseVisualStyleBackColor = True
        '
        'btnPath
        '
        Me.btnPath.Location = New System.Drawing.Point(113, 19)
        Me.btnPath.Name = "btnPath"
        Me.btnPath.Size = New System.Drawing.Size(86, 49)
        Me.btnPath.TabIndex = 2
        Me.btnPath.Text = "Extract To Same Path"
        Me.btnPath.UseVisualStyleBackColor = True
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(205, 19)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(106, 49)
        Me.btnBrowse.TabIndex = 4
        Me.btnBrowse.Text = "Extract To Another Folder"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txbPassword
        '
        Me.txbPassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txbPassword.Location = New System.Drawing.Point(492, 48)
        Me.txbPassword.Name = "txbPassword"
        Me.txbPassword.Size = New System.Drawing.Size(164, 20)
        Me.txbPassword.TabIndex = 4
        '
        'lblPassword
        '
        Me.lblPassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPassword.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Location = New System.Drawing.Point(538, 19)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(72, 26)
        Me.lblPassword.TabIndex = 3
        Me.lblPassword.Text = "Password"
        Me.lblPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbLog
        '
        Me.txbLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txbLog.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbLog.Location = New System.Drawing.Point(3, 317)
        Me.txbLog.Multiline = True
        Me.txbLog.Name = "txbLog"
        Me.txbLog.ReadOnly = True
        Me.txbLog.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txbLog.Size = New System.Drawing.Size(665, 85)
        Me.txbLog.TabIndex = 4
        '
        'picBanner
        '
        Me.picBanner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBanner.Image = CType(resources.GetObject("picBanner.Image"), System.Drawing.Image)
        Me.picBanner.Location = New System.Drawing.Point(3, 3)
        Me.picBanner.Name = "picBanner"
        Me.picBanner.Size = New System.Drawing.Size(665, 70)
        Me.picBanner.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picBanner.TabIndex = 8
        Me.picBanner.TabStop = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(671, 451)
        Me.Controls.Add(Me.tlpMain)
        Me.Controls.Add(Me.stsMain)
        Me.Controls.Add(Me.mnsMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnsMain
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.stsMain.ResumeLayout(False)
        Me.stsMain.PerformLayout()
        Me.mnsMain.ResumeLayout(False)
        Me.mnsMain.PerformLayout()
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.gpbButtons.ResumeLayout(False)
        Me.gpbButtons.PerformLayout()
        CType(Me.picBanner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nfiMain As System.Windows.Forms.NotifyIcon
    Friend WithEvents stsMain As System.Windows.Forms.StatusStrip
    Friend WithEvents mnsMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mniFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imlFiles As System.Windows.Forms.ImageList
    Friend WithEvents ltvFiles As System.Windows.Forms.ListView
    Friend WithEvents clhName As System.Windows.Forms.ColumnHeader
    Friend WithEvents clhType As System.Windows.Forms.ColumnHeader
    Friend WithEvents clhPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mniExtract As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txbLog As System.Windows.Forms.TextBox
    Friend WithEvents tslCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents fbdMain As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents mniOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mniAssociateSupportedFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniDeassociateSupportedFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniCustomize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniPath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniBrowse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mniSelectedOnly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClearSelected As System.Windows.Forms.Button
    Friend WithEvents btnPath As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txbPassword As System.Windows.Forms.TextBox
    Friend WithEvents picBanner As System.Windows.Forms.PictureBox
    Friend WithEvents UpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniCheckForUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniCheckForUpdatesOnStartup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gpbButtons As System.Windows.Forms.GroupBox

End Class
