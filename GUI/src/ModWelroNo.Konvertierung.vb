' Casts article objects to and from the generic Galnelio Artikel type. Casts to a specific type
' use TryCast and return Nothing on a mismatch. Casts from Object to Artikel use DirectCast and
' throw on a mismatch, so callers must handle either a null result or an exception.
Imports Galnelio.Artikel

Partial Public Module ModWelroNo

#Region "Wechselrichter"

#Region "Konvertierung"

    ' Konvertiert A zu PVSpeicher
    Public Function ConvertArtikelToPVSpeicher(ByVal p_Artikel As Galnelio.Artikel.Artikel) As Galnelio.Artikel.PvSpeicher
        ' Nothing, or an Artikel that is not a PvSpeicher, gives Nothing instead of an error.
        Return TryCast(p_Artikel, Galnelio.Artikel.PvSpeicher)
    End Function

    ' konvertiert monitoring_welronoconfig zu A
    Private Function ConvertMonitoringWelroNoToArtikel(ByVal p_Monitoring As Object) As Galnelio.Artikel.Artikel
        ' An object that is not an Artikel raises InvalidCastException, and Nothing passes through
        ' as Nothing.
        Return DirectCast(p_Monitoring, Galnelio.Artikel.Artikel)
    End Function

    ' konvertiert unterkonstruktion zu A
    Private Function ConvertUnterkonstruktionToArtikel(ByVal p_unterkonstruktion As Object) As Galnelio.Artikel.Artikel
        Return DirectCast(p_unterkonstruktion, Galnelio.Artikel.Artikel)
    End Function

    ' konvertiert verbindung zu A
    Private Function ConvertVerbindungToArtikel(ByVal p_ystecker As Object) As Galnelio.Artikel.Artikel
        Return DirectCast(p_ystecker, Galnelio.Artikel.Artikel)
    End Function

    ' konvertiert dco zu A
    Private Function ConvertDCOptimizerToArtikel(ByVal p_dco As Object) As Galnelio.Artikel.Artikel
        Return DirectCast(p_dco, Galnelio.Artikel.Artikel)
    End Function

    Public Function ConvertWechselrichterToArtikel(ByVal p_wr As WelroNo.Artikel.Wechselrichter) As Galnelio.Artikel.Artikel
        ' There is no explicit cast, so the conversion follows the compiler's implicit conversion
        ' rules.
        Return p_wr
    End Function

    Public Function ConvertArtikelToWechselrichter(ByVal p_Artikel As Galnelio.Artikel.Artikel) As WelroNo.Artikel.Wechselrichter
        ' The caller must check for Nothing before using Wechselrichter members.
        Return TryCast(p_Artikel, WelroNo.Artikel.Wechselrichter)
    End Function

    ' Konvertiert akku zu A
    Private Function ConvertAkkuToArtikel(ByVal p_Akku As Object) As Galnelio.Artikel.Artikel
        Return DirectCast(p_Akku, Galnelio.Artikel.Artikel)
    End Function

    ' Konvertiert st zu A
    Private Function ConvertStuetzeToArtikel(ByVal p_st As Object) As Galnelio.Artikel.Artikel
        ' Follows the same DirectCast rule as the monitoring conversion above.
        Return DirectCast(p_st, Galnelio.Artikel.Artikel)
    End Function

#End Region

#End Region

End Module
