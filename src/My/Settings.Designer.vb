Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' The program's application settings, read from app.config: the report database's connection
    ''' string, the activation web service's address and the update page's address.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString), _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=.;Initial Catalog=MovieBoard;Integrated Security=True")> _
        Public ReadOnly Property MovieBoardConnectionString() As String
            Get
                Return CType(Me("MovieBoardConnectionString"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8731/RensaVanActivation.asmx")> _
        Public ReadOnly Property RensaVan_com_calvelio_www_RensaVanActivation() As String
            Get
                Return CType(Me("RensaVan_com_calvelio_www_RensaVanActivation"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8731/RensaVanUpdate/CurrentWindowsVersion.htm")> _
        Public ReadOnly Property RensaVanUpdatePage() As String
            Get
                Return CType(Me("RensaVanUpdatePage"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.MovieBoard.My.MySettings
            Get
                Return Global.MovieBoard.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
