Imports System.IO
Imports System.Security.Cryptography
Module Module1

    Public Class MyClsEncryptFile 'About Encrypt File With .Lock

        ''' <summary>
        ''' Path of the encrypted output: the input path with ".lock" appended, so "notes.txt"
        ''' becomes "notes.txt.lock".
        ''' </summary>
        Private LockFile As String
        ''' <summary>
        ''' Path that DecryptFiles writes to: the ".lock" path with its last five characters
        ''' removed.
        ''' </summary>
        Private unLockFile As String
        ''' <summary>
        ''' The streams are fields so that the Catch blocks can close whichever ones were opened
        ''' before an error.
        ''' </summary>
        Private fin As FileStream
        Private fout As FileStream
        Private encStream As CryptoStream
        Private finfo As FileInfo
        ''' <summary>
        ''' Attributes of the source file, read before that file is deleted and then applied to the
        ''' file that replaces it.
        ''' </summary>
        Private fa As FileAttribute

        ''' <summary>
        ''' Returns True only when the first line starts with "!@#", the marker that EncryptFiles
        ''' writes before the ciphertext. An empty file, or a first line shorter than three
        ''' characters, gives False.
        ''' </summary>
        Public Function IsEncrypted(ByVal FileName As String) As Boolean
            Dim sr As StreamReader = File.OpenText(FileName)
            Dim str As String
            str = sr.ReadLine()
            If str IsNot Nothing AndAlso str.Length >= 3 Then
                If str.Substring(0, 3) = "!@#" Then
                    sr.Close()
                    System.Windows.Forms.Application.DoEvents()
                    Return True
                End If
            End If
            sr.Close()
            System.Windows.Forms.Application.DoEvents()
            Return False
        End Function

        ''' <summary>
        ''' Writes the marker to the ".lock" file, replacing any file already there, appends the
        ''' ciphertext, then deletes the original. On any error it deletes the ".lock" file and
        ''' returns False.
        ''' </summary>
        Public Function EncryptFiles(ByVal FileName As String, ByVal Key As String, ByVal ProessbarName As System.Windows.Forms.ProgressBar) As Boolean
            finfo = New FileInfo(FileName)        'Saving File Attributes.
            fa = finfo.Attributes
            LockFile = FileName & ".lock"
            Dim StrMark As String = "!@#"
            Dim sr As StreamWriter = New StreamWriter(LockFile, False)
            sr.Write(StrMark)
            sr.Close()
            Try
                Dim Input() As Byte
                Dim Contor As Integer
                Dim Poss As Long
                Dim CryptoProviderUni As SymmetricAlgorithm
                Dim Lenght As Long
                ' DecryptFiles uses the same IV and the same default algorithm from
                ' SymmetricAlgorithm.Create, and both must match for decryption to work.
                Dim IV() As Byte = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16}
                fin = New FileStream(FileName, FileMode.Open, FileAccess.Read)
                ' Append mode puts the ciphertext after the three marker characters written above.
                fout = New FileStream(LockFile, FileMode.Append, FileAccess.Write)
                ' ReDim Input(100) makes 101 elements, but each read fills at most 100 of them.
                ReDim Input(100)
                Poss = 0
                Lenght = fin.Length
                CryptoProviderUni = SymmetricAlgorithm.Create()
                encStream = New CryptoStream(fout, CryptoProviderUni.CreateEncryptor(ProKey(Key), IV), CryptoStreamMode.Write)
                While Poss < Lenght
                    Contor = fin.Read(Input, 0, 100)
                    encStream.Write(Input, 0, Contor)
                    Poss = Poss + Contor
                    ' The bar shows the percentage of bytes read, so 250 of 1000 bytes gives 25.
                    ' For an empty file the loop never runs, so there is no division by zero.
                    ProessbarName.Value = (Poss / Lenght) * 100
                End While
                ' Closing the CryptoStream writes the final block and closes fout, so it must come
                ' before the original file is deleted.
                encStream.Close()
                fout.Close()
                fin.Close()
                System.Windows.Forms.Application.DoEvents()
                ' The attributes are reset to Normal so that a read-only original can still be
                ' deleted.
                File.SetAttributes(FileName, FileAttributes.Normal)
                File.Delete(FileName)
                File.SetAttributes(LockFile, fa)
                ProessbarName.Value = 0
                Return True
            Catch
                If fout IsNot Nothing Then fout.Close()
                If fin IsNot Nothing Then fin.Close()
                File.Delete(LockFile)
                ProessbarName.Value = 0
                Return False
            End Try
        End Function

        Private Function ProKey(ByVal strKey As String) As Byte()
            Dim i, Lenght As Byte
            Dim Chei() As Byte
            ' The key is padded to the next cipher key size, 16, 24 or 32 bytes, and cut at 32.
            Dim Size As Byte = If(strKey.Length <= 16, 16, If(strKey.Length <= 24, 24, 32))
            ' A key of "abc" gets Size 16 and thirteen "A"s are added. A 40-character key gets
            ' Size 32, and only its first 32 characters are used.
            Lenght = strKey.Length
            If Lenght < Size Then
                For i = Lenght + 1 To Size
                    strKey = strKey & "A"
                Next
            End If
            Lenght = Size - 1
            For i = 0 To Lenght
                ReDim Preserve Chei(i)
                ' Asc turns each character into one key byte.
                Chei(i) = Asc(strKey.Chars(i))
            Next
            Return Chei
        End Function

        ''' <summary>
        ''' Only names ending in ".lock" are handled; any other name returns True and the file is
        ''' left as it is.
        ''' </summary>
        Public Function DecryptFiles(ByVal FileName As String, ByVal Key As String, ByVal ProessbarName As System.Windows.Forms.ProgressBar) As Boolean
            finfo = New FileInfo(FileName)        'Saving File Attributes.
            fa = finfo.Attributes
            If FileName.EndsWith(".lock") Then
                unLockFile = FileName.Remove(FileName.Length - 5, 5)
            Else
                Return True
            End If
            Try
                Dim Input() As Byte
                Dim Contor As Integer
                Dim Poss As Long
                Dim CryptoProviderUni As SymmetricAlgorithm
                Dim Lenght As Long
                Dim IV() As Byte = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16}
                ' fout is Nothing until this call creates the plain file, so the Catch deletes no
                ' file that was there before.
                fout = Nothing
                fin = New FileStream(FileName, FileMode.Open, FileAccess.Read)
                ' CreateNew throws if the plain file already exists, and that sends control to the
                ' Catch.
                fout = New FileStream(unLockFile, FileMode.CreateNew, FileAccess.Write)
                fout.SetLength(0)
                ReDim Input(100)
                Poss = 0
                ' Only the ciphertext is counted: a 1003-byte ".lock" file gives 1000.
                Lenght = fin.Length - 3
                CryptoProviderUni = SymmetricAlgorithm.Create()
                encStream = New CryptoStream(fout, CryptoProviderUni.CreateDecryptor(ProKey(Key), IV), CryptoStreamMode.Write)
                ' Starts reading after the three marker bytes.
                fin.Position = 3
                While Poss < Lenght
                    Contor = fin.Read(Input, 0, 100)
                    encStream.Write(Input, 0, Contor)
                    Poss = Poss + Contor
                    ProessbarName.Value = (Poss / Lenght) * 100
                End While
                ' An exception while the last block is written goes to the Catch, so the original
                ' ".lock" file is not deleted.
                encStream.Close()
                fout.Close()
                fin.Close()
                System.Windows.Forms.Application.DoEvents()
                File.SetAttributes(FileName, FileAttributes.Normal)
                File.Delete(FileName)
                File.SetAttributes(unLockFile, fa)
                ProessbarName.Value = 0
                Return True
            Catch
                If fout IsNot Nothing Then fout.Close()
                If fin IsNot Nothing Then fin.Close()
                System.Windows.Forms.Application.DoEvents()
                ' Deletes the partial plain file only when this call created it; the ".lock" file
                ' stays in place.
                If fout IsNot Nothing Then File.Delete(unLockFile)
                ProessbarName.Value = 0
                Return False
            End Try
        End Function
    End Class

End Module
