Namespace My.Resources

    ''' <summary>
    ''' The plug-in's resources, from My Project/Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("WelmeNo.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Prirebex_WebData() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Prirebex_WebData"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
