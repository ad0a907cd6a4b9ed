''' <summary>
''' Describe a file type: its extension, names, content type, icon location, and lists of command
''' captions and commands.
''' </summary>
Friend Structure CommandList
    Dim Captions As ArrayList
    Dim Commands As ArrayList
End Structure
Friend Structure FileType
    Dim Commands As CommandList
    Dim Extension As String
    Dim ProperName As String
    Dim FullName As String
    Dim ContentType As String
    Dim IconPath As String
    Dim IconIndex As Short
End Structure
