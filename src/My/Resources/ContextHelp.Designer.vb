Option Strict On
Option Explicit On


Namespace My.Resources

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0")> _
Friend Class ContextHelp

    Private Shared resourceMan As Global.System.Resources.ResourceManager

    Private Shared resourceCulture As Global.System.Globalization.CultureInfo

    Friend Sub New()
    End Sub

    '<summary>
    '  Returns the cached ResourceManager instance used by this class.
    '</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MovieBoard.ContextHelp", GetType(ContextHelp).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property

    '<summary>
    '  Overrides the current thread's CurrentUICulture property for all
    '  resource lookups using this strongly typed resource class.
    '</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set(ByVal Value As Global.System.Globalization.CultureInfo)
            resourceCulture = value
        End Set
    End Property

    '<summary>
    '  Looks up a localized string for the context-sensitive help page.
    '</summary>
    Friend Shared ReadOnly Property ContextHelpText() As String
        Get
            Return ResourceManager.GetString("ContextHelp", resourceCulture)
        End Get
    End Property

    '<summary>
    '  Looks up a localized string for the licensing agreement page.
    '</summary>
    Friend Shared ReadOnly Property LicensingAgreement() As String
        Get
            Return ResourceManager.GetString("LicensingAgreement", resourceCulture)
        End Get
    End Property

    '<summary>
    '  Looks up a localized string for the user guide page.
    '</summary>
    Friend Shared ReadOnly Property RensaVanUserGuide() As String
        Get
            Return ResourceManager.GetString("RensaVanUserGuide", resourceCulture)
        End Get
    End Property

    '<summary>
    '  Looks up a localized string for the tutorial page.
    '</summary>
    Friend Shared ReadOnly Property Tutorial() As String
        Get
            Return ResourceManager.GetString("Tutorial", resourceCulture)
        End Get
    End Property

    '<summary>
    '  Looks up a localized string for the tutorial notes.
    '</summary>
    Friend Shared ReadOnly Property tutorial21() As String
        Get
            Return ResourceManager.GetString("tutorial21", resourceCulture)
        End Get
    End Property

    '<summary>
    '  Looks up a localized string for the what's new in version 2 page.
    '</summary>
    Friend Shared ReadOnly Property WhatsNewInVersion2() As String
        Get
            Return ResourceManager.GetString("WhatsNewInVersion2", resourceCulture)
        End Get
    End Property
End Class
End Namespace
