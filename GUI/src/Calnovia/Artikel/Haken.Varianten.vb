' Adds two variant enums to Haken, a subclass of Galnelio's Haken, plus three shared wrappers that
' cast an untyped object to Haken and return one of its instance predicates.
#Region "Imports"

Imports System.Xml.Serialization
Imports Galnelio.Forms
Imports System.Runtime.CompilerServices

#End Region

Imports KLICKTOPVARIANTE = Calnovia.Artikel.Haken.KlickTopVarianten
Imports VARIANTE = Calnovia.Artikel.Haken.Variante

Namespace Calnovia.Artikel
Partial Public Class Haken
    Inherits Global.Galnelio.Artikel.Haken

    ''' <summary>
    ''' Integer values are explicit, so reordering the members leaves stored or compared numbers
    ''' unchanged.
    ''' </summary>
    Public Enum KlickTopVarianten
        NichtMoeglich = 0
        Integriert = 1
        MitZubehoerWeitereArtikelnummer = 2
        AlternativeArtikelnummer = 3
    End Enum

    Public Enum Variante
        Standard = 0
        Rapid = 1
        KlickTop = 2
    End Enum

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function IstRapidHakenVertikalVon(b As Object) As Boolean
        Return DirectCast(b, Haken).istRapidHakenVertikal()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function IstSingleFixHVon(b As Object) As Boolean
        Return DirectCast(b, Haken).istSingleFixH()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function IstSingleFixMitSchieneVon(b As Object) As Boolean
        Return DirectCast(b, Haken).istSingleFixMitSchiene()
    End Function

End Class
End Namespace
