Namespace My.Resources
    ''' <summary>
    ''' The program's resources (My Project\Resources.resx).
    ''' </summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("DraraLin.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Icon() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Icon"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
