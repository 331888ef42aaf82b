Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' Symbology of the ticket's barcode, read by Form1.PrintDocument1_PrintPage.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Code128WithChecksum")>
        Public Property ControleEntregaCodigoBarras() As String
            Get
                Return CType(Me("ControleEntregaCodigoBarras"), String)
            End Get
            Set(value As String)
                Me("ControleEntregaCodigoBarras") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.Urano_pop_s.My.MySettings
            Get
                Return Global.Urano_pop_s.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
