''' <summary>
''' Reads an XML update feed from the address in the UpdateAddress app setting and compares the
''' version it finds with the one passed to the constructor. GetUpdateInfo returns True only when a
''' version attribute was found and is newer. Otherwise it returns False, and any read error is
''' shown in a message box. The public fields are filled while reading, so callers read them after
''' GetUpdateInfo.
''' </summary>
Module Module1
    Public Class MyClsGetUpdateInfo
        Dim OriginalVer As String
        Public NewVersion As String
        Public DownloadURL As String
        Public RecentChanges As String
        Sub New(ByVal OriginalVersion As String)
            OriginalVer = OriginalVersion
        End Sub
        Public Function GetUpdateInfo() As Boolean
            Dim xtr As System.Xml.XmlTextReader = Nothing
            xtr = New System.Xml.XmlTextReader(Configuration.ConfigurationManager.AppSettings("UpdateAddress"))
            ' A feed that contains a DTD throws while being read, and the Catch below reports it.
            xtr.DtdProcessing = Xml.DtdProcessing.Prohibit

            Dim node As System.Xml.XmlNodeType

            Try
                Do While xtr.Read
                    node = xtr.NodeType

                    If node = Xml.XmlNodeType.Element AndAlso xtr.HasAttributes Then
                        ' Attributes are taken from any element, so a later element carrying the
                        ' same attribute name overwrites the earlier value.
                        Do While xtr.MoveToNextAttribute
                            If xtr.Name = "downloadurl" Then
                                DownloadURL = xtr.Value
                            ElseIf xtr.Name = "version" Then
                                NewVersion = xtr.Value
                            ElseIf xtr.Name = "recentchanges" Then
                                RecentChanges = xtr.Value
                            End If
                        Loop
                    End If
                Loop

                ' When nothing matches, the function falls through and returns the default False.
                If NewVersion <> "" AndAlso UpdateValid(OriginalVer, NewVersion) Then Return True
            Catch exc As Exception
                MessageBox.Show(exc.Message)
            Finally
                If Not xtr Is Nothing Then xtr.Close()
            End Try
        End Function
        Private Function UpdateValid(ByVal OriginalVersion As String, ByVal NewVersion As String) As Boolean
            ' Each part is padded to five digits, so 1.10 reads 0000100010 and 1.9 reads 0000100009.
            OriginalVersion = String.Join("", Array.ConvertAll(OriginalVersion.Split("."c), Function(p) p.PadLeft(5, "0"c)))
            NewVersion = String.Join("", Array.ConvertAll(NewVersion.Split("."c), Function(p) p.PadLeft(5, "0"c)))
            Dim OriginalLen, NewLen As Byte
            OriginalLen = OriginalVersion.Length
            NewLen = NewVersion.Length
            ' Shorter strings get zeros on the right so both have equal digit counts: 1.2
            ' (0000100002) against 1.2.1 (000010000200001) becomes 000010000200000, which is
            ' smaller.
            If OriginalLen > NewLen Then
                For i = 1 To OriginalLen - NewLen
                    NewVersion = NewVersion & "0"
                Next
            ElseIf NewLen > OriginalLen Then
                For i = 1 To NewLen - OriginalLen
                    OriginalVersion = OriginalVersion & "0"
                Next
            End If
            If CDec(NewVersion) > CDec(OriginalVersion) Then Return True
        End Function
    End Class
End Module
