Namespace My.Resources

    ''' <summary>
    ''' The project's resources, read from Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ARMA.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' The picture of the author window (a blank placeholder).
        ''' </summary>
        Friend ReadOnly Property lisek() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lisek"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
