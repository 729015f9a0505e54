' Starts the program as it starts itself (My.MyApplication.Main) on a thread of its own, and acts
' on its windows from the test's thread as a user does.
Public Class Session
    Implements IDisposable

    Public Const Key As String = "REGISTRATION-KEY-PLACEHOLDER"
    Public Shared ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    ' One thread runs every start, the first to use the display, as the program's main thread does.
    Private Shared ReadOnly Starts As New Concurrent.BlockingCollection(Of String())
    Private Shared ReadOnly Ended As New Threading.AutoResetEvent(False)
    ' Under Mono a message loop may wait for a display event after its last window closed; a call
    ' on this control wakes it.
    Private Shared Waker As Control

    Shared Sub New()
        Dim ready As New Threading.ManualResetEvent(False)
        Dim control As Control = Nothing
        Dim ui As New Threading.Thread(Sub()
                                           control = New Control()
                                           control.CreateControl()
                                           ready.Set()
                                           For Each args As String() In Starts.GetConsumingEnumerable()
                                               ' Each start gets its own My.Application and My.Forms, as a new process does.
                                               For Each name As String In {"m_AppObjectProvider", "m_MyFormsObjectProvider"}
                                                   Dim provider As Reflection.FieldInfo = GetType(Global.ezXtract.My.MyApplication).Assembly.GetType("ezXtract.My.MyProject").GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
                                                   provider.FieldType.GetField("m_ThreadStaticValue", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Nothing)
                                               Next
                                               Global.ezXtract.My.MyApplication.Main(args)
                                               Ended.Set()
                                           Next
                                       End Sub) With {.IsBackground = True}
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        ready.WaitOne()
        Waker = control
    End Sub

    Public Sub New(ByVal ParamArray args() As String)
        Me.New(True, args)
    End Sub

    ' With reset False the settings of the previous start are kept, as for a second start.
    Public Sub New(ByVal reset As Boolean, ByVal ParamArray args() As String)
        If reset Then Global.ezXtract.My.Settings.Reset()
        File.Delete(Path.Combine(Folder, "Log.txt"))
        Starts.Add(args)
    End Sub

    ' The open windows of the program and its message and folder boxes.
    Public Shared Function Windows() As IEnumerable(Of Form)
        Return Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Assembly Is GetType(frmMain).Assembly OrElse {"MessageBoxForm", "DialogForm"}.Contains(f.GetType().Name)).ToList()
    End Function

    ' Waits for a shown window of the program that fits, once calls on it go to the program's
    ' thread: Mono records that thread a moment after the handle exists, and until then a call
    ' runs on the test's own thread, in the middle of the window's Load.
    Public Shared Function WaitFor(Of T As Form)(Optional ByVal fits As Func(Of T, Boolean) = Nothing) As T
        Dim until As Date = Now.AddSeconds(30)
        Do
            Try
                For Each f As T In Application.OpenForms.OfType(Of T)()
                    If f.Visible AndAlso f.InvokeRequired AndAlso (fits Is Nothing OrElse fits(f)) Then Return f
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

    ' Waits for a state that the window reaches through the display's events.
    Public Shared Sub Until(ByVal form As Form, ByVal reached As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(20)
        Do Until Read(form, reached)
            If Now > until Then Throw New TimeoutException()
            Threading.Thread.Sleep(100)
        Loop
    End Sub

    Public Shared Sub [Do](ByVal form As Form, ByVal a As Action)
        form.Invoke(a)
    End Sub

    ' Passes the registration dialog with the key it accepts.
    Public Sub Register()
        Dim dialog As frmRegister = WaitFor(Of frmRegister)()
        [Do](dialog, Sub() dialog.txbRegistrationKey.Text = Key)
        Click(dialog, dialog.btnOK)
    End Sub

    ' The main window, once its Load has ended (its caption is set after the last dialog of Load)
    ' with no other window of the program open, and the step that closed the last dialog has
    ' ended: a second call on its thread runs after that step.
    Public Function Main() As frmMain
        Dim form As frmMain = WaitFor(Of frmMain)(Function(f) f.Text <> "" AndAlso Windows().Count() = 1)
        [Do](form, Sub() form.Update())
        [Do](form, Sub() form.Update())
        Return form
    End Function

    ' A fresh start: registers and answers the first-run question with No.
    Public Shared Function Started(ByVal ParamArray args() As String) As Session
        Dim s As New Session(args)
        s.Register()
        Answer("No")
        Return s
    End Function

    ' Drops files and folders on the list.
    Public Shared Sub Drop(ByVal main As frmMain, ByVal ParamArray paths() As String)
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, paths), 0, 0, 0, DragDropEffects.All, DragDropEffects.All)
        [Do](main, Sub() Raise(main.ltvFiles, "OnDragDrop", e))
    End Sub

    Public Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {e})
    End Sub

    Public Shared Function Rows(ByVal main As frmMain) As String()
        Return Read(main, Function() main.ltvFiles.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(x) x.Text))).ToArray())
    End Function

    Public Shared Function LogText(ByVal main As frmMain) As String
        Return Read(main, Function() main.txbLog.Text)
    End Function

    ' Chooses the folder in the folder dialog and clicks OK, or Cancel when it is Nothing.
    Public Shared Sub ChooseFolder(ByVal folder As String)
        Dim dialog As Form = WaitFor(Of Form)(Function(f) f.GetType().Name = "DialogForm")
        Dim fields As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim browser As FolderBrowserDialog = Read(dialog, Function() dialog.GetType().GetField("owner", fields).GetValue(dialog))
        If folder IsNot Nothing Then
            ' Opens My Computer, then the file system's root and each folder down the path, and selects the last.
            Dim tree As TreeView = GetType(FolderBrowserDialog).GetField("folderBrowserTreeView", fields).GetValue(browser)
            [Do](dialog, Sub()
                             Dim node As TreeNode = tree.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "My Computer")
                             node.Expand()
                             node = node.Nodes.Cast(Of TreeNode)().First(Function(n) "/".Equals(n.Tag?.ToString()))
                             For Each part As String In folder.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                                 node.Expand()
                                 node = node.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = part)
                             Next
                             tree.SelectedNode = node
                         End Sub)
        End If
        Click(dialog, GetType(FolderBrowserDialog).GetField(If(folder Is Nothing, "cancelButton", "okButton"), fields).GetValue(browser))
    End Sub

    Public Shared Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ' Makes an archive holding NAME-a.txt and NAME-b.txt, NAME being the file name up to its first dot.
    Public Shared Function MakeArchive(ByVal folder As String, ByVal name As String, Optional ByVal password As String = "") As String
        Dim source As String = NewFolder()
        Dim base As String = name.Split("."c)(0)
        File.WriteAllText(Path.Combine(source, base & "-a.txt"), "a")
        File.WriteAllText(Path.Combine(source, base & "-b.txt"), "b")
        Dim info As New ProcessStartInfo("7z", String.Format("a {0} ""{1}"" ""{2}-a.txt"" ""{2}-b.txt""", If(password = "", "", "-p" & password), Path.Combine(folder, name), base))
        info.WorkingDirectory = source
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Dim p As Process = Process.Start(info)
        p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return Path.Combine(folder, name)
    End Function

    ' Closes what a test left open, the main window last, and waits for the program to end.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dim until As Date = Now.AddSeconds(30)
        Do
            Try
                Dim open As Form = Windows().LastOrDefault(Function(f) Not TypeOf f Is frmRegister)
                ' A window in the tray is shown again first, as a hidden one does not close.
                If open IsNot Nothing Then
                    open.BeginInvoke(Sub()
                                         open.Visible = True
                                         open.Close()
                                     End Sub)
                Else
                    Waker.BeginInvoke(New MethodInvoker(Sub() Waker.Update()))
                End If
            Catch ex As InvalidOperationException
            End Try
        Loop Until Ended.WaitOne(500) OrElse Now > until
    End Sub
End Class
