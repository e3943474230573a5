Namespace My.Resources

    ''' <summary>
    ''' The project's pictures, kept in My/Resources.resx.
    ''' </summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("MoniTicker.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Up() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Up"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Down() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Down"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
