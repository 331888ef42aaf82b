Namespace My.Resources

    ''' <summary>
    ''' The images of My Project/Resources.resx; the art is a blank placeholder.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Urano_pop_s.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Tela_Kg() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Tela_Kg"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Impressora() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Impressora"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
