' One test a job of the program, through its own start and windows.
Public Class JobTests

    <Fact>
    Public Sub J1_StartShowsRegistrationThenMainWindow()
        Using s As New Session()
            Assert.NotNull(Session.WaitFor(Of frmRegister)())
            s.Register()
            Session.Answer("No")
            Dim main As frmMain = s.Main()
            Assert.Equal("Archive Extractor (ezXtract)", Session.Read(main, Function() main.Text))
            Assert.Contains("Started at: ", Session.Read(main, Function() main.txbLog.Text))
        End Using
    End Sub

End Class
