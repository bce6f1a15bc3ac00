Imports Galnelio.Artikel

''' <summary>
''' The catalogues of the other vendors, each read from its embedded article file by group.
''' </summary>
Public Module ModDatenbankRenusol
    ''' <summary>
    ''' Renusol's articles; with p_NurVerfuegbare only those available.
    ''' </summary>
    Public Function getDatabaseRenusol(ByVal p_NurVerfuegbare As Boolean) As List(Of Artikel)
        ' No cache: each call re-parses the file. An article passes if it is available or if
        ' p_NurVerfuegbare is False, so False returns every Renusol article and True only those
        ' marked available.
        Return leseArtikel(Of Artikel)(My.Resources.Renusol_Artikel, "Artikel").Where(Function(a) a.ArtikelIstVerfuegbar OrElse Not p_NurVerfuegbare).ToList()
    End Function
End Module

Public Module ModDatenbankSolRif
    ''' <summary>
    ''' All three SolRif groups read one file and come back as plain Artikel, so the casts in
    ''' leseArtikel to rail or module never match and columns 17 to 19 are ignored.
    ''' </summary>
    Public Function getDatabaseBuegelSchweizer() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.SolRif_Artikel, "Buegel")
    End Function
    Public Function getDatabaseBlecheSchweizer() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.SolRif_Artikel, "Blech")
    End Function
    Public Function getDatabaseProfileSchweizer() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.SolRif_Artikel, "Profil")
    End Function
End Module

Public Module ModDatenbankLANNELIA
    ''' <summary>
    ''' Like every getter in this file, this one parses the embedded text anew on each call and
    ''' returns a fresh list; hooks are typed Haken, while screws, clamps and substructures stay
    ''' plain Artikel.
    ''' </summary>
    Public Function getDatabaseHakenLANNELIA() As List(Of Haken)
        Return leseArtikel(Of Haken)(My.Resources.LANNELIA_Artikel, "Haken")
    End Function
    Public Function getDatabaseKlemmenLANNELIA() As List(Of Artikel)
        ' Clamps stay plain Artikel, so no extra columns are read for them.
        Return leseArtikel(Of Artikel)(My.Resources.LANNELIA_Artikel, "Klemme")
    End Function
    Public Function getDatabaseSchieneLANNELIA() As List(Of Schiene)
        ' Typed Schiene so leseArtikel can set profile, length in mm and the bar-stock flag, given
        ' at least 20 columns; shorter lines leave those fields as the new object has them.
        Return leseArtikel(Of Schiene)(My.Resources.LANNELIA_Artikel, "Schiene")
    End Function
    Public Function getDatabaseSchraubenLANNELIA() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.LANNELIA_Artikel, "Schraube")
    End Function
    Public Function getDatabaseUnterkonstruktionLANNELIA() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.LANNELIA_Artikel, "Unterkonstruktion")
    End Function
End Module

Public Module ModDatenbankMiveTro
    ''' <summary>
    ''' MiveTro follows the LANNELIA layout: the same five groups and types, with only the source
    ''' file differing.
    ''' </summary>
    Public Function getDatabaseHakenMiveTro() As List(Of Haken)
        Return leseArtikel(Of Haken)(My.Resources.MiveTro_Artikel, "Haken")
    End Function
    Public Function getDatabaseKlemmenMiveTro() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.MiveTro_Artikel, "Klemme")
    End Function
    Public Function getDatabaseSchieneMiveTro() As List(Of Schiene)
        Return leseArtikel(Of Schiene)(My.Resources.MiveTro_Artikel, "Schiene")
    End Function
    Public Function getDatabaseSchraubenMiveTro() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.MiveTro_Artikel, "Schraube")
    End Function
    Public Function getDatabaseUnterkonstruktionMiveTro() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.MiveTro_Artikel, "Unterkonstruktion")
    End Function
End Module

Public Module ModDatenbankRALLATIX
    Public Function getDatabaseHakenRALLATIX() As List(Of Haken)
        Return leseArtikel(Of Haken)(My.Resources.RALLATIX_Artikel, "Haken")
    End Function
    Public Function getDatabaseKlemmenRALLATIX() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.RALLATIX_Artikel, "Klemme")
    End Function
    ''' <summary>
    ''' RALLATIX has its own rail class; leseArtikel fills the rail columns only if that class is a
    ''' Galnelio.Artikel.Schiene, since it checks with TryCast.
    ''' </summary>
    Public Function getDatabaseSchieneRALLATIX() As List(Of RALLATIX.Artikel.Schiene)
        Return leseArtikel(Of RALLATIX.Artikel.Schiene)(My.Resources.RALLATIX_Artikel, "Schiene")
    End Function
    Public Function getDatabaseSchraubenRALLATIX() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.RALLATIX_Artikel, "Schraube")
    End Function
    Public Function getDatabaseUnterkonstruktionRALLATIX() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.RALLATIX_Artikel, "Unterkonstruktion")
    End Function
    Public Function getDatabaseStuetzenRALLATIX() As List(Of Artikel)
        ' Only RALLATIX and Calnovia offer a Stuetze group; here it stays plain Artikel.
        Return leseArtikel(Of Artikel)(My.Resources.RALLATIX_Artikel, "Stuetze")
    End Function
End Module

Public Module ModDatenbankLanvotra
    ''' <summary>
    ''' Lanvotra repeats the five-group pattern against its own file.
    ''' </summary>
    Public Function getDatabaseHakenLanvotra() As List(Of Haken)
        Return leseArtikel(Of Haken)(My.Resources.Lanvotra_Artikel, "Haken")
    End Function
    Public Function getDatabaseKlemmenLanvotra() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.Lanvotra_Artikel, "Klemme")
    End Function
    Public Function getDatabaseSchieneLanvotra() As List(Of Schiene)
        Return leseArtikel(Of Schiene)(My.Resources.Lanvotra_Artikel, "Schiene")
    End Function
    Public Function getDatabaseSchraubenLanvotra() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.Lanvotra_Artikel, "Schraube")
    End Function
    Public Function getDatabaseUnterkonstruktionLanvotra() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.Lanvotra_Artikel, "Unterkonstruktion")
    End Function
End Module

Public Module modDatenbankObrotor
    ''' <summary>
    ''' Obrotor has no hook group; its four lists come from one file.
    ''' </summary>
    Public Function getDatabaseSchraubenObrotor() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.Obrotor_Artikel, "Schraube")
    End Function
    Public Function getDatabaseSchieneObrotor() As List(Of Schiene)
        Return leseArtikel(Of Schiene)(My.Resources.Obrotor_Artikel, "Schiene")
    End Function
    Public Function getDatabaseUnterkonstruktionObrotor() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.Obrotor_Artikel, "Unterkonstruktion")
    End Function
    Public Function getDatabaseKlemmenObrotor() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.Obrotor_Artikel, "Klemme")
    End Function
End Module

Public Module ModDatenbankZenlalio
    ''' <summary>
    ''' Zenlalio adds hooks to the four groups Obrotor offers.
    ''' </summary>
    Public Function getDatabaseSchraubenZenlalio() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.Zenlalio_Artikel, "Schraube")
    End Function
    Public Function getDatabaseSchieneZenlalio() As List(Of Schiene)
        Return leseArtikel(Of Schiene)(My.Resources.Zenlalio_Artikel, "Schiene")
    End Function
    Public Function getDatabaseKlemmenZenlalio() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.Zenlalio_Artikel, "Klemme")
    End Function
    Public Function getDatabaseUnterkonstruktionZenlalio() As List(Of Artikel)
        Return leseArtikel(Of Artikel)(My.Resources.Zenlalio_Artikel, "Unterkonstruktion")
    End Function
    Public Function getDatabaseHakenZenlalio() As List(Of Haken)
        Return leseArtikel(Of Haken)(My.Resources.Zenlalio_Artikel, "Haken")
    End Function
End Module

''' <summary>
''' Storage, modules and inverters.
''' </summary>
Public Module ModDatenbankGalnelio
    Public Function getAkkuDatabase() As List(Of PvSpeicher)
        ' Storage units are read as PvSpeicher; the extra columns are read only for rails and
        ' modules, so none are read for these.
        Return leseArtikel(Of PvSpeicher)(My.Resources.Galnelio_Artikel, "Speicher")
    End Function
    Public Function getPVModulDatabase() As List(Of PVModul)
        ' Typed PVModul so columns 17 to 19 become power, length and width. They are parsed with
        ' the invariant culture, so a decimal point is needed: "1722.5" reads as 1722.5, while
        ' "1722,5" treats the comma as a group separator and yields 17225.
        Return leseArtikel(Of PVModul)(My.Resources.Galnelio_Artikel, "PVModul")
    End Function
    Public Function getWechselrichterpakete() As List(Of Artikel)
        ' Inverter packages come as plain Artikel; single inverters are a separate group typed
        ' WelroNo.Artikel.Wechselrichter.
        Return leseArtikel(Of Artikel)(My.Resources.Galnelio_Artikel, "Wechselrichterpaket")
    End Function
    Public Function getWechselrichterDatabase() As List(Of WelroNo.Artikel.Wechselrichter)
        Return leseArtikel(Of WelroNo.Artikel.Wechselrichter)(My.Resources.Galnelio_Artikel, "Wechselrichter")
    End Function
End Module

Namespace Renvotro.Datenbank
    ''' <summary>
    ''' A module inside a namespace, so its short names do not clash with the vendor modules above;
    ''' HoleAlleArtikel calls them fully qualified.
    ''' </summary>
    Public Module ModDatenbank
        Public Function GetDatabaseSchrauben() As List(Of Artikel)
            Return leseArtikel(Of Artikel)(My.Resources.Renvotro_Artikel, "Schraube")
        End Function
        Public Function GetDatabaseSchiene() As List(Of Schiene)
            Return leseArtikel(Of Schiene)(My.Resources.Renvotro_Artikel, "Schiene")
        End Function
        Public Function GetDatabaseKlemmen() As List(Of Artikel)
            Return leseArtikel(Of Artikel)(My.Resources.Renvotro_Artikel, "Klemme")
        End Function
        Public Function GetDatabaseUnterkonstruktion() As List(Of Artikel)
            Return leseArtikel(Of Artikel)(My.Resources.Renvotro_Artikel, "Unterkonstruktion")
        End Function
    End Module
End Namespace
