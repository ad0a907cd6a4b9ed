<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Saves and puts back the product's registry values that the tests change, and answers the
''' modal dialogs that the code under test opens.
''' </summary>
Module TestHelpers
    Const ProductKey As String = PCL.MyClsDetermineRegister.ProductKey

    Sub WithProductValues(ByVal firstUse As String, ByVal password As String, ByVal body As Action)
        Dim restore As Action = SaveKeyTree(Registry.CurrentUser, ProductKey)
        ' Mono drops every open handle of a key when one of them closes, so none is kept across body.
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(ProductKey)
            SetOrDelete(key, "FirstUse", firstUse)
            SetOrDelete(key, "Password", password)
        End Using
        Try
            body()
        Finally
            restore()
        End Try
    End Sub

    Function DaysAgo(ByVal days As Integer) As String
        Return Date.Today.AddDays(-days).ToString("yyyy-MM-dd")
    End Function

    Function ReadFirstUse() As Object
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(ProductKey)
            Return key.GetValue("FirstUse")
        End Using
    End Function

    Private Sub SetOrDelete(ByVal key As RegistryKey, ByVal name As String, ByVal value As String)
        If value Is Nothing Then key.DeleteValue(name, False) Else key.SetValue(name, value)
    End Sub

    ''' <summary>
    ''' When the next form opens, types text into its text box unless text is Nothing, and presses
    ''' the button with the given caption.
    ''' </summary>
    Sub AnswerNextDialog(ByVal text As String, Optional ByVal button As String = "OK")
        Dim opened As Integer = Application.OpenForms.Count
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   If Application.OpenForms.Count <= opened Then Exit Sub
                                   timer.Dispose()
                                   Dim dialog As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                   If text IsNot Nothing Then FindControl(Of TextBox)(dialog, Nothing).Text = text
                                   FindControl(Of Button)(dialog, button).PerformClick()
                               End Sub
        timer.Start()
    End Sub

    Function FindControl(Of T As Control)(ByVal parent As Control, ByVal caption As String) As T
        For Each child As Control In parent.Controls
            If TypeOf child Is T AndAlso (caption Is Nothing OrElse child.Text.Replace("&", "") = caption) Then Return CType(child, T)
            Dim found As T = FindControl(Of T)(child, caption)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns an action that puts the registry key tree back as it is now, values and all.
    ''' </summary>
    Function SaveKeyTree(ByVal root As RegistryKey, ByVal name As String) As Action
        Dim values As New List(Of Tuple(Of String, String, Object))
        Dim collect As Action(Of String) = Nothing
        collect = Sub(path As String)
                      Using key As RegistryKey = root.OpenSubKey(path)
                          If key Is Nothing Then Exit Sub
                          For Each valueName As String In key.GetValueNames()
                              values.Add(Tuple.Create(path, valueName, key.GetValue(valueName)))
                          Next
                          For Each subName As String In key.GetSubKeyNames()
                              collect(path & "\" & subName)
                          Next
                      End Using
                  End Sub
        collect(name)
        Return Sub()
                   root.DeleteSubKeyTree(name, False)
                   For Each value As Tuple(Of String, String, Object) In values
                       Using key As RegistryKey = root.CreateSubKey(value.Item1)
                           key.SetValue(value.Item2, value.Item3)
                       End Using
                   Next
               End Sub
    End Function
End Module
