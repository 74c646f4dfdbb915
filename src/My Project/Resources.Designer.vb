Namespace My.Resources

    ''' <summary>
    ''' The project's images, read from Resources.resx. HideModuleName lets callers write both
    ''' My.Resources.Clipboard and My.Resources.Resources.Clipboard.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("QualeBex.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Clipboard() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Clipboard"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NORLETEC_logo_icon_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NORLETEC_logo_icon_small"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Ajax_MsgBox_Img() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ajax_MsgBox_Img"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LorlaDex_MsgBox_Img() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LorlaDex_MsgBox_Img"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow_MsgBox_Img() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_MsgBox_Img"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property KW_Msgbox_Image() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("KW_Msgbox_Image"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sie_logo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sie_logo"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
