' Runs the main window of an archive extractor. Archives arrive from command-line arguments or
' drag and drop, are checked against a table of supported extensions loaded from a resource, and
' are listed in ltvFiles keyed by full path. The extract buttons and menu items pass each listed
' or selected item to ExtractArchive, which opens it with SevenZip.SevenZipExtractor and writes to
' the archive's own folder, a folder named after it, or a browsed folder. Every step reports to
' the txbLog box through Log, and SaveLog appends that text to a file beside the executable. Load
' must run LoadFileTypes and set the 7z library path before any archive is added or extracted.
Imports System.IO
Imports System.Media
Public Class frmMain

    ''' <summary>
    ''' Maps an extension with its leading dot to its clsFileType, comparing keys without regard to
    ''' case; LoadFileTypes fills it once, and AddArchive and the association routines read it.
    ''' </summary>
    Private FileTypes As Hashtable
    ''' <summary>
    ''' Window bounds captured by MinimizeToTray while the form is in normal state, so
    ''' RestoreFromTray can put it back at the same place and size.
    ''' </summary>
    Private FormBounds As Rectangle

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AppFullPath = Application.ExecutablePath
        AppPath = My.Application.Info.DirectoryPath
        ' The trailing backslash lets later code append file names directly, as in the Log.txt and
        ' 7z.dll paths.
        If Not AppPath.EndsWith("\") Then AppPath &= "\"

        ' File types must be loaded before the first-run association and before command-line
        ' archives are added, since both read FileTypes.
        Call LoadFileTypes()
        Call Log("Started at: " & FormatDateTime(Now, DateFormat.GeneralDate), False)

        ' Any stored key that differs from this text opens the registration dialog modally before
        ' the rest of startup runs.
        If (My.Settings.RegistrationKey <> "REGISTRATION-KEY-PLACEHOLDER") Then
            frmRegister.ShowDialog()
        End If

        ' Passing True marks a startup check, so the update form appears only when a newer version
        ' is found.
        If My.Settings.optUpdate Then CheckNewUpdates(True)

        '7-ZIP ASSOCIATION RUNS ONLY ONCE
        If My.Settings.FirstRun Then
            If MsgBox("Do you want to set " & My.Application.Info.AssemblyName & " as your default extractor?" _
             , MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then _
                AssociateFileTypes()
            ' Cleared whatever the answer was, so the question is asked only on the first run.
            My.Settings.FirstRun = False
        End If

        Me.Icon = My.Resources.Exe
        nfiMain.Icon = My.Resources.Tray
        strCaption = String.Format("{0} ({1})", My.Application.Info.Description, My.Application.Info.AssemblyName)
        ' The native library path has to be set before ExtractArchive creates any
        ' SevenZipExtractor.
        SevenZip.SevenZipExtractor.SetLibraryPath(String.Format("{0}7z.dll", AppPath))
        Call SetCaption()
        Call ApplyOptions()

        ' An archive opened through its association comes as a command-line argument.
        For Each strArgument As String In My.Application.CommandLineArgs
            Call AddArchive(strArgument)
        Next
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resize fires on minimize, and MinimizeToTray sets the state back to Normal, so the
        ' Resize that follows does not match this test and does not recurse.
        If My.Settings.optMinimizeToSystemTray AndAlso Me.WindowState = FormWindowState.Minimized Then Call MinimizeToTray()
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close is turned into hiding. Application.Exit from the menu raises a
        ' different CloseReason, so the form really closes and the log is saved.
        If My.Settings.optCloseToSystemTray AndAlso e.CloseReason = CloseReason.UserClosing Then
            Call MinimizeToTray()
            e.Cancel = True
        Else
            Call SaveLog()
        End If
    End Sub

    Private Sub nfiMain_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles nfiMain.MouseClick
        Call RestoreFromTray()
    End Sub

    Private Sub ltvFiles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ltvFiles.SelectedIndexChanged
        Call UpdateStatus()
    End Sub

    Private Sub ltvFiles_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ltvFiles.DragDrop
        Dim StrDroppedList() As String
        Dim StrFileFullName As String
        Dim StrDirFullName As String
        Dim StrDirArchives() As String

        Me.Cursor = Cursors.WaitCursor
        StrDroppedList = e.Data.GetData(DataFormats.FileDrop)

        ' Dropped files go straight to AddArchive. A dropped folder is expanded through
        ' GetDirectoryArchives, and each path it returns goes through AddArchive, which skips
        ' unsupported extensions.
        For Each StrFileFullName In StrDroppedList
            If File.Exists(StrFileFullName) Then
                Call Me.AddArchive(StrFileFullName)
            ElseIf Directory.Exists(StrFileFullName) Then
                StrDirArchives = GetDirectoryArchives(StrFileFullName)
                For Each StrDirFullName In StrDirArchives
                    Call Me.AddArchive(StrDirFullName)
                Next
            End If
        Next

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub ltvFiles_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ltvFiles.DragEnter
        ' Without an effect the drop is refused, so only file-list drags reach DragDrop.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.All
    End Sub

    Private Sub ltvFiles_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ltvFiles.KeyDown
        If e.KeyCode = Keys.Delete Then
            Call ClearSelectedArchives()
        ElseIf e.Control And e.KeyCode = Keys.A Then
            Dim Item As ListViewItem
            For Each Item In ltvFiles.Items
                Item.Selected = True
            Next
        End If

    End Sub

    Private Sub btnClearSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearSelected.Click
        ' With nothing selected the button clears the whole list. Either way, the log is then
        ' appended to the log file and emptied.
        If ltvFiles.SelectedItems.Count = 0 Then
            Call ClearAll()
        Else
            Call ClearSelectedArchives()
        End If
        Call SaveLog()
    End Sub

    Private Sub btnPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPath.Click
        ExtractToPath()
    End Sub

    Private Sub btnFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExtractToFolder()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ExtractTo()
    End Sub

    Private Sub mniPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniPath.Click
        ExtractToPath()
    End Sub

    Private Sub mniFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniFolder.Click
        ExtractToFolder()
    End Sub

    Private Sub mniBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniBrowse.Click
        ExtractTo()
    End Sub

    Private Sub mniSelectedOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniSelectedOnly.Click
        ' ExtractTo, ExtractToFolder and ExtractToPath read this check state to choose between the
        ' selected items and the whole list.
        mniSelectedOnly.Checked = Not mniSelectedOnly.Checked
    End Sub

    Private Sub mniCustomize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniCustomize.Click
        'SHOW OPTIONS FORM
        frmOptions.TopMost = Me.TopMost
        ' The dialog copies this form's TopMost and Opacity so it is not hidden behind the main
        ' window.
        frmOptions.Opacity = Me.Opacity
        frmOptions.ShowDialog()
        ' ApplyOptions re-reads the settings only when the dialog closes with OK.
        If frmOptions.DialogResult = DialogResult.OK Then _
           ApplyOptions()
    End Sub

    Private Sub mniCheckForUpdates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniCheckForUpdates.Click
        Call CheckNewUpdates()
    End Sub

    Private Sub mniCheckForUpdatesOnStartup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniCheckForUpdatesOnStartup.Click
        My.Settings.optUpdate = Not My.Settings.optUpdate
        ' Saved immediately, and the menu check is then set from the stored value rather than
        ' toggled on its own.
        My.Settings.Save()
        mniCheckForUpdatesOnStartup.Checked = My.Settings.optUpdate
    End Sub

    Private Sub mniAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniAbout.Click
        'SHOW ABOUT FORM
        frmAbout.TopMost = Me.TopMost
        frmAbout.Opacity = Me.Opacity
        frmAbout.ShowDialog()
    End Sub

    Private Sub mniExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniExit.Click
        Application.Exit()
    End Sub

    Private Sub mniAssociateSupportedFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniAssociateSupportedFiles.Click
        AssociateFileTypes()
        ' SHChangeNotify with SHCNE_ASSOCCHANGED tells the shell that associations changed, so it
        ' refreshes icons and default handlers.
        SHChangeNotify(SHCNE_ASSOCCHANGED, SHCNF_IDLIST, IntPtr.Zero, IntPtr.Zero)
    End Sub

    Private Sub mniDeassociateSupportedFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniDeassociateSupportedFiles.Click
        DeassociateFileTypes()
        SHChangeNotify(SHCNE_ASSOCCHANGED, SHCNF_IDLIST, IntPtr.Zero, IntPtr.Zero)
    End Sub

    Private Sub picBanner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBanner.Click
        ' Process.Start with a web address opens it with the shell's default handler for that
        ' address type.
        System.Diagnostics.Process.Start("http://www.vendor-store.example/track")
    End Sub

    Private Sub RestoreFromTray()
        ' Hides the tray icon and reapplies the bounds captured by MinimizeToTray before showing
        ' the form again.
        nfiMain.Visible = False
        Me.WindowState = FormWindowState.Normal
        Me.SetBounds(FormBounds.X, FormBounds.Y, FormBounds.Width, FormBounds.Height)
        Me.Visible = True
    End Sub

    Private Sub MinimizeToTray()
        nfiMain.Visible = True
        ' Switching back to Normal before reading Bounds stores the normal-size rectangle rather
        ' than the minimized one, and RestoreFromTray reapplies that rectangle.
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        FormBounds = Me.Bounds
        Me.Visible = False
    End Sub

    Private Sub SetCaption()
        ' strCaption is built in Load, and the same text serves as the window title, tray tooltip,
        ' status strip and menu strip text.
        Me.Text = strCaption
        nfiMain.Text = strCaption
        stsMain.Text = strCaption
        mnsMain.Text = strCaption
    End Sub

    Private Sub ApplyOptions()
        ' optOpacity is a percentage, so 85 becomes 0.85.
        Me.Opacity = My.Settings.optOpacity / 100
        Me.TopMost = My.Settings.optAlwaysOnTop
        mniCheckForUpdatesOnStartup.Checked = My.Settings.optUpdate
    End Sub

    Private Sub LoadFileTypes()
        '[FileType("EXTENSION")] = Text("Description") & Text("Type")
        FileTypes = New Hashtable(StringComparer.OrdinalIgnoreCase)

        ' Records are split on carriage returns, and Trim then drops the line feed left at the
        ' start of each record. Fields are comma separated: extension, name, description, an
        ' unread fourth field, icon id and icon path.
        Dim strFileTypes As String = My.Resources.FileTypes
        Dim arrFileTypes() As String = strFileTypes.Split(vbCr)
        Dim FileType As clsFileType
        Dim strFileType As String
        Dim arrFileType() As String

        For Each strFileType In arrFileTypes
            FileType = New clsFileType
            arrFileType = strFileType.Trim.Split(",")
            With FileType
                .Extension = arrFileType(0)
                .Name = arrFileType(1)
                .Description = arrFileType(2)
                .IconID = arrFileType(4)
                .IconPath = arrFileType(5)
            End With
            ' The key keeps the leading dot, e.g. ".zip", to match the lookup in AddArchive.
            ' Hashtable.Add throws on a repeated extension, and extensions are compared ignoring
            ' case.
            FileTypes.Add(FileType.Extension, FileType)
        Next

    End Sub

    Private Sub AssociateFileTypes()
        '[FileType("EXTENSION")] = Text("Description") & Text("Type")
        Dim FileType As clsFileType
        Dim ex As System.Exception

        ' Each type has its own Try, so a failed association is logged and the loop goes on with
        ' the remaining types.
        For Each FileType In FileTypes.Values
            Try
                Me.Log("Associating: " & FileType.Description & " (" & FileType.Extension & ")", True)
                ' AssociateFile receives AppFullPath so the association points at this executable.
                Call AssociateFile(FileType.Extension, FileType.Name, FileType.Description, FileType.IconPath, AppFullPath)
                Me.Log(" ... Done!", False)
            Catch ex
                Me.Log(" ... Failed!", False)
                Me.Log("Error: " & ex.ToString, False)
            End Try
        Next
    End Sub

    Private Sub DeassociateFileTypes()
        '[FileType("EXTENSION")] = Text("Description") & Text("Type")
        Dim FileType As clsFileType
        Dim ex As System.Exception

        ' Follows the same per-type Try and logging pattern as AssociateFileTypes, removing each
        ' association by extension.
        For Each FileType In FileTypes.Values
            Try
                Me.Log("Deassociating: " & FileType.Description & " (" & FileType.Extension & ")", True)
                Call DeassociateFile(FileType.Extension)
                Me.Log(" ... Done!", False)
            Catch ex
                Me.Log(" ... Failed!", False)
                Me.Log("Error: " & ex.ToString, False)
            End Try
        Next
    End Sub

    Private Sub Log(ByVal Msg As String, Optional ByVal KeepLine As Boolean = False)
        ' When KeepLine is True no line break is written, so a later " ... Done!" or " ...
        ' Failed!" finishes the same log line. Update repaints the box while long work runs on the
        ' UI thread.
        txbLog.AppendText(Msg & IIf(KeepLine, "", vbCrLf))
        txbLog.Update()
        txbLog.ScrollToCaret()
    End Sub

    Private Sub SaveLog()
        ' True opens Log.txt for appending, so each save adds the session text and a 50-dash
        ' separator after earlier entries. The box is then cleared so the same text is not saved
        ' twice.
        Dim SW As StreamWriter = New StreamWriter(AppPath & "Log.txt", True)
        SW.WriteLine(txbLog.Text)
        SW.WriteLine(New String("-", 50))
        SW.Flush()
        SW.Close()
        txbLog.Clear()
    End Sub

    Private Sub UpdateStatus()
        ' For example, 5 listed and 2 selected gives "5 Files - 2 Selected".
        tslCount.Text = ltvFiles.Items.Count & " Files - " & ltvFiles.SelectedItems.Count & " Selected"
        stsMain.Refresh()
    End Sub

    Private Sub ClearSelectedArchives()
        Dim Item As ListViewItem

        ' Each selected item goes through ClearArchive, which logs the removal and refreshes the
        ' count.
        For Each Item In ltvFiles.SelectedItems
            Call ClearArchive(Item)
        Next
    End Sub

    Private Sub ExtractTo()
        Dim DoExtractAll As Boolean = False

        Dim destPath As String
        ' Resetting the path first means a cancelled dialog leaves it empty, and the If below then
        ' skips extraction.
        fbdMain.SelectedPath = ""
        fbdMain.ShowDialog()

        If fbdMain.SelectedPath <> "" Then
            destPath = fbdMain.SelectedPath

            Dim Item As ListViewItem

            If mniSelectedOnly.Checked Then
                For Each Item In ltvFiles.SelectedItems
                    Call ExtractArchive(Item, destPath)
                    DoExtractAll = True
                Next
            Else
                ' Copying the items into an ArrayList lets ExtractArchive remove items under
                ' optAutoRemove without changing the collection being enumerated.
                For Each Item In New ArrayList(ltvFiles.Items)
                    Call ExtractArchive(Item, destPath)
                    DoExtractAll = True
                Next
            End If

            ' DoExtractAll only records that at least one item was tried. ExtractArchive handles
            ' its own failures, so the sound plays even if every extraction failed.
            If DoExtractAll Then Call PlayFinished()
        End If
    End Sub

    Private Sub ExtractToFolder()
        'This method extracts files to folder with path/archive name
        Dim DoExtractAll As Boolean = False
        Dim Item As ListViewItem

        If mniSelectedOnly.Checked Then
            For Each Item In ltvFiles.SelectedItems
                ' SubItems(2) holds the archive's folder and SubItems(0) its name without
                ' extension, both set in AddArchive; C:\dl\photos.zip extracts into C:\dl\photos.
                Call ExtractArchive(Item, Item.SubItems(2).Text & _
                IIf(Item.SubItems(2).Text.EndsWith("\"), "", "\") & Item.SubItems(0).Text)
                DoExtractAll = True
            Next
        Else
            For Each Item In New ArrayList(ltvFiles.Items)
                Call ExtractArchive(Item, Item.SubItems(2).Text & _
                IIf(Item.SubItems(2).Text.EndsWith("\"), "", "\") & Item.SubItems(0).Text)
                DoExtractAll = True
            Next
        End If

        If DoExtractAll Then Call PlayFinished()
    End Sub

    Private Sub ExtractToPath()
        Dim DoExtractAll As Boolean = False
        Dim Item As ListViewItem

        If mniSelectedOnly.Checked Then
            For Each Item In ltvFiles.SelectedItems
                ' Extracts beside each archive, into the folder held in SubItems(2).
                Call ExtractArchive(Item, Item.SubItems(2).Text)
                DoExtractAll = True
            Next
        Else
            For Each Item In New ArrayList(ltvFiles.Items)
                Call ExtractArchive(Item, Item.SubItems(2).Text)
                DoExtractAll = True
            Next
        End If

        If DoExtractAll Then Call PlayFinished()
    End Sub

    Private Sub PlayFinished()
        'PLAY FINISHED SOUND
        If My.Settings.optSound Then
            ' SoundPlayer.Play plays asynchronously, so the extract method returns without waiting
            ' for the sound.
            Dim player As New SoundPlayer(My.Resources.Finished)
            player.Play()
        End If
    End Sub

    Private Sub CheckNewUpdates(Optional ByVal StartUp As Boolean = False)
        ' Any failure in the request, reading or parsing jumps to ErrHandler, which closes
        ' whatever was opened and logs the error instead of raising it.
        On Error GoTo ErrHandler
        Log("Check for Updates at: " & FormatDateTime(Now, DateFormat.GeneralDate), True)

        Dim strLatestVersionContent As String
        Dim strLatestVersionURI As String = "http://www.product-updates.example/version.html"

        'find latest version
        '--------------------------------------------------------------------------------
        Dim objRequest As System.Net.WebRequest = System.Net.WebRequest.Create(strLatestVersionURI)
        Dim objResponse As System.Net.WebResponse = objRequest.GetResponse()
        'GET..
        Dim objStreamReader As StreamReader = New StreamReader(objResponse.GetResponseStream())
        strLatestVersionContent = objStreamReader.ReadToEnd()
        ' The pattern below takes the first run of digits and dots that follows the word version
        ' inside the body element, ignoring case. A body containing "Version 2.1.0" yields
        ' "2.1.0"; with no match, Value is empty and is still stored in LatestVersion.
        objStreamReader.Close()
        objResponse.Close()
        'PARSE...
        Dim strLatestVersion As String = System.Text.RegularExpressions.Regex.Match(strLatestVersionContent, "(?<=<body>[\s\S]*?version\s*)[\.\d]+(?=[\s\S]*</body>)", System.Text.RegularExpressions.RegexOptions.IgnoreCase).Value
        'COMPARE and SHOW UPDATE point to homepage
        '-----------------------------------------------------------------------
        My.Settings.LatestVersion = strLatestVersion

        Log(" ... Done!", False)
        Log("Current Version: " & My.Application.Info.Version.ToString, False)
        Log("Latest Version: " & strLatestVersion, False)

        ' A manual check always opens the update form. At startup it opens only when the stored
        ' latest version parses as a version newer than the current one, as frmUpdate decides.
        Dim latestVersion As Version = Nothing
        If (Not StartUp) OrElse (Version.TryParse(My.Settings.LatestVersion, latestVersion) AndAlso latestVersion > My.Application.Info.Version) Then
            frmUpdate.TopMost = Me.TopMost
            frmUpdate.Opacity = Me.Opacity
            frmUpdate.ShowDialog()
        End If

        Exit Sub
ErrHandler:
        ' Each object is closed only if it was created before the error occurred.
        If Not objStreamReader Is Nothing Then objStreamReader.Close()
        If Not objResponse Is Nothing Then objResponse.Close()
        Log(" ... Failed!", False)
        Log("Error: " & Err.Description, False)
    End Sub

    Private Sub ClearArchive(ByVal Item As ListViewItem)
        On Error GoTo ErrHandler
        ' Item.Name is the full-path key assigned in AddArchive, so the log shows the archive's
        ' full path.
        Call Log("Clearing: " & Item.Name, True)
        ltvFiles.Items.Remove(Item)
        Call UpdateStatus()
        Log(" ... Done!", False)
        Exit Sub
ErrHandler:
        Log(" ... Failed!", False)
        Log("Error: " & Err.Description, False)
    End Sub

    Private Sub ClearAll()
        On Error GoTo ErrHandler
        Call Log("Clearing: All", True)
        ltvFiles.Items.Clear()
        Call UpdateStatus()
        Log(" ... Done!", False)
        Exit Sub
ErrHandler:
        Log(" ... Failed!", False)
        Log("Error: " & Err.Description, False)
    End Sub

    Private Sub ExtractArchive(ByVal Item As ListViewItem, ByVal Path As String)
        On Error GoTo ErrHandler
        ' Item.Name, the full path, is the file SevenZipExtractor opens.
        Call Log("Extracting: " & Item.Name, True)
        Dim extractor As SevenZip.SevenZipExtractor

        ' A non-empty password box is passed to every archive extracted while it holds text.
        If txbPassword.Text = "" Then
            extractor = New SevenZip.SevenZipExtractor(Item.Name)
        Else
            extractor = New SevenZip.SevenZipExtractor(Item.Name, txbPassword.Text)
        End If

        extractor.ExtractArchive(Path)
        ' Disposed right after use to release the archive file; ErrHandler also disposes the
        ' extractor when extraction fails.
        extractor.Dispose()

        ' With optAutoRemove set, each extracted archive leaves the list and the count is
        ' refreshed.
        If My.Settings.optAutoRemove Then
            ltvFiles.Items.Remove(Item)
            Call UpdateStatus()
        End If

        Log(" ... Done!", False)
        Exit Sub
ErrHandler:
        If Not extractor Is Nothing Then extractor.Dispose()
        Log(" ... Failed!", False)
        Log("Error: " & Err.Description, False)
    End Sub

    Public Sub AddArchive(ByVal strFileFullName As String)
        Me.Log("Adding: " & strFileFullName, True)

        Dim strFileExtension As String
        Dim FileType As clsFileType
        Dim strFilePath As String
        Dim strFileName As String
        Dim Item As ListViewItem

        strFileExtension = ""
        ' Takes the text from the last dot onward, so C:\dl\photos.tar.gz yields ".gz"; a path
        ' with no dot keeps the empty extension.
        If strFileFullName.LastIndexOf(".") >= 0 Then strFileExtension = strFileFullName.Substring(strFileFullName.LastIndexOf("."))
        ' Hashtable returns Nothing for a missing key, so an unsupported extension is skipped
        ' without an error, and its "Adding:" log line is left open.
        FileType = FileTypes.Item(strFileExtension)

        If Not FileType Is Nothing Then
            strFilePath = strFileFullName.Substring(0, strFileFullName.LastIndexOf(Path.DirectorySeparatorChar))
            strFileName = strFileFullName.Substring(strFileFullName.LastIndexOf(Path.DirectorySeparatorChar) + 1)
            ' The display name stops at the first dot, so photos.tar.gz shows as photos.
            strFileName = strFileName.Substring(0, strFileName.IndexOf("."))

            ' The list is keyed by full path, so adding the same file again only reselects the
            ' existing entry.
            If ltvFiles.Items.ContainsKey(strFileFullName) Then
                Item = ltvFiles.Items.Item(strFileFullName)
                Me.Log(" ... Already Exists!", False)
            Else
                ' The item text is the name without extension, the key is the full path, and the
                ' image index comes from the file type. The description and folder become
                ' SubItems(1) and SubItems(2), which the extract methods read.
                Item = ltvFiles.Items.Add(strFileFullName, strFileName, FileType.IconID)
                Item.SubItems.Add(FileType.Description)
                Item.SubItems.Add(strFilePath)
                Me.Log(" ... Done!", False)
            End If

            ' Only the added or found item stays selected, and EnsureVisible scrolls the list to
            ' it.
            ltvFiles.SelectedItems.Clear()
            Item.Selected = True
            Item.EnsureVisible()
        End If

        ' Runs even when the extension was not supported, so the count stays current.
        Me.UpdateStatus()
    End Sub

End Class
