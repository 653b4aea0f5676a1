Namespace My.Resources

    ''' <summary>
    ''' The images of My Project's Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private ReadOnly ResourceManager As New Global.System.Resources.ResourceManager("Custom_Properties_Manager.Resources", GetType(Resources).Assembly)

        Friend ReadOnly Property RED_CROSS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RED_CROSS"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GREEN_TICK() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GREEN_TICK"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
