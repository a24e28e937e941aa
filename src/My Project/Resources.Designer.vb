Namespace My.Resources

    ''' <summary>
    ''' Strongly-typed access to My Project/Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Programmer_Torralin_P3.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property modify_key_icon() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("modify_key_icon"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
