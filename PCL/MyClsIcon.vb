Public Class MyClsIcon
    Public Enum IconSize
        Small_Size
        LargeIcon
    End Enum

    ''' <summary>
    ''' The file's associated icon, 16x16 or 32x32. Nothing when the path is Nothing or the file's
    ''' icon can't be read. The last argument is "" at every call and is not used.
    ''' </summary>
    Public Shared Function GetDefaultIcon(ByVal FilePath As String, ByVal Size As IconSize, ByVal IconName As String) As Icon
        Try
            Dim side As Integer = If(Size = IconSize.LargeIcon, 32, 16)
            Using bmp As New Bitmap(Icon.ExtractAssociatedIcon(FilePath).ToBitmap(), side, side)
                Return Icon.FromHandle(bmp.GetHicon())
            End Using
        Catch
            Return Nothing
        End Try
    End Function
End Class
