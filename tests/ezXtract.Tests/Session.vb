' Starts the program as it starts itself (My.MyApplication.Main) on a thread of its own, and acts
' on its windows from the test's thread as a user does.
Public Class Session
    Implements IDisposable

    Public Const Key As String = "REGISTRATION-KEY-PLACEHOLDER"
    Public Shared ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly UI As Threading.Thread

    Public Sub New(ByVal ParamArray args() As String)
        Global.ezXtract.My.Settings.Reset()
        File.Delete(Path.Combine(Folder, "Log.txt"))
        UI = New Threading.Thread(Sub() Global.ezXtract.My.MyApplication.Main(args))
        UI.SetApartmentState(Threading.ApartmentState.STA)
        UI.Start()
    End Sub

    ' Waits for a shown window of the program that fits.
    Public Shared Function WaitFor(Of T As Form)(Optional ByVal fits As Func(Of T, Boolean) = Nothing) As T
        Dim until As Date = Now.AddSeconds(30)
        Do
            Try
                For Each f As T In Application.OpenForms.OfType(Of T)()
                    If f.Visible AndAlso (fits Is Nothing OrElse fits(f)) Then Return f
                Next
            Catch ex As InvalidOperationException
            End Try
            If Now > until Then Throw New TimeoutException(GetType(T).Name)
            Threading.Thread.Sleep(50)
        Loop
    End Function

    ' The message of a MsgBox that is shown, with its buttons.
    Public Shared Function Message() As Form
        Return WaitFor(Of Form)(Function(f) f.GetType().Name = "MessageBoxForm")
    End Function

    Public Shared Function MessageText(ByVal box As Form) As String
        Return box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
    End Function

    ' Clicks the button of a shown MsgBox.
    Public Shared Sub Answer(ByVal button As String)
        Dim box As Form = Message()
        Click(box, box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button))
    End Sub

    ' Clicks as a user does; the click's handler may open a dialog, so this does not wait for it.
    Public Shared Sub Click(ByVal form As Form, ByVal target As Object)
        form.BeginInvoke(New MethodInvoker(AddressOf target.PerformClick))
    End Sub

    ' Runs a step on the program's thread and waits for it.
    Public Shared Function Read(Of R)(ByVal form As Form, ByVal f As Func(Of R)) As R
        Return form.Invoke(f)
    End Function

    Public Shared Sub [Do](ByVal form As Form, ByVal a As Action)
        form.Invoke(a)
    End Sub

    ' Passes the registration dialog with the key it accepts.
    Public Sub Register()
        Dim dialog As frmRegister = WaitFor(Of frmRegister)()
        [Do](dialog, Sub() dialog.txbRegistrationKey.Text = Key)
        Click(dialog, dialog.btnOK)
    End Sub

    ' The main window, once it is shown with no other window of the program open.
    Public Function Main() As frmMain
        Dim form As frmMain = WaitFor(Of frmMain)(Function(f) Application.OpenForms.Count = 1)
        [Do](form, Sub() Application.DoEvents())
        Return form
    End Function

    ' A fresh start: registers and answers the first-run question with No.
    Public Shared Function Started(ByVal ParamArray args() As String) As Session
        Dim s As New Session(args)
        s.Register()
        Answer("No")
        Return s
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            If TypeOf f Is frmMain Then f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
        Next
        UI.Join(20000)
    End Sub
End Class
