' Stand-in for the third-party DotNetRemoting downloader library that updateDl.vb uses. It
' downloads URLDownload to LocalFilePath over HTTP with the framework's WebRequest (so the
' framework's proxy setting applies) on a worker thread, and raises UpdateStatusEvent on the
' thread of the form it was made for.

Public Enum DStatus
    Connecting
    GettingSize
    GettingMd5
    Downloading
    Deleting
    Complete
    Timeout
    Aborted
End Enum

Public Class DotNetFileDownloader
    Implements IDisposable

    Public Event UpdateStatusEvent(Message As String, Status As DStatus, FullSize As Long, CurrentBytes As Long, EstimatedTimeLeft As TimeSpan)

    Public URLDownload As String
    Public LocalFilePath As String
    Dim owner As Control
    Dim request As WebRequest
    Dim aborted As Boolean = False

    Public Sub New(ByVal owner As Control)
        Me.owner = owner
    End Sub

    Public Sub Start()
        Dim worker As New Thread(AddressOf Download)
        worker.IsBackground = True
        worker.Start()
    End Sub

    Public Sub Abort()
        aborted = True
        If request IsNot Nothing Then request.Abort()
    End Sub

    ''' <summary>
    ''' Detaches every handler, so nothing this downloader still reports reaches the form.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        UpdateStatusEventEvent = Nothing
    End Sub

    Sub Download()
        Dim fullSize As Long = -1
        Dim current As Long = 0
        Dim started As DateTime = DateTime.Now
        Try
            Report("Connecting to " & URLDownload, DStatus.Connecting, fullSize, current, TimeSpan.Zero)
            request = WebRequest.Create(URLDownload)
            Using response As WebResponse = request.GetResponse()
                fullSize = response.ContentLength
                Report("Size: " & fullSize & " bytes", DStatus.GettingSize, fullSize, current, TimeSpan.Zero)
                Using input As Stream = response.GetResponseStream(), output As New FileStream(LocalFilePath, FileMode.Create)
                    Dim buffer(8191) As Byte
                    Dim read As Integer = input.Read(buffer, 0, buffer.Length)
                    Do While read > 0 And Not aborted
                        output.Write(buffer, 0, read)
                        current += read
                        Dim timeLeft As TimeSpan = TimeSpan.Zero
                        If fullSize > 0 Then timeLeft = TimeSpan.FromTicks(CLng((DateTime.Now - started).Ticks / current * (fullSize - current)))
                        Report("Downloading " & URLDownload, DStatus.Downloading, fullSize, current, timeLeft)
                        read = input.Read(buffer, 0, buffer.Length)
                    Loop
                End Using
            End Using
            If aborted Then Throw New WebException("Aborted")
            Report("Download complete", DStatus.Complete, fullSize, current, TimeSpan.Zero)
        Catch ex As Exception
            If aborted Then
                Report("Download aborted", DStatus.Aborted, fullSize, current, TimeSpan.Zero)
            Else
                Report(ex.Message, DStatus.Timeout, fullSize, current, TimeSpan.Zero)
            End If
        End Try
    End Sub

    Sub Report(ByVal Message As String, ByVal Status As DStatus, ByVal FullSize As Long, ByVal CurrentBytes As Long, ByVal EstimatedTimeLeft As TimeSpan)
        owner.BeginInvoke(New MethodInvoker(Sub() RaiseEvent UpdateStatusEvent(Message, Status, FullSize, CurrentBytes, EstimatedTimeLeft)))
    End Sub
End Class
