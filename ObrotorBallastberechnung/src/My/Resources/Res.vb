Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  The general article names that Mach1FastWest's bill of materials looks up in the article
    '''  mapping. They stand in Resources.resx beside the part's other strings.
    '''</summary>
    Friend Module Res
        
        ''' <summary>
        ''' Each property here fetches its string anew through the shared ResourceManager under
        ''' Resources.Culture. When that culture is Nothing, the manager falls back to the current
        ''' UI culture. A key that no culture's resources contain yields Nothing, not an exception.
        ''' </summary>
        Friend ReadOnly Property AluKleinTeileXpl01() As String
            Get
                ' The key is a string literal that does not depend on the property name. Renaming
                ' the property leaves the lookup unchanged, but changing the literal needs a resx
                ' entry with the same name.
                Return Resources.ResourceManager.GetString("AluKleinTeileXpl01", Resources.Culture)
            End Get
        End Property
        
        ''' <summary>
        ''' Xpl03 and Xpl05 are separate entries, and neither lookup falls back to the other when
        ''' one is missing.
        ''' </summary>
        Friend ReadOnly Property AluProfilXpl03() As String
            Get
                Return Resources.ResourceManager.GetString("AluProfilXpl03", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property AluProfilXpl05() As String
            Get
                Return Resources.ResourceManager.GetString("AluProfilXpl05", Resources.Culture)
            End Get
        End Property
        
        ''' <summary>
        ''' Keys are matched case-sensitively by default, so this literal must equal the resx entry
        ''' character for character, spelled exactly as here.
        ''' </summary>
        Friend ReadOnly Property BaustenschutzMatte() As String
            Get
                Return Resources.ResourceManager.GetString("BaustenschutzMatte", Resources.Culture)
            End Get
        End Property
        
        ''' <summary>
        ''' The Alu variant is its own entry and is not built from BaustenschutzMatte's value.
        ''' </summary>
        Friend ReadOnly Property BaustenschutzMatteAlu() As String
            Get
                Return Resources.ResourceManager.GetString("BaustenschutzMatteAlu", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property BiegeWerkzeugXpl01() As String
            Get
                Return Resources.ResourceManager.GetString("BiegeWerkzeugXpl01", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property EdelstahlSchraubenKomplett() As String
            Get
                Return Resources.ResourceManager.GetString("EdelstahlSchraubenKomplett", Resources.Culture)
            End Get
        End Property
        
        ''' <summary>
        ''' The trailing 1 is part of the key, not an index; both this entry and
        ''' EdelstahlSchraubenKomplett must exist separately.
        ''' </summary>
        Friend ReadOnly Property EdelstahlSchraubenKomplett1() As String
            Get
                Return Resources.ResourceManager.GetString("EdelstahlSchraubenKomplett1", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property ErdungsKlemme() As String
            Get
                Return Resources.ResourceManager.GetString("ErdungsKlemme", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property Kabelbinder() As String
            Get
                Return Resources.ResourceManager.GetString("Kabelbinder", Resources.Culture)
            End Get
        End Property
        
        ''' <summary>
        ''' The underscore in "Leichtbau25_mm" belongs to the key and must appear in the resx entry
        ''' too.
        ''' </summary>
        Friend ReadOnly Property Leichtbau25_mm() As String
            Get
                Return Resources.ResourceManager.GetString("Leichtbau25_mm", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property Mitelecklech_EgaiL60() As String
            Get
                Return Resources.ResourceManager.GetString("Mitelecklech_EgaiL60", Resources.Culture)
            End Get
        End Property
        
        ''' <summary>
        ''' The _10Grad key is a separate entry, so a missing 10-degree text returns Nothing rather
        ''' than the Mitelecklech_EgaiL60 value.
        ''' </summary>
        Friend ReadOnly Property Mitelecklech_EgaiL60_10Grad() As String
            Get
                Return Resources.ResourceManager.GetString("Mitelecklech_EgaiL60_10Grad", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property Mitelecklech_Egal() As String
            Get
                Return Resources.ResourceManager.GetString("Mitelecklech_Egal", Resources.Culture)
            End Get
        End Property
        
        ''' <summary>
        ''' This is paired with Mitelecklech_Egal in the same way; the two are looked up
        ''' independently.
        ''' </summary>
        Friend ReadOnly Property Mitelecklech_Egal_10Grad() As String
            Get
                Return Resources.ResourceManager.GetString("Mitelecklech_Egal_10Grad", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property MittelKlemme() As String
            Get
                Return Resources.ResourceManager.GetString("MittelKlemme", Resources.Culture)
            End Get
        End Property
        
        ''' <summary>
        ''' MittelKlemme_16Modules is distinct from MittelKlemme, and nothing here chooses between
        ''' them.
        ''' </summary>
        Friend ReadOnly Property MittelKlemme_16Modules() As String
            Get
                Return Resources.ResourceManager.GetString("MittelKlemme_16Modules", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property ModulverbindungsKlammer_10Grad() As String
            Get
                Return Resources.ResourceManager.GetString("ModulverbindungsKlammer_10Grad", Resources.Culture)
            End Get
        End Property
        
        ''' <summary>
        ''' This key has three m's, unlike the 10Grad key above, and the resx entry must carry that
        ''' same spelling.
        ''' </summary>
        Friend ReadOnly Property ModulverbindungsKlammmer_15Grad() As String
            Get
                Return Resources.ResourceManager.GetString("ModulverbindungsKlammmer_15Grad", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property SchoezHalterBO() As String
            Get
                Return Resources.ResourceManager.GetString("SchoezHalterBO", Resources.Culture)
            End Get
        End Property
        
        ''' <summary>
        ''' SchoezHalterBO uses a capital H while SchoezhalterUE below does not. With case-sensitive
        ''' lookup, each literal must keep its own casing.
        ''' </summary>
        Friend ReadOnly Property SchoezHalterBO_10_Grad() As String
            Get
                Return Resources.ResourceManager.GetString("SchoezHalterBO_10_Grad", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property SchoezhalterUE() As String
            Get
                Return Resources.ResourceManager.GetString("SchoezhalterUE", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property SchoezhalterUE_10_Grad() As String
            Get
                Return Resources.ResourceManager.GetString("SchoezhalterUE_10_Grad", Resources.Culture)
            End Get
        End Property
        
        ''' <summary>
        ''' Only a 10-degree key exists for this support; no other angle variant is defined in this
        ''' module.
        ''' </summary>
        Friend ReadOnly Property Stuetze15G_10Grad() As String
            Get
                Return Resources.ResourceManager.GetString("Stuetze15G_10Grad", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property StuetzenKonsole2000Xpl01() As String
            Get
                Return Resources.ResourceManager.GetString("StuetzenKonsole2000Xpl01", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property UniversalSinibel() As String
            Get
                Return Resources.ResourceManager.GetString("UniversalSinibel", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property ZentrumsKlemmeMitSchrauben() As String
            Get
                Return Resources.ResourceManager.GetString("ZentrumsKlemmeMitSchrauben", Resources.Culture)
            End Get
        End Property
        
        ''' <summary>
        ''' The lower-case initial makes these range keys different entries from MittelKlemme above
        ''' when lookup is case-sensitive.
        ''' </summary>
        Friend ReadOnly Property mittelKlemme30bis31() As String
            Get
                Return Resources.ResourceManager.GetString("mittelKlemme30bis31", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property mittelKlemme32bis35() As String
            Get
                Return Resources.ResourceManager.GetString("mittelKlemme32bis35", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property mittelKlemme36bis38() As String
            Get
                Return Resources.ResourceManager.GetString("mittelKlemme36bis38", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property mittelKlemme39bis40() As String
            Get
                Return Resources.ResourceManager.GetString("mittelKlemme39bis40", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property mittelKlemme41bis45() As String
            Get
                Return Resources.ResourceManager.GetString("mittelKlemme41bis45", Resources.Culture)
            End Get
        End Property
        
        Friend ReadOnly Property mittelKlemme46bis50() As String
            Get
                Return Resources.ResourceManager.GetString("mittelKlemme46bis50", Resources.Culture)
            End Get
        End Property
        
        ''' <summary>
        ''' The ranges in these two names overlap (46 to 50 and 47 to 51), but this module never
        ''' picks between them; each is fetched only by its own key.
        ''' </summary>
        Friend ReadOnly Property mittelKlemme47bis51() As String
            Get
                Return Resources.ResourceManager.GetString("mittelKlemme47bis51", Resources.Culture)
            End Get
        End Property
    End Module
End Namespace
