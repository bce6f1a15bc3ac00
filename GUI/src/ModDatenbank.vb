Imports System.Globalization

''' <summary>
''' Reading the article files that ship embedded in the program: one article a line, its fields
''' separated by semicolons in the columns that ModDatenbankCalnovia documents (0 to 15); column 16
''' names the article group, and rails carry their profile, length in mm and whether they are bar
''' stock in columns 17 to 19, PV modules their power in W, length and width in mm.
''' </summary>
Public Module ModDatenbank

    ''' <summary>
    ''' The lines of an embedded text file, empty ones left out.
    ''' </summary>
    Public Function getAlleZeileEinerResourceDatei(ByVal p_Inhalt As String) As List(Of String)
        Return p_Inhalt.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries).ToList()
    End Function

    ''' <summary>
    ''' The articles of the group p_Gruppe in the file p_Inhalt.
    ''' </summary>
    Public Function leseArtikel(Of T As {Galnelio.Artikel.Artikel, New})(ByVal p_Inhalt As String, ByVal p_Gruppe As String) As List(Of T)
        Dim liste As New List(Of T)
        For Each zeile As String In getAlleZeileEinerResourceDatei(p_Inhalt)
            Dim spalten() As String = zeile.Split(";"c)
            If spalten.Length < 17 OrElse spalten(16) <> p_Gruppe Then Continue For
            Dim artikel As New T
            artikel.Artikelnummer = spalten(0).Trim
            artikel.ArtikelIstVerfuegbar = spalten(1) = My.Resources.ja
            artikel.Beschreibung1 = New Galnelio.Datentypen.ArtikelText(spalten(2), spalten(3), spalten(4), spalten(5), spalten(6), String.Empty)
            artikel.Beschreibung2 = New Galnelio.Datentypen.ArtikelText(spalten(7), spalten(8), spalten(9), spalten(10), spalten(11), String.Empty)
            artikel.BestellNummer = artikel.Artikelnummer
            artikel.Einheit = If(spalten(12) = My.Resources.Einheit_Schraube_m, Galnelio.Typ.Unit.METER_DREI_NKST, Galnelio.Typ.Unit.STUECK)
            artikel.Hersteller = spalten(13)
            artikel.Verpackungseinheit = spalten(14)
            artikel.UpdateDatum = spalten(15)
            Dim schiene As Galnelio.Artikel.Schiene = TryCast(artikel, Galnelio.Artikel.Schiene)
            If schiene IsNot Nothing AndAlso spalten.Length >= 20 Then
                schiene.Schienentyp = New Galnelio.Typ.Base(spalten(17))
                schiene.SchienenLaenge_mm = Decimal.Parse(spalten(18), CultureInfo.InvariantCulture)
                schiene.IstStange = spalten(19) = My.Resources.ja
            End If
            Dim modul As Galnelio.Artikel.PVModul = TryCast(artikel, Galnelio.Artikel.PVModul)
            If modul IsNot Nothing AndAlso spalten.Length >= 20 Then
                modul.Leistung_W = Decimal.Parse(spalten(17), CultureInfo.InvariantCulture)
                modul.Laenge_mm = Decimal.Parse(spalten(18), CultureInfo.InvariantCulture)
                modul.Breite_mm = Decimal.Parse(spalten(19), CultureInfo.InvariantCulture)
            End If
            liste.Add(artikel)
        Next
        Return liste
    End Function

End Module
