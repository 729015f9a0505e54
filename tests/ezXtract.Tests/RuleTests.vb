' Tests of the rules, branches and error paths that the jobs rest on.
Public Class RuleTests

    <Fact>
    Public Sub ShippedFileTypesHaveSixFieldsOneExtensionEachAndAnImageEach()
        ' Trim removes whatever line-end whitespace the split on vbCr leaves at either end of a
        ' line.
        Dim lines() As String = Global.ezXtract.My.Resources.FileTypes.Split(vbCr)
        Dim fields As List(Of String()) = lines.Select(Function(l) l.Trim().Split(","c)).ToList()
        Assert.All(fields, Sub(f) Assert.Equal(6, f.Length))
        ' As many distinct first fields as lines: no extension is listed twice.
        Assert.Equal(lines.Length, fields.Select(Function(f) f(0)).Distinct().Count())
        ' The image indexes, sorted, are exactly 0 to 15: sixteen types, each with its own image.
        Assert.Equal(Enumerable.Range(0, 16), fields.Select(Function(f) CInt(f(4))).OrderBy(Function(i) i))
    End Sub

    <Fact>
    Public Sub FolderWalkListsShallowerFilesFirst()
        Dim folder As String = Session.NewFolder()
        Directory.CreateDirectory(Path.Combine(folder, "a", "b"))
        Directory.CreateDirectory(Path.Combine(folder, "c"))
        For Each name As String In {"a/b/deep.zip", "c/mid.zip", "top.zip"}
            File.WriteAllText(Path.Combine(folder, name), "")
        Next
        ' Depth decides the order, not the name: c/mid.zip comes before a/b/deep.zip although a
        ' sorts before c.
        Assert.Equal({"top.zip", "c/mid.zip", "a/b/deep.zip"}.Select(Function(n) Path.Combine(folder, n)), GetDirectoryArchives(folder))
    End Sub

    <Fact>
    Public Sub AssociateFileChecksItsArgumentsAndWritesAnIconOnlyWhenGiven()
        Dim program As String = Path.Combine(Session.Folder, "ezXtract.exe")
        ' An extension without its leading dot, an empty description and a program file that does
        ' not exist are each refused with ArgumentException.
        Assert.Throws(Of ArgumentException)(Sub() AssociateFile("zz1", "ezXtract.zz1", "Test", "", program))
        Assert.Throws(Of ArgumentException)(Sub() AssociateFile(".zz1", "ezXtract.zz1", "", "", program))
        Assert.Throws(Of ArgumentException)(Sub() AssociateFile(".zz1", "ezXtract.zz1", "Test", "", program & ".missing"))
        AssociateFile(".zz1", "ezXtract.zz1", "Test", "", program)
        ' With an empty icon no DefaultIcon key is written.
        Assert.Null(Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("ezXtract.zz1\DefaultIcon"))
        AssociateFile(".zz1", "ezXtract.zz1", "Test", "101", program)
        ' A given icon is stored as the program path, a comma and the number negated, so 101 gives
        ' ,-101.
        Assert.Equal(program & ",-101", Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("ezXtract.zz1\DefaultIcon").GetValue(""))
        DeassociateFile(".zz1")
        Assert.Null(Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("ezXtract.zz1"))
        ' Deassociating again, with nothing left to remove, must not throw.
        DeassociateFile(".zz1")
    End Sub

    <Fact>
    Public Sub WrongKeyIsRefusedAndTheDialogStays()
        Using s As New Session()
            Dim dialog As frmRegister = Session.WaitFor(Of frmRegister)()
            Session.Do(dialog, Sub() dialog.txbRegistrationKey.Text = "WRONG-KEY")
            Session.Click(dialog, dialog.btnOK)
            Assert.Equal("Invalid Registration Key!", Session.MessageText(Session.Message()))
            Session.Answer("OK")
            ' After OK the dialog is still shown and no key has been stored.
            Assert.True(Session.Read(dialog, Function() dialog.Visible))
            Assert.Equal("", Global.ezXtract.My.Settings.RegistrationKey)
            ' The right key is still accepted afterwards.
            s.Register()
            Session.Answer("No")
            s.Main()
        End Using
    End Sub

    <Fact>
    Public Sub AddArchiveSkipsOtherFilesAndListsUpToTheFirstDot()
        Dim folder As String = Session.NewFolder()
        Dim names() As String = {"notes.txt", "README", "backup.tar.gz"}
        Using s As Session = Session.Started()
            Dim main As frmMain = s.Main()
            ' AddArchive is called directly on paths never created: notes.txt and README have no
            ' supported type and are skipped, while backup.tar.gz is matched as GZip and named up
            ' to its first dot.
            Session.Do(main, Sub() Array.ForEach(names, Sub(n) main.AddArchive(Path.Combine(folder, n))))
            Assert.Equal({"backup|GZip Archive|" & folder}, Session.Rows(main))
        End Using
    End Sub

    <Fact>
    Public Sub OptionsCancelKeepsTheStoredValues()
        Using s As Session = Session.Started()
            Dim main As frmMain = s.Main()
            Session.Click(main, main.mniCustomize)
            Dim options As frmOptions = Session.WaitFor(Of frmOptions)()
            Session.Do(options, Sub() options.nudOpacity.Value = 50)
            Session.Click(options, options.btnCancel)
            s.Main()
            ' Cancel leaves the stored opacity at its default of 100.
            Assert.Equal(100, Global.ezXtract.My.Settings.optOpacity)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateCheckFailsWithoutServerAndFindsNoVersionInAPageWithout()
        Using s As Session = Session.Started()
            Dim main As frmMain = s.Main()
            ' No server runs at start, so the startup check is logged as Failed with an Error
            ' line.
            Assert.Matches("Check for Updates at: .* \.\.\. Failed!\r\nError: ", Session.LogText(main))
            Using server As New UpdateServerProcess("No news")
                Session.Click(main, main.mniCheckForUpdates)
                Dim update As frmUpdate = Session.WaitFor(Of frmUpdate)()
                ' A page with no version in it counts as no newer version, and the log's Latest
                ' Version line is left empty.
                Assert.Equal("You already have the latest version!", Session.Read(update, Function() update.lblUpdate.Text))
                Session.Click(update, update.btnOK)
            End Using
            Assert.EndsWith("Latest Version: " & vbCrLf, Session.LogText(main))
        End Using
    End Sub

End Class
