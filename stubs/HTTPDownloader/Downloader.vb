' Stand-in for a third-party HTTP download component that can't be had (see the class below).
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Threading

''' <summary>
''' Stand-in for the third-party download component that Updater's frmUpdater uses, with only the
''' members that it uses. Download fetches a URL over HTTP into a file in the background and
''' reports its progress on SynchronizingObject's thread.
''' </summary>
Public Class Downloader
    Inherits Component

    Public Event DownloadStatus(ByVal PercentComplete As Integer, ByVal BytesTransferred As Integer, ByVal TotalBytes As Integer)
    ''' <summary>Raised instead of the last DownloadStatus when the download fails or ends early.</summary>
    Public Event DownloadFailed(ByVal Message As String)

    Public Property SynchronizingObject As ISynchronizeInvoke
    Private Cancelled As Boolean

    Public Sub New(ByVal Container As IContainer)
        Container.Add(Me)
    End Sub

    ''' <summary>
    ''' Starts the download and returns at once. DownloadStatus is raised as data arrives, the last
    ''' time with BytesTransferred equal to TotalBytes, once the file is complete on disk, or else
    ''' DownloadFailed is raised. The two flags are True at the only call and change nothing here.
    ''' </summary>
    Public Sub Download(ByVal URL As String, ByVal FileName As String, ByVal Flag1 As Boolean, ByVal Flag2 As Boolean)
        Cancelled = False
        Dim worker As New Thread(Sub() Fetch(URL, FileName))
        worker.IsBackground = True
        worker.Start()
    End Sub

    ''' <summary>Stops a download under way.</summary>
    Public Sub Cancel()
        Cancelled = True
    End Sub

    Private Sub Fetch(ByVal URL As String, ByVal FileName As String)
        Try
            Using response As WebResponse = WebRequest.Create(URL).GetResponse()
                Dim total As Integer = CInt(response.ContentLength)
                Dim transferred As Integer = 0
                Dim buffer(8191) As Byte
                Using source As Stream = response.GetResponseStream(), target As New FileStream(FileName, FileMode.Create)
                    Do
                        Dim count As Integer = source.Read(buffer, 0, buffer.Length)
                        If count = 0 OrElse Cancelled Then Exit Do
                        target.Write(buffer, 0, count)
                        transferred += count
                        If transferred < total Then Report(transferred, total)
                    Loop
                End Using
                If Cancelled Then Return
                If transferred < total Then Throw New IOException("The connection closed after " & transferred & " of " & total & " bytes.")
                Report(transferred, If(total > 0, total, transferred))
            End Using
        Catch ex As Exception
            Raise(Sub() RaiseEvent DownloadFailed(ex.Message))
        End Try
    End Sub

    Private Sub Report(ByVal transferred As Integer, ByVal total As Integer)
        Raise(Sub() RaiseEvent DownloadStatus(CInt(transferred * 100L \ total), transferred, total))
    End Sub

    Private Sub Raise(ByVal handler As Action)
        If SynchronizingObject Is Nothing Then handler() Else SynchronizingObject.Invoke(handler, Nothing)
    End Sub
End Class
