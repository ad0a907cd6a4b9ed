''' <summary>
''' Trims any text before a drive-letter path such as "C:\".
''' </summary>
Module Module1

    Function GetFilePath(FilePath As String) As String

        Try
            ' InStr is 1-based, so "x C:\a" gives 3-2=1, returning "C:\a"; with no drive letter
            ' the call throws, and the function returns Nothing.
            Return FilePath.Substring(InStr(FilePath, ":\") - 2)
        Catch
        End Try


    End Function

End Module
