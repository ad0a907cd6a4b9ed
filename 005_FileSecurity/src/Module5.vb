' Zero-fills a file in 100-byte blocks from a buffer that is never written to, advancing a
' progress bar, then deletes the file. Attributes are reset to Normal first so a read-only file
' can be opened and deleted, and any exception closes the stream and returns False.
Option Strict On
Option Explicit On 
Imports System.IO
Friend Module Module5
    Public Class MyClsShredFiles
        Private len As Byte = 100
        Private rdlen As Long = 0
        Private bin(99) As Byte
        Public Function shredFiles(ByVal FileName As String, ByVal ProgressBarName As ProgressBar) As Boolean
            Dim fs As FileStream = Nothing
            Try
                ' Each file is overwritten from its start.
                rdlen = 0
                File.SetAttributes(FileName, FileAttributes.Normal)
                Application.DoEvents()

                ' create a new filestream object
                fs = New FileStream(FileName, FileMode.Open, FileAccess.ReadWrite)

                ' get the length
                Dim flen As Long = fs.Length

                ' Whole blocks are written, so a 250-byte file grows to 300 bytes; an empty file
                ' skips the loop.
                While rdlen < flen
                    fs.Write(bin, 0, len)
                    rdlen = rdlen + len

                    ' For 250 bytes the bar shows 40, 80, then 100.
                    If rdlen > flen Then rdlen = flen

                    ProgressBarName.Value = CInt(rdlen / flen * 100)
                    Application.DoEvents()
                End While
                fs.Close()
                Application.DoEvents()
                File.Delete(FileName)
                Return True
            Catch
                If fs IsNot Nothing Then fs.Close()
                Return False
            End Try
        End Function
    End Class
End Module
