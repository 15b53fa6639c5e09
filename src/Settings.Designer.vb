Option Strict On
Option Explicit On


<Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"), _
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Partial Friend NotInheritable Class MySettings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

    Public Shared ReadOnly Property [Default]() As MySettings
        Get
            Return defaultInstance
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("300")> _
    Public Property SizeX() As Integer
        Get
            Return CType(Me("SizeX"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("SizeX") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("200")> _
    Public Property SizeY() As Integer
        Get
            Return CType(Me("SizeY"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("SizeY") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property OpacityHover() As Double
        Get
            Return CType(Me("OpacityHover"), Double)
        End Get
        Set(ByVal value As Double)
            Me("OpacityHover") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0.8")> _
    Public Property OpacityLeave() As Double
        Get
            Return CType(Me("OpacityLeave"), Double)
        End Get
        Set(ByVal value As Double)
            Me("OpacityLeave") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property TurnFlyoutOn() As Boolean
        Get
            Return CType(Me("TurnFlyoutOn"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("TurnFlyoutOn") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 8.25pt")> _
    Public Property Font() As Global.System.Drawing.Font
        Get
            Return CType(Me("Font"), Global.System.Drawing.Font)
        End Get
        Set(ByVal value As Global.System.Drawing.Font)
            Me("Font") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
    Public Property ForeColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("ForeColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ForeColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Default")> _
    Public Property Culture() As String
        Get
            Return CType(Me("Culture"), String)
        End Get
        Set(ByVal value As String)
            Me("Culture") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Control")> _
    Public Property BackColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("BackColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("BackColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Control")> _
    Public Property BorderColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("BorderColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("BorderColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property SavePosition() As Boolean
        Get
            Return CType(Me("SavePosition"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("SavePosition") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property PositionX() As Integer
        Get
            Return CType(Me("PositionX"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("PositionX") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property PositionY() As Integer
        Get
            Return CType(Me("PositionY"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("PositionY") = value
        End Set
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public ReadOnly Property LanguageDefault() As String
        Get
            Return CType(Me("LanguageDefault"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("en")> _
    Public ReadOnly Property LanguageEnglish() As String
        Get
            Return CType(Me("LanguageEnglish"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("ru")> _
    Public ReadOnly Property LanguageРусский() As String
        Get
            Return CType(Me("LanguageРусский"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("es")> _
    Public ReadOnly Property LanguageEspañol() As String
        Get
            Return CType(Me("LanguageEspañol"), String)
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property MakeAsRead() As Boolean
        Get
            Return CType(Me("MakeAsRead"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("MakeAsRead") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("2000")> _
    Public Property DontShowOften() As Integer
        Get
            Return CType(Me("DontShowOften"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("DontShowOften") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property UseShortcuts() As Boolean
        Get
            Return CType(Me("UseShortcuts"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("UseShortcuts") = value
        End Set
    End Property
End Class

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.FlyoutAutoPreview.MySettings
            Get
                Return Global.FlyoutAutoPreview.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
