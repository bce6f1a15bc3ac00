Namespace Galnelio.Artikel

    ''' <summary>
    ''' An article of the catalogue, as the vendor article files describe it: number, availability,
    ''' texts, unit, manufacturer, packaging unit and date of the last update.
    ''' </summary>
    Public Class Artikel
        Public Property Artikelnummer As String
        Public Property BestellNummer As String
        Public Property ArtikelIstVerfuegbar As Boolean
        Public Property IstEigenerArtikel As Boolean
        Public Property Beschreibung1 As Galnelio.Datentypen.ArtikelText
        Public Property Beschreibung2 As Galnelio.Datentypen.ArtikelText
        Public Property Einheit As Galnelio.Typ.Unit
        Public Property Hersteller As String
        Public Property Verpackungseinheit As String
        Public Property UpdateDatum As String

        Public Overrides Function ToString() As String
            Return Artikelnummer
        End Function
    End Class

    ''' <summary>
    ''' Roof hook.
    ''' </summary>
    Public Class Haken
        Inherits Artikel
    End Class

    ''' <summary>
    ''' Rail, bought by profile (Schienentyp) in stock lengths.
    ''' </summary>
    Public Class Schiene
        Inherits Artikel
        Public Property Schienentyp As Galnelio.Typ.Base
        Public Property SchienenLaenge_mm As Decimal
        Public Property IstStange As Boolean
    End Class

    ''' <summary>
    ''' Battery storage.
    ''' </summary>
    Public Class PvSpeicher
        Inherits Artikel
    End Class

    ''' <summary>
    ''' PV module type, which a roof drawing is laid out with.
    ''' </summary>
    Public Class PVModul
        Inherits Artikel
        Implements Galnelio.[Interface].Zeichnung.IPVModul
        Public Property Leistung_W As Decimal
        Public Property Laenge_mm As Decimal Implements Galnelio.[Interface].Zeichnung.IPVModul.Laenge_mm
        Public Property Breite_mm As Decimal Implements Galnelio.[Interface].Zeichnung.IPVModul.Breite_mm

        Public Overrides Function ToString() As String
            Return String.Format("{0} {1}: {2} W, {3} x {4} mm", Hersteller, Beschreibung1.Beschreibung_de_DE, Leistung_W, Laenge_mm, Breite_mm)
        End Function
    End Class

End Namespace

Namespace Galnelio.Datentypen

    ''' <summary>
    ''' An article text in the five languages of the article files; the sixth text is kept as given.
    ''' </summary>
    Public Class ArtikelText
        Public Property Beschreibung_de_DE As String = String.Empty
        Public Property Beschreibung_en_GB As String = String.Empty
        Public Property Beschreibung_es_ES As String = String.Empty
        Public Property Beschreibung_fr_FR As String = String.Empty
        Public Property Beschreibung_it_IT As String = String.Empty
        Public Property Beschreibung_Weitere As String = String.Empty

        Public Sub New()
        End Sub

        Public Sub New(ByVal p_de As String, ByVal p_en As String, ByVal p_es As String, ByVal p_fr As String, ByVal p_it As String, ByVal p_weitere As String)
            Beschreibung_de_DE = p_de
            Beschreibung_en_GB = p_en
            Beschreibung_es_ES = p_es
            Beschreibung_fr_FR = p_fr
            Beschreibung_it_IT = p_it
            Beschreibung_Weitere = p_weitere
        End Sub
    End Class

End Namespace
