Namespace My.Resources

    ''' <summary>
    ''' The project's resources (Resources.resx), looked up by name.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Updater.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>The picture on the left of every wizard page.</summary>
        Friend ReadOnly Property leftLogo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("leftLogo"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
