Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' The program's settings, kept per user. The shading values of the settings dialog are numbers
    ''' in the invariant culture, empty until the user enters them.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"), _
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
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property VerschattungBerechnungsintervall_minuten() As String
            Get
                Return CType(Me("VerschattungBerechnungsintervall_minuten"), String)
            End Get
            Set(ByVal value As String)
                Me("VerschattungBerechnungsintervall_minuten") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property VerschattungMinimalerSonnenwinkelUeberHorizont_grad() As String
            Get
                Return CType(Me("VerschattungMinimalerSonnenwinkelUeberHorizont_grad"), String)
            End Get
            Set(ByVal value As String)
                Me("VerschattungMinimalerSonnenwinkelUeberHorizont_grad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property VerschattungMinimalerSonnenwinkelUeberGebaeude_grad() As String
            Get
                Return CType(Me("VerschattungMinimalerSonnenwinkelUeberGebaeude_grad"), String)
            End Get
            Set(ByVal value As String)
                Me("VerschattungMinimalerSonnenwinkelUeberGebaeude_grad") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
