Imports Microsoft.Win32

''' <summary>
''' Registers a file type under HKEY_CLASSES_ROOT as Windows reads it: the extension names the
''' type, and the type holds its full name, icon and shell commands.
''' </summary>
Friend Class FileAssociation
    Private Type As FileType

    Public Sub New()
        Type.Commands.Captions = New ArrayList
        Type.Commands.Commands = New ArrayList
    End Sub

    Public Property Extension() As String
        Get
            Return Type.Extension
        End Get
        Set(ByVal Value As String)
            Type.Extension = Value
        End Set
    End Property

    Public Property ContentType() As String
        Get
            Return Type.ContentType
        End Get
        Set(ByVal Value As String)
            Type.ContentType = Value
        End Set
    End Property

    Public Property FullName() As String
        Get
            Return Type.FullName
        End Get
        Set(ByVal Value As String)
            Type.FullName = Value
        End Set
    End Property

    Public Property ProperName() As String
        Get
            Return Type.ProperName
        End Get
        Set(ByVal Value As String)
            Type.ProperName = Value
        End Set
    End Property

    Public Property IconPath() As String
        Get
            Return Type.IconPath
        End Get
        Set(ByVal Value As String)
            Type.IconPath = Value
        End Set
    End Property

    Public Property IconIndex() As Short
        Get
            Return Type.IconIndex
        End Get
        Set(ByVal Value As Short)
            Type.IconIndex = Value
        End Set
    End Property

    Public Sub AddCommand(ByVal Caption As String, ByVal Command As String)
        Type.Commands.Captions.Add(Caption)
        Type.Commands.Commands.Add(Command)
    End Sub

    ''' <summary>
    ''' Writes ".extension" with the type's name and content type, and the type's key with its
    ''' full name, "IconPath,IconIndex" under DefaultIcon and each command under shell.
    ''' </summary>
    Public Sub Create()
        Using key As RegistryKey = Registry.ClassesRoot.CreateSubKey("." & Type.Extension)
            key.SetValue("", Type.ProperName)
            key.SetValue("Content Type", Type.ContentType)
        End Using
        Using key As RegistryKey = Registry.ClassesRoot.CreateSubKey(Type.ProperName)
            key.SetValue("", Type.FullName)
            Using icon As RegistryKey = key.CreateSubKey("DefaultIcon")
                icon.SetValue("", Type.IconPath & "," & Type.IconIndex)
            End Using
            For i As Integer = 0 To Type.Commands.Captions.Count - 1
                Using command As RegistryKey = key.CreateSubKey("shell\" & CStr(Type.Commands.Captions(i)) & "\command")
                    command.SetValue("", Type.Commands.Commands(i))
                End Using
            Next
        End Using
    End Sub
End Class
