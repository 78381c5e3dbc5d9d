Namespace My.Resources

    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("JK_OPT2AMAVAT.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property PIORUN() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PIORUN"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property POPRUN_WYKRZYKNIK() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("POPRUN_WYKRZYKNIK"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
