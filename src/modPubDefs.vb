' Shared helpers that edit the Windows registry and list files. File association writes an
' extension key that points to a program ID, then the ID's description, optional icon and open
' command under the classes root, and finally clears the user's Explorer override. Deassociation
' removes both keys. The startup helpers read, write or remove a value under the current user's
' Run key, and one function gathers every file below a folder breadth-first.
Imports System.IO.Path
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

Module modPubDefs
    ''' <summary>
    ''' Called with the two constants below, this tells the shell that file associations changed, so
    ''' Explorer can refresh icons and handlers.
    ''' </summary>
    Public Declare Auto Sub SHChangeNotify Lib "shell32.dll" Alias "SHChangeNotify" (ByVal wEventId As UInt32, ByVal uFlags As UInt32, ByVal dwItem1 As IntPtr, ByVal dwItem2 As IntPtr)

    Public Const SHCNE_ASSOCCHANGED As Int32 = &H8000000
    Public Const SHCNF_IDLIST As Int32 = &H0

    Public strCaption As String
    Public AppFullPath As String
    Public AppPath As String

    ''' <summary>
    ''' Every check runs before any registry write, so bad input throws without leaving a partial
    ''' association; for example ".abc" with name "Foo.File" gives .abc → Foo.File → description,
    ''' icon and Open command.
    ''' </summary>
    Sub AssociateFile(ByVal [extension] As String, ByVal name As String, ByVal description As String, ByVal iconPath As String, ByVal applicationPath As String)
        If (String.IsNullOrEmpty([extension]) _
                    OrElse Not [extension].StartsWith(".")) Then Throw New ArgumentException("Extension must not be null, must also start with '.'", "extension")
        If (String.IsNullOrEmpty(description)) Then Throw New ArgumentException("description must not be null", "description")
        If Not System.IO.File.Exists(applicationPath) Then Throw New ArgumentException("Application file does not exist", "applicationFile")

        Dim keys As RegistryKey = My.Computer.Registry.ClassesRoot
        Dim regkey As RegistryKey
        regkey = keys.CreateSubKey([extension])
        regkey.SetValue("", name, RegistryValueKind.String)
        regkey.Close()

        regkey = keys.CreateSubKey(name)
        regkey.SetValue("", description)
        regkey.Close()

        If iconPath = "" Then
            ' Use the OS icon           
        Else
            'Use the specified icon
            regkey = keys.CreateSubKey(name & "\DefaultIcon")
            ' With iconPath "101" the value becomes "C:\app.exe,-101", and the shell reads a
            ' negative number as a resource ID inside that file.
            regkey.SetValue("", applicationPath & ",-" & iconPath, RegistryValueKind.String)
            regkey.Close()
        End If

        regkey = keys.CreateSubKey(name & "\shell\Open\command")
        ' The quotes around the program and %l keep a path with spaces as one argument.
        regkey.SetValue("", """" & applicationPath & """ ""%l"" ", RegistryValueKind.String)
        regkey.Close()

        keys = Nothing

        Dim regUser As RegistryKey = My.Computer.Registry.CurrentUser
        ' The key is Nothing when the user never picked a program for this extension; it is opened
        ' writable so the value can be deleted.
        regkey = regUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & [extension], True)
        If (Not (regkey) Is Nothing) AndAlso Not (regkey.GetValue("Progid") Is Nothing) Then
            ' A per-user Progid overrides the classes-root choice, so removing it lets the new
            ' program ID take effect.
            regkey.DeleteValue("Progid")
        End If
        If Not regkey Is Nothing Then regkey.Close()
        regUser = Nothing
    End Sub

    Sub DeassociateFile(ByVal [extension] As String)
        Dim keys As RegistryKey = My.Computer.Registry.ClassesRoot
        ' The program ID is read from the extension key before that key is deleted, because it is
        ' stored only there; an unknown extension changes nothing.
        Dim fileAlias As RegistryKey = keys.OpenSubKey([extension])
        If (Not (fileAlias) Is Nothing) Then
            Dim name As String = CType(fileAlias.GetValue(""), String)
            keys.DeleteSubKeyTree([extension])
            ' The check avoids calling DeleteSubKeyTree on a missing key, which would throw.
            If Not name Is Nothing AndAlso Not (keys.OpenSubKey(name) Is Nothing) Then
                keys.DeleteSubKeyTree(name)
            End If
        End If
        keys = Nothing
    End Sub

    Public Function WillItRunAtStartup(ByVal AppName As String, ByVal ApplicationPath As String) As Boolean
        Dim regkey, key As RegistryKey
        key = My.Computer.Registry.CurrentUser
        ' CreateSubKey makes the Run key if absent, so the read below does not fail on a new
        ' profile.
        regkey = key.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
        With regkey
            If ApplicationPath = .GetValue(AppName) Then
                .Close()
                Return True
            End If
            .Close()
        End With
        key = Nothing
        Return False
    End Function

    Public Sub RunAtStartup(ByVal AppName As String, ByVal ApplicationPath As String)
        Dim regkey, key As RegistryKey
        key = My.Computer.Registry.CurrentUser
        regkey = key.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
        With regkey
            ' Any existing value with the same name is overwritten.
            .SetValue(AppName, ApplicationPath)
        End With
        key = Nothing
    End Sub

    Public Sub DontRunAtStartup(ByVal AppName As String)
        Dim regkey, key As RegistryKey
        key = My.Computer.Registry.CurrentUser
        regkey = key.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
        With regkey
            .OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            ' Passing False means no exception when the value is absent.
            .DeleteValue(AppName, False)
        End With
        key = Nothing
    End Sub

    ''' <summary>
    ''' A queue makes the walk breadth-first, so files of shallower folders come first; an
    ''' unreadable folder throws from GetFiles or GetDirectories and stops the walk.
    ''' </summary>
    Public Function GetDirectoryArchives(ByVal Path As String) As String()
        Dim DirList As New Generic.Queue(Of IO.DirectoryInfo)
        Dim FileNow As IO.FileInfo
        Dim DirNow As IO.DirectoryInfo
        Dim FileList As New ArrayList

        DirList.Enqueue(New IO.DirectoryInfo(Path))
        Do While DirList.Count > 0
            DirNow = DirList.Dequeue
            For Each FileNow In DirNow.GetFiles
                FileList.Add(FileNow.FullName)
            Next
            For Each DirNow In DirNow.GetDirectories
                DirList.Enqueue(DirNow)
            Next
        Loop
        Return DirectCast(FileList.ToArray(GetType(String)), String())

    End Function
End Module
