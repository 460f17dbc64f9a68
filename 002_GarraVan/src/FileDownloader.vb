''' <summary>
''' Downloads one file and reports its size, its progress (bytes received so far) and its end
''' through events, raised on the calling thread: DownloadFileWithProgress returns only when the
''' download has ended.
''' </summary>
Public Class FileDownloader
    Public Event FileDownloadSizeObtained(ByVal iFileSize As Long)
    Public Event FileDownloadComplete()
    Public Event FileDownloadFailed(ByVal ex As Exception)
    Public Event AmountDownloadedChanged(ByVal iNewProgress As Long)

    Public Sub DownloadFileWithProgress(ByVal URL As String, ByVal Location As String)
        Try
            Using response As System.Net.WebResponse = System.Net.WebRequest.Create(URL).GetResponse()
                RaiseEvent FileDownloadSizeObtained(response.ContentLength)
                Using readStream As System.IO.Stream = response.GetResponseStream(), writeStream As System.IO.Stream = System.IO.File.Create(Location)
                    Dim buffer(4095) As Byte
                    Dim iRunningByteTotal As Long = 0
                    Dim iByteSize As Integer = readStream.Read(buffer, 0, buffer.Length)
                    While iByteSize > 0
                        writeStream.Write(buffer, 0, iByteSize)
                        iRunningByteTotal += iByteSize
                        RaiseEvent AmountDownloadedChanged(iRunningByteTotal)
                        Application.DoEvents()
                        iByteSize = readStream.Read(buffer, 0, buffer.Length)
                    End While
                End Using
            End Using
            RaiseEvent FileDownloadComplete()
        Catch ex As Exception
            RaiseEvent FileDownloadFailed(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A size for people: bytes below 1 KB, then KB, MB and GB with two decimals, e.g. 1536 gives
    ''' "1.50 KB".
    ''' </summary>
    Public Shared Function FormatFileSize(ByVal Size As Long) As String
        Dim units() As String = {"bytes", "KB", "MB", "GB"}
        Dim value As Double = Size
        Dim unit As Integer = 0
        While value >= 1024 AndAlso unit < units.Length - 1
            value /= 1024
            unit += 1
        End While
        If unit = 0 Then Return Size & " bytes"
        Return value.ToString("0.00") & " " & units(unit)
    End Function
End Class
