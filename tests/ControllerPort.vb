Imports System.IO

''' <summary>
''' A pseudo-terminal linked as COM3 in a folder of its own, with the controller stand-in (or
''' another command) on its other side, as the README's start command sets it up.
''' </summary>
Public Class ControllerPort
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly socat As Process

    Public Sub New(Optional ByVal command As String = Nothing)
        If command Is Nothing Then
            command = "mono " & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ControllerStandIn.exe")
        End If
        Directory.CreateDirectory(Folder)
        socat = Process.Start(New ProcessStartInfo("socat", "PTY,link=" & PortPath & ",raw,echo=0 EXEC:""" & command & """") With {.UseShellExecute = False})
        Dim deadline As DateTime = DateTime.Now.AddSeconds(10)
        While Not File.Exists(PortPath) AndAlso DateTime.Now < deadline
            Threading.Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>
    ''' A command for a controller that answers "B", busy, to the commands that match the shell
    ''' pattern busyCommands, and "S" to all others.
    ''' </summary>
    Public Shared Function BusyOn(ByVal busyCommands As String) As String
        Dim script As String = Path.GetTempFileName()
        File.WriteAllText(script, "while read -r line; do case ""$line"" in " & busyCommands & ") printf 'B\r\n';; *) printf 'S\r\n';; esac; done")
        Return "sh " & script
    End Function

    Public ReadOnly Property PortPath As String
        Get
            Return Path.Combine(Folder, "COM3")
        End Get
    End Property

    ''' <summary>Stops the controller: from then on nothing answers on the port.</summary>
    Public Sub [Stop]()
        If Not socat.HasExited Then
            socat.Kill()
            socat.WaitForExit()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        gController.Disconnect()
        [Stop]()
        Directory.Delete(Folder, True)
    End Sub
End Class
