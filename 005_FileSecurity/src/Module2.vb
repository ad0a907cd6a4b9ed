' Holds module-wide values that the forms read (PromType, SelectedFileOrDir, strPWD, haveComArg),
' plus small helpers. The helpers read Caps Lock from the Windows keyboard table, paint a
' horizontal gradient behind a control, restyle a textbox for password entry, and collect every
' file under a folder tree into one array.
Option Strict On
Option Explicit On 
Imports System.IO
Module Module2
    Public PromType As String
    Public SelectedFileOrDir() As String
    Public strPWD As String
    Public haveComArg As Boolean
    Private Declare Function GetKeyboardState Lib "user32" (ByRef pbKeyState As Byte) As Int32
    Public Function CapsLockOpen() As Boolean
        Dim pbKeyState(255) As Byte
        ' Passing the first element ByRef gives the API the start of the 256-byte buffer it fills,
        ' one byte per virtual key.
        Call GetKeyboardState(pbKeyState(0))
        ' Any nonzero value counts as on.
        Return (pbKeyState(Keys.CapsLock) <> 0)
    End Function
    Public Sub DrawShadeColor(ByVal controlName As System.Windows.Forms.Control, ByVal startColor As System.Drawing.Color, ByVal endColor As System.Drawing.Color)
        Dim drawRect As New Rectangle(0, _
                                 0, _
                                 controlName.Width, _
                                 controlName.Height)
        Dim srcBitmap As New Bitmap(drawRect.Width, drawRect.Height, _
        System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        ' Angle 0 runs the blend left to right, from startColor to endColor.
        Dim bitBrush As New Drawing2D.LinearGradientBrush(drawRect, startColor, endColor, 0, True)
        Dim myGraph As Graphics
        ' We need a Graphics object to draw with for this...
        myGraph = Graphics.FromImage(srcBitmap)

        ' Fill in our rectangle
        myGraph.FillRectangle(bitBrush, drawRect)

        ' Only the Graphics and brush are released; the bitmap lives on as the control's
        ' background.
        myGraph.Dispose()
        bitBrush.Dispose()
        controlName.BackgroundImage = srcBitmap
    End Sub
    Public Sub TextboxXPPWD(ByVal textboxName As System.Windows.Forms.TextBox)
        textboxName.Font = New Font("Wingdings", 7.8F, FontStyle.Bold, GraphicsUnit.Point)
        textboxName.ForeColor = Color.Green
        textboxName.PasswordChar = "l"c
    End Sub

    ''' <summary>
    ''' Fills fileName in walk order, e.g. C:\a holding x.txt and sub\y.txt gives {C:\a\x.txt,
    ''' C:\a\sub\y.txt}; fileName is not cleared between calls, which is why frmShred sets it to
    ''' Nothing after each use.
    ''' </summary>
    Public Class getFolderFiles
        Public fileName() As String
        Dim EachItem, EachDir As String
        ''' <summary>
        ''' Next free slot in fileName, shared by every level of the recursion and reset only by
        ''' getFiles.
        ''' </summary>
        Dim i As Integer
        Public Sub getFiles(ByVal strDirName As String)
            i = 0
            getCurrentDirFile(strDirName)
            getChildDir(strDirName)
        End Sub

        Private Sub getCurrentDirFile(ByVal strCurrentDirName As String)
            For Each EachItem In Directory.GetFiles(strCurrentDirName)
                ReDim Preserve fileName(i)
                fileName(Me.i) = EachItem
                Me.i += 1
            Next EachItem
        End Sub

        Private Sub getChildDir(ByVal strCurrentDir As String)
            For Each EachDir In Directory.GetDirectories(strCurrentDir) 'and their directories
                ' An unreadable subfolder is skipped with its subtree, while errors in the top
                ' folder reach the caller.
                Try
                    getCurrentDirFile(EachDir)
                    getChildDir(EachDir)
                Catch
                End Try
            Next EachDir
        End Sub
    End Class
End Module
