' Draws a memory-usage gauge and trims this process's working set through kernel32 calls.
' DrawUsage paints eleven stacked bars into a PictureBox from a percentage the caller supplies.
' The parameterless SetProcessWorkingSetSize wraps the API call of the same name.
Imports System.Runtime.InteropServices

Module Module1
    Const SPACE As Short = 5
    Const BAR_WIDTH As Short = 50


    'Description: Structure provides information about current memory.
    Structure MEMORYSTATUS
        Dim dwLength As Integer
        Dim dwMemoryLoad As Integer
        Dim dwTotalPhys As Integer
        Dim dwAvailPhys As Integer
        Dim dwTotalPageFile As Integer
        Dim dwAvailPageFile As Integer
        Dim dwTotalVirtual As Integer
        Dim dwAvailVirtual As Integer
    End Structure

    ' Description: Declare function in kernel32 API library.
    Public Declare Sub GlobalMemoryStatus Lib "kernel32" (ByRef lpBuffer As MEMORYSTATUS)
    ''' <summary>
    ''' Module-wide buffer that any caller can pass to GlobalMemoryStatus.
    ''' </summary>
    Public lpBuffer As MEMORYSTATUS

    Public Declare Auto Function SetProcessWorkingSetSize Lib "kernel32.dll" (ByVal procHandle As IntPtr, ByVal min As Integer, ByVal max As Integer) As Boolean
    Private GraphPoints(99) As Integer

    Public Sub DrawUsage(ByVal lUsage As Integer, ByVal picPercent As PictureBox)

        Dim x As Integer = 0
        Dim Redcolor As New Pen(ColorTranslator.FromOle(&HC000), 2)
        Dim Greencolor As New Pen(ColorTranslator.FromOle(&H4000), 2) 'Green color

        ' Bar x sits 3 pixels below bar x-1 and turns red once usage reaches 100 - 10x; for usage
        ' 45, bars 6 to 10 are red.
        For x = 0 To 10
            Dim newpt As New Point(SPACE, SPACE + (x * 3))
            Dim lastpt As New Point(BAR_WIDTH + SPACE, SPACE + (x * 3) + 1)

            Dim gr As Graphics = picPercent.CreateGraphics
            ' Zero usage keeps every bar green, including bar 10, whose threshold is 0.
            If lUsage >= (100 - (x * 10)) And Not lUsage = 0 Then
                gr.DrawLine(Redcolor, newpt, lastpt)
            Else
                gr.DrawLine(Greencolor, newpt, lastpt)
            End If
            gr.Dispose()

        Next
        Redcolor.Dispose()
        Greencolor.Dispose()
    End Sub

    Public Sub SetProcessWorkingSetSize()
        ' yes! it is possible to force the empety of
        ' application working set with visual basic :-)... 
        Try
            Dim curProcess As Process = Process.GetCurrentProcess()
            ' Passing -1 for both sizes asks Windows to trim the working set, and any exception is
            ' swallowed.
            SetProcessWorkingSetSize(curProcess.Handle, -1, -1)
        Catch
        End Try
    End Sub
End Module
