Imports System.IO
Imports System.Net
Imports System.Threading

''' <summary>
''' Downloads a file on a worker thread. The events are raised on the thread that created the
''' downloader, so a form's handlers may touch its controls.
''' </summary>
Public Class fileDownloader

    Public Event FileDownloadSizeObtained(ByVal iFileSize As Long)
    Public Event AmountDownloadedChanged(ByVal iNewProgress As Long)
    Public Event FileDownloadComplete()
    Public Event FileDownloadFailed(ByVal ex As Exception)

    ''' <summary>
    ''' Captured at construction. From a Windows Forms UI thread this is that form's context, so
    ''' each Send runs the raise there and blocks the worker until the handlers return; with no
    ''' current context, the base class runs the handlers on the worker itself.
    ''' </summary>
    Private ReadOnly mContext As SynchronizationContext = If(SynchronizationContext.Current, New SynchronizationContext())
    ''' <summary>
    ''' Checked before each chunk is written and before the final event. A cancel leaves the loop
    ''' and keeps the bytes already written in the file.
    ''' </summary>
    Private mCancelled As Boolean = False
    Private _workerThreadDownload As Thread

    Public Sub DownloadFileWithProgress(ByVal url As String, ByVal path As String)
        mCancelled = False
        _workerThreadDownload = New Thread(Sub() DoDownload(url, path))
        _workerThreadDownload.Name = "file downloader"
        _workerThreadDownload.IsBackground = True
        _workerThreadDownload.Start()
    End Sub

    Public Sub cancel()
        mCancelled = True
    End Sub

    Private Sub DoDownload(ByVal url As String, ByVal path As String)
        Try
            Using response As WebResponse = WebRequest.Create(url).GetResponse()
                ' ContentLength is -1 when the server sends no length, and that -1 is passed on as
                ' it is.
                Dim size As Long = response.ContentLength
                mContext.Send(Sub() RaiseEvent FileDownloadSizeObtained(size), Nothing)
                Using input As Stream = response.GetResponseStream(), output As New FileStream(path, FileMode.Create)
                    Dim buffer(8191) As Byte
                    Dim total As Long = 0
                    Dim read As Integer = input.Read(buffer, 0, buffer.Length)
                    While read > 0
                        If mCancelled Then Exit Sub
                        output.Write(buffer, 0, read)
                        total += read
                        ' A running total: reads of 8192, 8192 and 100 bytes report 8192, 16384
                        ' and 16484.
                        Dim amount As Long = total
                        mContext.Send(Sub() RaiseEvent AmountDownloadedChanged(amount), Nothing)
                        read = input.Read(buffer, 0, buffer.Length)
                    End While
                End Using
            End Using
            ' Raised after both Using blocks have closed, so the file is complete on disk when
            ' handlers see it.
            If Not mCancelled Then mContext.Send(Sub() RaiseEvent FileDownloadComplete(), Nothing)
        Catch ex As Exception
            ' An exception from the request, the streams or a handler run through Send ends the
            ' download here and is reported, unless cancel was called.
            If Not mCancelled Then mContext.Send(Sub() RaiseEvent FileDownloadFailed(ex), Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A byte count in the largest unit that keeps it at 1 or more, e.g. 1536 gives "1.50 KB".
    ''' </summary>
    Public Shared Function FormatFileSize(ByVal iSize As Long) As String
        Dim units() As String = {"B", "KB", "MB", "GB", "TB"}
        Dim value As Double = iSize
        Dim unit As Integer = 0
        ' For example, 500 never enters the loop and gives "500 B", and 5368709120 is divided
        ' three times and gives "5.00 GB". The loop stops at TB, so 2^50 bytes gives "1024.00 TB".
        While value >= 1024 AndAlso unit < units.Length - 1
            value /= 1024
            unit += 1
        End While
        If unit = 0 Then Return iSize.ToString & " " & units(0)
        Return value.ToString("0.00") & " " & units(unit)
    End Function
End Class
