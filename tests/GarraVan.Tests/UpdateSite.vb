Imports System.Net.Sockets

''' <summary>
''' The update site www.updates.example on this machine (port 80; the host name maps to 127.0.0.1):
''' a folder served by python3's http.server, which a test fills.
''' </summary>
Public Class UpdateSite
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "site-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly server As Process

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Folder, "downloads"))
        server = Process.Start(New ProcessStartInfo("python3", "-m http.server 80 --bind 127.0.0.1 --directory " & Folder) With {.UseShellExecute = False, .RedirectStandardError = True})
        For intTry As Integer = 1 To 50
            Try
                Using client As New TcpClient("127.0.0.1", 80)
                    Exit For
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
        Directory.Delete(Folder, True)
    End Sub
End Class
