' One test a job of the program, through its own start and windows.
Public Class JobTests

    <Fact>
    Public Sub J1_StartShowsRegistrationThenMainWindow()
        ' A plain Session resets the settings and deletes Log.txt before queuing the start, so the
        ' registration dialog must come first.
        Using s As New Session()
            Assert.NotNull(Session.WaitFor(Of frmRegister)())
            s.Register()
            ' Answer waits for the MsgBox itself, so it can follow Register, whose click is only
            ' queued.
            Session.Answer("No")
            ' Main returns only once Load has ended and no other window of the program is open, so
            ' the caption read below is final.
            Dim main As frmMain = s.Main()
            Assert.Equal("Archive Extractor (ezXtract)", Session.Read(main, Function() main.Text))
            Assert.Contains("Started at: ", Session.LogText(main))
        End Using
    End Sub

    <Fact>
    Public Sub J3_FirstRunQuestionAssociatesAndIsAskedOnce()
        ' Reset settings make this a first run, so the association question follows the accepted
        ' key.
        Using s As New Session()
            s.Register()
            Assert.Contains("as your default extractor?", Session.MessageText(Session.Message()))
            Session.Answer("Yes")
            Dim main As frmMain = s.Main()
            ' Each association is logged as the type's name, its extension in brackets, then the
            ' outcome.
            Assert.Contains("Associating: ZIP Archive (.zip) ... Done!", Session.LogText(main))
            Assert.NotNull(Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(".zip"))
        End Using
        ' With reset False the settings stored above carry over, so neither the key dialog nor the
        ' question comes again; an open MsgBox would make Main time out.
        Using s As New Session(False)
            Dim main As frmMain = s.Main()
            ' Removes the associations made above; the click is queued before Dispose's closing
            ' steps on the same thread, so it runs first.
            Session.Click(main, main.mniDeassociateSupportedFiles)
        End Using
    End Sub

    <Fact>
    Public Sub J4_DropListsArchivesOfFilesAndFolders()
        ' A top-level zip, a 7z one folder down, and a text file that is not an archive.
        Dim folder As String = Session.NewFolder()
        Dim inner As String = Path.Combine(folder, "inner")
        Directory.CreateDirectory(inner)
        Dim zip As String = Session.MakeArchive(folder, "one.zip")
        Session.MakeArchive(inner, "two.7z")
        File.WriteAllText(Path.Combine(folder, "notes.txt"), "not an archive")
        Using s As Session = Session.Started()
            Dim main As frmMain = s.Main()
            ' Dropping the folder walks it: each row is the name up to its first dot, the type's
            ' name and the holding folder, shallower files first, and notes.txt is left out.
            Session.Drop(main, folder)
            Assert.Equal({"one|ZIP Archive|" & folder, "two|7-Zip Archive|" & inner}, Session.Rows(main))
            ' A path already listed is not added twice: it is logged as Already Exists and its row
            ' becomes the only selection.
            Session.Drop(main, zip)
            Assert.Contains("Adding: " & zip & " ... Already Exists!", Session.LogText(main))
            Assert.Equal("2 Files - 1 Selected", Session.Read(main, Function() main.tslCount.Text))
            ' Rows are keyed by the archive's full path, so Items(zip) finds the row.
            Assert.True(Session.Read(main, Function() main.ltvFiles.Items(zip).Selected))
            ' An upper-case extension still maps to ZIP Archive, and the new row goes last.
            Session.Drop(main, Session.MakeArchive(inner, "THREE.ZIP"))
            Assert.Equal("THREE|ZIP Archive|" & inner, Session.Rows(main).Last())
        End Using
    End Sub

    <Fact>
    Public Sub J5_ArchivesOnTheCommandLineAreListed()
        Dim folder As String = Session.NewFolder()
        ' Paths given to Started reach My.MyApplication.Main as its arguments and are listed in
        ' that order.
        Using s As Session = Session.Started(Session.MakeArchive(folder, "one.zip"), Session.MakeArchive(folder, "two.7z"))
            Assert.Equal({"one|ZIP Archive|" & folder, "two|7-Zip Archive|" & folder}, Session.Rows(s.Main()))
        End Using
    End Sub

    <Fact>
    Public Sub J6_DeleteSelectAllAndClearRemoveRowsAndSaveTheLog()
        Dim folder As String = Session.NewFolder()
        ' one and two are kept so they can be dropped again once the list is empty.
        Dim one As String = Session.MakeArchive(folder, "one.zip"), two As String = Session.MakeArchive(folder, "two.zip")
        Using s As Session = Session.Started()
            Dim main As frmMain = s.Main()
            Session.Drop(main, one, two, Session.MakeArchive(folder, "three.zip"))
            ' Delete is raised straight on the list's OnKeyDown, as a key press would be, and
            ' takes away one of the three rows.
            Session.Do(main, Sub() Session.Raise(main.ltvFiles, "OnKeyDown", New KeyEventArgs(Keys.Delete)))
            Assert.Equal(2, Session.Rows(main).Length)
            Session.Click(main, main.btnClearSelected)
            Assert.Empty(Session.Rows(main))
            Session.Drop(main, one, two)
            ' Ctrl+A selects every row, which the count text shows as 2 of 2.
            Session.Do(main, Sub() Session.Raise(main.ltvFiles, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.A)))
            Assert.Equal("2 Files - 2 Selected", Session.Read(main, Function() main.tslCount.Text))
            Session.Click(main, main.btnClearSelected)
            Assert.Empty(Session.Rows(main))
            ' Log.txt was deleted when the Session began and the program is still open, so this
            ' text was written during this run, before any close.
            Dim saved As String = File.ReadAllText(Path.Combine(Session.Folder, "Log.txt"))
            Assert.Contains("Clearing: All ... Done!", saved)
            Assert.Contains("Clearing: " & one & " ... Done!", saved)
        End Using
    End Sub

    <Fact>
    Public Sub J7_ExtractToTheArchiveFolder()
        Dim folder As String = Session.NewFolder()
        Using s As Session = Session.Started(Session.MakeArchive(folder, "one.zip"))
            Dim main As frmMain = s.Main()
            ' The click is only queued; the LogText read below goes through Invoke on the same
            ' thread, so it runs after the extraction step.
            Session.Click(main, main.btnPath)
            ' Only the text after the Extracting: entry is checked, so the outcome is this
            ' archive's.
            Assert.Contains(" ... Done!", Session.LogText(main).Split({"Extracting: "}, StringSplitOptions.None)(1))
            ' MakeArchive put one-a.txt holding a and one-b.txt holding b into the archive, so
            ' both land beside it.
            Assert.Equal("a", File.ReadAllText(Path.Combine(folder, "one-a.txt")))
            Assert.True(File.Exists(Path.Combine(folder, "one-b.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub J8_ExtractToAFolderNamedAfterTheArchive()
        Dim folder As String = Session.NewFolder()
        Using s As Session = Session.Started(Session.MakeArchive(folder, "one.7z"))
            Dim main As frmMain = s.Main()
            Session.Click(main, main.mniFolder)
            ' A no-op Invoke that returns once the queued click has been handled, since the check
            ' below looks at the disk, not the form.
            Session.Read(main, Function() 0)
            ' The files land in a folder named one, the archive's name up to its first dot, inside
            ' the archive's folder.
            Assert.True(File.Exists(Path.Combine(folder, "one", "one-a.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub J9_ExtractToAChosenFolderAndNothingOnCancel()
        Dim folder As String = Session.NewFolder()
        Dim chosen As String = Session.NewFolder()
        Using s As Session = Session.Started(Session.MakeArchive(folder, "one.zip"))
            Dim main As frmMain = s.Main()
            Session.Click(main, main.btnBrowse)
            ' Cancel in the folder dialog; Main then waits until the dialog is gone.
            Session.ChooseFolder(Nothing)
            s.Main()
            Assert.Empty(Directory.GetFiles(chosen))
            Assert.Single(Session.Rows(main))
            Session.Click(main, main.mniBrowse)
            Session.ChooseFolder(chosen)
            ' ChooseFolder only queues the OK click, so the test polls for the extracted file.
            Session.Until(main, Function() File.Exists(Path.Combine(chosen, "one-a.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub J10_SelectedOnlyExtractsTheSelectedRows()
        Dim folder As String = Session.NewFolder()
        Using s As Session = Session.Started(Session.MakeArchive(folder, "one.zip"), Session.MakeArchive(folder, "two.zip"))
            Dim main As frmMain = s.Main()
            Session.Click(main, main.mniSelectedOnly)
            Assert.True(Session.Read(main, Function() main.mniSelectedOnly.Checked))
            Session.Click(main, main.btnPath)
            ' After the command-line start only the last row, two, is selected, so two is
            ' extracted and removed while one stays, unextracted.
            Assert.Equal({"one|ZIP Archive|" & folder}, Session.Rows(main))
            Assert.True(File.Exists(Path.Combine(folder, "two-a.txt")))
            Assert.False(File.Exists(Path.Combine(folder, "one-a.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub J11_PasswordProtectedArchives()
        Dim folder As String = Session.NewFolder()
        Using s As Session = Session.Started(Session.MakeArchive(folder, "secret.7z", "right"))
            Dim main As frmMain = s.Main()
            Session.Do(main, Sub() main.txbPassword.Text = "wrong")
            Session.Click(main, main.btnPath)
            ' A failed extraction logs Failed!, then an Error: line carrying 7z's message, and
            ' keeps the row.
            Assert.Contains(" ... Failed!" & vbCrLf & "Error: ", Session.LogText(main))
            Assert.Contains("Wrong password", Session.LogText(main))
            Assert.Single(Session.Rows(main))
            Session.Do(main, Sub() main.txbPassword.Text = "right")
            Session.Click(main, main.btnPath)
            Assert.Empty(Session.Rows(main))
            Assert.True(File.Exists(Path.Combine(folder, "secret-a.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub J12_AutoRemoveTakesEveryExtractedRow()
        Dim folder As String = Session.NewFolder()
        Using s As Session = Session.Started(Session.MakeArchive(folder, "one.zip"), Session.MakeArchive(folder, "two.zip"), Session.MakeArchive(folder, "three.zip"))
            Dim main As frmMain = s.Main()
            ' Extracting every row to its own folder removes all rows; each name is the
            ' assertion's message, to tell which archive is missing.
            Session.Click(main, main.mniPath)
            Assert.Empty(Session.Rows(main))
            For Each name As String In {"one", "two", "three"}
                Assert.True(File.Exists(Path.Combine(folder, name & "-a.txt")), name)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub J13_OptionsShowStoreAndApply()
        Using s As Session = Session.Started()
            Dim main As frmMain = s.Main()
            Session.Click(main, main.mniCustomize)
            Dim options As frmOptions = Session.WaitFor(Of frmOptions)()
            ' After a reset these are the defaults: minimize to tray and update checks on, start
            ' with Windows off.
            Assert.True(Session.Read(options, Function() options.ckbMinimizeToSystemTray.Checked AndAlso options.ckbUpdate.Checked AndAlso Not options.ckbStartWithWindows.Checked))
            Session.Do(options, Sub()
                                    options.nudOpacity.Value = 80
                                    options.ckbAlwaysOnTop.Checked = True
                                    options.ckbUpdate.Checked = False
                                    options.ckbStartWithWindows.Checked = True
                                End Sub)
            Session.Click(options, options.btnOK)
            ' Polled, as the OK click is only queued; the stored settings are read from the test's
            ' thread once the applied state is seen.
            Session.Until(main, Function() main.TopMost AndAlso Not main.mniCheckForUpdatesOnStartup.Checked)
            Assert.Equal(80, Global.ezXtract.My.Settings.optOpacity)
            Assert.False(Global.ezXtract.My.Settings.optUpdate)
            Dim run As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
            ' Start with Windows is a value in the user's Run key named after the program's
            ' caption.
            Assert.NotNull(Microsoft.Win32.Registry.CurrentUser.OpenSubKey(run).GetValue("Archive Extractor (ezXtract)"))
            Session.Click(main, main.mniCustomize)
            options = Session.WaitFor(Of frmOptions)()
            Session.Do(options, Sub() options.ckbStartWithWindows.Checked = False)
            Session.Click(options, options.btnOK)
            ' Main waits until the options dialog is gone, so the value has been removed by then.
            s.Main()
            Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey(run).GetValue("Archive Extractor (ezXtract)"))
        End Using
    End Sub

    <Fact>
    Public Sub J14_AssociateAndDeassociateSupportedTypes()
        Using s As Session = Session.Started()
            Dim main As frmMain = s.Main()
            Session.Click(main, main.mniAssociateSupportedFiles)
            ' Sixteen is one line per shipped file type, whose image indexes RuleTests checks to
            ' be 0 to 15; splitting on vbLf leaves each line's vbCr at its end.
            Assert.Equal(16, Session.LogText(main).Split(vbLf).Count(Function(l) l.StartsWith("Associating: ") AndAlso l.EndsWith(" ... Done!" & vbCr)))
            ' The class name is ezXtract followed by the extension, so .7z gives ezXtract.7z.
            Assert.Equal("ezXtract.7z", Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(".7z").GetValue(""))
            ' The open command is the program's quoted path, then the file as a quoted %l, then a
            ' trailing space.
            Assert.Equal("""" & AppFullPath & """ ""%l"" ", Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("ezXtract.7z\shell\Open\command").GetValue(""))
            Session.Click(main, main.mniDeassociateSupportedFiles)
            Assert.Equal(16, Session.LogText(main).Split(vbLf).Count(Function(l) l.StartsWith("Deassociating: ") AndAlso l.EndsWith(" ... Done!" & vbCr)))
            ' Deassociating removes both the extension key and the class key.
            Assert.Null(Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(".7z"))
            Assert.Null(Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("ezXtract.7z"))
        End Using
    End Sub

    <Fact>
    Public Sub J15_CheckForUpdates()
        Using s As Session = Session.Started(), server As New UpdateServerProcess("Version 1.2.3.4")
            Dim main As frmMain = s.Main()
            Session.Click(main, main.mniCheckForUpdates)
            Dim update As frmUpdate = Session.WaitFor(Of frmUpdate)()
            Assert.Contains("Version 1.2.3.4 is now available!", Session.Read(update, Function() update.lblUpdate.Text))
            Assert.True(Session.Read(update, Function() update.lnkUpdatePage.Visible))
            Session.Click(update, update.btnOK)
            ' The log records the running and the found version on two lines.
            Assert.Contains("Current Version: 1.0.0.0" & vbCrLf & "Latest Version: 1.2.3.4", Session.LogText(main))
        End Using
        Using server As New UpdateServerProcess("Version 1.0.0.0"), s As Session = Session.Started()
            Dim main As frmMain = s.Main()
            Session.Click(main, main.mniCheckForUpdates)
            Dim update As frmUpdate = Session.WaitFor(Of frmUpdate)()
            Assert.Equal("You already have the latest version!", Session.Read(update, Function() update.lblUpdate.Text))
            Session.Click(update, update.btnOK)
        End Using
    End Sub

    <Fact>
    Public Sub J16_UpdatesOnStartupOpenTheDialogOnlyForANewerVersion()
        Using server As New UpdateServerProcess("Version 2")
            Using s As Session = Session.Started()
                ' Main would time out had the startup check against the Version 2 page opened a
                ' dialog.
                Dim main As frmMain = s.Main()
                ' Unticking the menu item clears the stored update option at once.
                Session.Click(main, main.mniCheckForUpdatesOnStartup)
                Assert.False(Session.Read(main, Function() main.mniCheckForUpdatesOnStartup.Checked))
                Assert.False(Global.ezXtract.My.Settings.optUpdate)
            End Using
            server.Serve("Version 1.0.0.10")
            Using s As New Session()
                s.Register()
                ' The update dialog opens after the key is accepted and before the first-run
                ' question.
                Dim update As frmUpdate = Session.WaitFor(Of frmUpdate)()
                Session.Do(update, Sub() update.ckbUpdate.Checked = False)
                Session.Click(update, update.btnOK)
                Session.Answer("No")
                s.Main()
                Assert.False(Global.ezXtract.My.Settings.optUpdate)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub J17_About()
        Using s As Session = Session.Started()
            Dim main As frmMain = s.Main()
            Session.Click(main, main.mniAbout)
            Dim about As frmAbout = Session.WaitFor(Of frmAbout)()
            Assert.Equal("About Archive Extractor (ezXtract)", Session.Read(about, Function() about.Text))
            ' The label's three lines are the description, the assembly name, and Version with its
            ' number.
            Assert.Equal("Archive Extractor" & vbCrLf & "ezXtract" & vbCrLf & "Version 1.0.0.0", Session.Read(about, Function() about.lblAbout.Text))
            Session.Click(about, about.btnOK)
            s.Main()
        End Using
    End Sub

    <Fact>
    Public Sub J18_SystemTray()
        Using s As Session = Session.Started()
            Dim main As frmMain = s.Main()
            Dim bounds As Rectangle = Session.Read(main, Function() main.Bounds)
            ' Minimizing hides the window and shows the tray icon, polled as the display reports
            ' it.
            Session.Do(main, Sub() main.WindowState = FormWindowState.Minimized)
            Session.Until(main, Function() main.nfiMain.Visible AndAlso Not main.Visible)
            Threading.Thread.Sleep(1000)
            ' A left click raised on the tray icon's OnMouseClick brings the window back, at its
            ' old bounds, and hides the icon.
            Session.Do(main, Sub() Session.Raise(main.nfiMain, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
            Session.Until(main, Function() main.Visible AndAlso Not main.nfiMain.Visible)
            Assert.Equal(bounds, Session.Read(main, Function() main.Bounds))
            ' With close to tray set, closing only hides the window into the tray.
            Global.ezXtract.My.Settings.optCloseToSystemTray = True
            Session.Do(main, AddressOf main.Close)
            Assert.True(Session.Read(main, Function() main.nfiMain.Visible AndAlso Not main.Visible))
            ' Turned off again so that Dispose, which shows a hidden window before closing it,
            ' ends the program.
            Global.ezXtract.My.Settings.optCloseToSystemTray = False
        End Using
    End Sub

    <Fact>
    Public Sub J19_LogIsShownAndAppendedToLogTxtOnClose()
        Using s As Session = Session.Started()
            Assert.Contains("Started at: ", Session.LogText(s.Main()))
        End Using
        ' Dispose has waited for the program to end, so the log written on close is in the file.
        Dim saved As String = File.ReadAllText(Path.Combine(Session.Folder, "Log.txt"))
        Assert.Contains("Started at: ", saved)
        ' The saved log ends with a line of 50 dashes.
        Assert.EndsWith(New String("-"c, 50) & Environment.NewLine, saved)
    End Sub

End Class
