' Tests on the program started as a process of its own, for the jobs that end it, driven through
' the X display as a user does.
Public Class ProcessTests
    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
    Private Declare Function XInternAtom Lib "libX11.so.6" (ByVal display As IntPtr, ByVal name As String, ByVal onlyIfExists As Boolean) As IntPtr
    Private Declare Function XSendEvent Lib "libX11.so.6" (ByVal display As IntPtr, ByVal window As IntPtr, ByVal propagate As Boolean, ByVal mask As IntPtr, ByVal e() As Long) As Integer
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal display As IntPtr) As Integer

    Private Const MainWindow As String = "^Archive Extractor \(ezXtract\)$"

    Private Shared Function Start(ByVal home As String) As Process
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(Session.Folder, "ezXtract.exe") & """") With {.UseShellExecute = False}
        info.EnvironmentVariables("HOME") = home
        Return Process.Start(info)
    End Function

    Private Shared Function Xdotool(ByVal args As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output = p.StandardOutput.ReadToEndAsync()
        If Not p.WaitForExit(30000) Then p.Kill()
        Return output.Result.Trim()
    End Function

    ' The shown window whose title fits, waited for. The main window's menu and status strips
    ' carry its title too, and are made after it.
    Private Shared Function Window(ByVal title As String) As String
        Dim found As String = Xdotool("search --sync --onlyvisible --name """ & title & """")
        Assert.NotEqual("", found)
        Return found.Split(ChrW(10)).Min(Function(w) CLng(w)).ToString()
    End Function

    Private Shared Sub Keys(ByVal window As String, ByVal ParamArray typed() As String)
        Xdotool("windowfocus --sync " & window)
        Xdotool("type --delay 20 """ & typed(0) & """")
        Xdotool("key " & typed(1))
    End Sub

    ' Passes the registration dialog and answers No to the first-run question, with the keyboard.
    Private Shared Sub Register()
        Keys(Window("^Register "), Session.Key, "Tab Return")
        Keys(Window("^ezXtract$"), "", "Tab Return")
    End Sub

    ' Closes the window as a window manager does, with WM_DELETE_WINDOW.
    Private Shared Sub Close(ByVal window As String)
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        Dim e(23) As Long
        e(0) = 33
        e(2) = 1
        e(3) = display.ToInt64()
        e(4) = CLng(window)
        e(5) = XInternAtom(display, "WM_PROTOCOLS", False).ToInt64()
        e(6) = 32
        e(7) = XInternAtom(display, "WM_DELETE_WINDOW", False).ToInt64()
        XSendEvent(display, New IntPtr(CLng(window)), False, IntPtr.Zero, e)
        XCloseDisplay(display)
    End Sub

    <Fact>
    Public Sub J2_KeyIsStoredForTheNextStartAndClosingTheDialogEnds()
        Dim home As String = Session.NewFolder()
        Using p As Process = Start(home)
            Register()
            Close(Window(MainWindow))
            Assert.True(p.WaitForExit(20000))
        End Using
        Using p As Process = Start(home)
            Close(Window(MainWindow))
            Assert.True(p.WaitForExit(20000))
        End Using
        Using p As Process = Start(Session.NewFolder())
            Close(Window("^Register "))
            Assert.True(p.WaitForExit(20000))
        End Using
    End Sub

    <Fact>
    Public Sub J20_ExitEndsTheProgramAndSavesTheLog()
        Dim log As String = Path.Combine(Session.Folder, "Log.txt")
        Dim saved As Long = If(File.Exists(log), New FileInfo(log).Length, 0)
        Using p As Process = Start(Session.NewFolder())
            Register()
            Keys(Window(MainWindow), "", "ctrl+x")
            Assert.True(p.WaitForExit(20000))
        End Using
        Assert.Contains("Started at: ", File.ReadAllText(log).Substring(CInt(saved)))
    End Sub
End Class
