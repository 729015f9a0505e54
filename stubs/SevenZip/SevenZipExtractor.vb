' Stand-in for the SevenZip library, which drives the Windows 7z.dll. Only the members that
' ezXtract calls are here, and the extraction itself is handed to the 7z program of p7zip-full.
Public Class SevenZipExtractor
    Implements IDisposable
    Private Shared LibraryPath As String
    Private ReadOnly ArchiveFullName As String
    Private ReadOnly Password As String

    ' Kept only: there is no 7z.dll to load here.
    Public Shared Sub SetLibraryPath(ByVal libraryPath As String)
        SevenZipExtractor.LibraryPath = libraryPath
    End Sub

    Public Sub New(ByVal archiveFullName As String)
        Me.New(archiveFullName, "")
    End Sub

    Public Sub New(ByVal archiveFullName As String, ByVal password As String)
        Me.ArchiveFullName = LocalPath(archiveFullName)
        Me.Password = password
    End Sub

    ' Extracts into the folder, overwriting, and throws with 7z's message when 7z fails. The
    ' password is always given, so 7z never asks for one.
    Public Sub ExtractArchive(ByVal directory As String)
        Dim info As New Diagnostics.ProcessStartInfo("7z", String.Format("x -y -aoa {0} {1} -- {2}", _
            Quote("-p" & Password), Quote("-o" & LocalPath(directory)), Quote(ArchiveFullName)))
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        Using p As Diagnostics.Process = Diagnostics.Process.Start(info)
            p.StandardInput.Close()
            Dim errors = p.StandardError.ReadToEndAsync()
            Dim output As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then
                Throw New IO.IOException(If(errors.Result.Trim() <> "", errors.Result, output).Trim())
            End If
        End Using
    End Sub

    ' Nothing is held open between calls: 7z opens and closes the archive itself.
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

    ' ezXtract builds Windows-style paths ("folder\name").
    Private Shared Function LocalPath(ByVal path As String) As String
        Return path.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

    Private Shared Function Quote(ByVal argument As String) As String
        Return """" & argument.Replace("\", "\\").Replace("""", "\""") & """"
    End Function
End Class
