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
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(Resources.resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrotor.Ballastberechnung.Resources", GetType(Resources).Assembly)
                    Resources.resourceMan = temp
                End If
                Return Resources.resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return Resources.resourceCulture
            End Get
            Set
                Resources.resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property Resource_EigenschaftName_TextKey() As String
            Get
                Return ResourceManager.GetString("Resource_EigenschaftName_TextKey", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Resource_EigenschaftName_ArtikelVersionsNummer() As String
            Get
                Return ResourceManager.GetString("Resource_EigenschaftName_ArtikelVersionsNummer", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Typ_Text_ArtikelVersionOBROTOR_VERSION13() As String
            Get
                Return ResourceManager.GetString("Typ_Text_ArtikelVersionOBROTOR_VERSION13", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Typ_Text_ArtikelVersionOBROTOR_VERSION14() As String
            Get
                Return ResourceManager.GetString("Typ_Text_ArtikelVersionOBROTOR_VERSION14", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Schluessel_Ausgabe_Version14EinteiligCShort() As String
            Get
                Return ResourceManager.GetString("Schluessel_Ausgabe_Version14EinteiligCShort", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Schluessel_Ausgabe_Version14ZweiteiligCShort() As String
            Get
                Return ResourceManager.GetString("Schluessel_Ausgabe_Version14ZweiteiligCShort", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Schluessel_Ausgabe_Version13CZweiteilig() As String
            Get
                Return ResourceManager.GetString("Schluessel_Ausgabe_Version13CZweiteilig", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Schluessel_Artikeltyp_Rueckwand() As String
            Get
                Return ResourceManager.GetString("Schluessel_Artikeltyp_Rueckwand", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Schluessel_Artikeltyp_Blechaufhaenger() As String
            Get
                Return ResourceManager.GetString("Schluessel_Artikeltyp_Blechaufhaenger", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Schluessel_Artikeltyp_ReihenVerbinder() As String
            Get
                Return ResourceManager.GetString("Schluessel_Artikeltyp_ReihenVerbinder", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ZWBereich1ModulMit() As String
            Get
                Return ResourceManager.GetString("ZWBereich1ModulMit", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ZWBereich2ModulMit() As String
            Get
                Return ResourceManager.GetString("ZWBereich2ModulMit", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ZWBereich2() As String
            Get
                Return ResourceManager.GetString("ZWBereich2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ZWBereich3Ausgeben() As String
            Get
                Return ResourceManager.GetString("ZWBereich3Ausgeben", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ZWBereich4ModulMit() As String
            Get
                Return ResourceManager.GetString("ZWBereich4ModulMit", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ZWSpalte1Zusaetzlich() As String
            Get
                Return ResourceManager.GetString("ZWSpalte1Zusaetzlich", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ZWSpalte2Zusaetzlich() As String
            Get
                Return ResourceManager.GetString("ZWSpalte2Zusaetzlich", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ZWSpalte3Zusaetzlich() As String
            Get
                Return ResourceManager.GetString("ZWSpalte3Zusaetzlich", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ZWSpalte4Zusaetzlich() As String
            Get
                Return ResourceManager.GetString("ZWSpalte4Zusaetzlich", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ZWSpalte5Zusaetzlich() As String
            Get
                Return ResourceManager.GetString("ZWSpalte5Zusaetzlich", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ZWTitelRzwa() As String
            Get
                Return ResourceManager.GetString("ZWTitelRzwa", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ZWTitelRiwa() As String
            Get
                Return ResourceManager.GetString("ZWTitelRiwa", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ZWTitelRjwa() As String
            Get
                Return ResourceManager.GetString("ZWTitelRjwa", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
