Imports System.Diagnostics
Imports System.IO
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The service stand-in in its own process on a data folder of the test's (as tests/Shared/TestSupport.cs).</summary>
Public NotInheritable Class ServiceStandIn
    Implements IDisposable

    ''' <summary>
    ''' The service executable running as a child process under mono; Dispose is what stops it, so
    ''' every instance must be disposed.
    ''' </summary>
    Private ReadOnly m_process As Process
    Public ReadOnly DataFolder As String

    Public Shared Function NewTempFolder() As String
        ' Formatting the GUID with "N" gives 32 hex digits without hyphens, so every call makes a
        ' new, empty folder that no other test shares.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "fstest-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    Public Sub New(ByVal dataFolder As String)
        Me.DataFolder = dataFolder
        ' Both paths are quoted so that a folder name with spaces reaches the service as one
        ' argument.
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FileSureService.exe") & """ """ & dataFolder & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        m_process = Process.Start(info)
        ' Blocks until the service prints a line containing "listening", so a caller only connects
        ' once it is ready; Nothing means its output ended first.
        Dim line As String = m_process.StandardOutput.ReadLine()
        While line IsNot Nothing AndAlso Not line.Contains("listening")
            line = m_process.StandardOutput.ReadLine()
        End While
        If line Is Nothing Then Throw New InvalidOperationException("The service stand-in did not start")
        ' The rest of the output is drained on a background thread, so a full pipe cannot stall
        ' the service and the thread cannot keep the test process alive.
        Dim reader As New Thread(Sub() m_process.StandardOutput.ReadToEnd())
        reader.IsBackground = True
        reader.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill is only called on a running process; WaitForExit makes sure it is gone before its
        ' handle is released.
        If Not m_process.HasExited Then m_process.Kill()
        m_process.WaitForExit()
        m_process.Dispose()
    End Sub
End Class
