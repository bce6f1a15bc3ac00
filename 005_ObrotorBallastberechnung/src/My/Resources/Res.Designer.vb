Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Res
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(Res.resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrotor.Ballastberechnung.Res", GetType(Res).Assembly)
                    Res.resourceMan = temp
                End If
                Return Res.resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return Res.resourceCulture
            End Get
            Set
                Res.resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property AluKleinTeileXpl01() As String
            Get
                Return ResourceManager.GetString("AluKleinTeileXpl01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AluProfilXpl03() As String
            Get
                Return ResourceManager.GetString("AluProfilXpl03", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AluProfilXpl05() As String
            Get
                Return ResourceManager.GetString("AluProfilXpl05", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property BaustenschutzMatte() As String
            Get
                Return ResourceManager.GetString("BaustenschutzMatte", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property BaustenschutzMatteAlu() As String
            Get
                Return ResourceManager.GetString("BaustenschutzMatteAlu", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property BiegeWerkzeugXpl01() As String
            Get
                Return ResourceManager.GetString("BiegeWerkzeugXpl01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EdelstahlSchraubenKomplett() As String
            Get
                Return ResourceManager.GetString("EdelstahlSchraubenKomplett", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EdelstahlSchraubenKomplett1() As String
            Get
                Return ResourceManager.GetString("EdelstahlSchraubenKomplett1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ErdungsKlemme() As String
            Get
                Return ResourceManager.GetString("ErdungsKlemme", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kabelbinder() As String
            Get
                Return ResourceManager.GetString("Kabelbinder", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Leichtbau25_mm() As String
            Get
                Return ResourceManager.GetString("Leichtbau25_mm", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Mitelecklech_EgaiL60() As String
            Get
                Return ResourceManager.GetString("Mitelecklech_EgaiL60", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Mitelecklech_EgaiL60_10Grad() As String
            Get
                Return ResourceManager.GetString("Mitelecklech_EgaiL60_10Grad", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Mitelecklech_Egal() As String
            Get
                Return ResourceManager.GetString("Mitelecklech_Egal", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Mitelecklech_Egal_10Grad() As String
            Get
                Return ResourceManager.GetString("Mitelecklech_Egal_10Grad", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MittelKlemme() As String
            Get
                Return ResourceManager.GetString("MittelKlemme", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MittelKlemme_16Modules() As String
            Get
                Return ResourceManager.GetString("MittelKlemme_16Modules", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ModulverbindungsKlammer_10Grad() As String
            Get
                Return ResourceManager.GetString("ModulverbindungsKlammer_10Grad", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ModulverbindungsKlammmer_15Grad() As String
            Get
                Return ResourceManager.GetString("ModulverbindungsKlammmer_15Grad", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SchoezHalterBO() As String
            Get
                Return ResourceManager.GetString("SchoezHalterBO", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SchoezHalterBO_10_Grad() As String
            Get
                Return ResourceManager.GetString("SchoezHalterBO_10_Grad", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SchoezhalterUE() As String
            Get
                Return ResourceManager.GetString("SchoezhalterUE", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SchoezhalterUE_10_Grad() As String
            Get
                Return ResourceManager.GetString("SchoezhalterUE_10_Grad", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Stuetze15G_10Grad() As String
            Get
                Return ResourceManager.GetString("Stuetze15G_10Grad", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property StuetzenKonsole2000Xpl01() As String
            Get
                Return ResourceManager.GetString("StuetzenKonsole2000Xpl01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property UniversalSinibel() As String
            Get
                Return ResourceManager.GetString("UniversalSinibel", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ZentrumsKlemmeMitSchrauben() As String
            Get
                Return ResourceManager.GetString("ZentrumsKlemmeMitSchrauben", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mittelKlemme30bis31() As String
            Get
                Return ResourceManager.GetString("mittelKlemme30bis31", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mittelKlemme32bis35() As String
            Get
                Return ResourceManager.GetString("mittelKlemme32bis35", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mittelKlemme36bis38() As String
            Get
                Return ResourceManager.GetString("mittelKlemme36bis38", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mittelKlemme39bis40() As String
            Get
                Return ResourceManager.GetString("mittelKlemme39bis40", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mittelKlemme41bis45() As String
            Get
                Return ResourceManager.GetString("mittelKlemme41bis45", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mittelKlemme46bis50() As String
            Get
                Return ResourceManager.GetString("mittelKlemme46bis50", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mittelKlemme47bis51() As String
            Get
                Return ResourceManager.GetString("mittelKlemme47bis51", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
