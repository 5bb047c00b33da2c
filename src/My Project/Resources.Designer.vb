Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to the plug-in's resources (Resources.resx).
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("GarlaRen.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property PlugInIcon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PlugInIcon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property copy() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("copy"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property strFilterBox() As String
            Get
                Return ResourceManager.GetString("strFilterBox")
            End Get
        End Property
    End Module
End Namespace
