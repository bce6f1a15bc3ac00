Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports Obrotor.Ballastberechnung
Imports Obrotor.Ballastberechnung.Hilfsklasse
Imports Xunit

Public Class StuecklisteTests

    Private Shared ReadOnly Modul As New Modul(1650, 992, 35, 19)
    Private Shared ReadOnly Zuordnungsdatei As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Artikelzuordnung.csv")

    Private Shared Function Gestell(Optional p_Reihenabstand_mm As Double = 1500) As Gestellsystem
        Return New Gestellsystem(10, p_Reihenabstand_mm, False, False, False, False, False, False, 0)
    End Function

    Private Shared Function Mach1Liste(p_Pfad As String, p_Optionen As ArtikelOption, Optional p_Reihenabstand_mm As Double = 1500) As Dictionary(Of String, Double)
        Dim stueckliste As New Mach1.Stueckliste(Gestell(p_Reihenabstand_mm), Modul, 0.5, p_Pfad, Nothing, 100, 10, 9, 0, 0, p_Optionen)
        Return stueckliste.getArtikelliste(p_Optionen, False).ToDictionary(Function(e) e.Artikelnummer, Function(e) e.Anzahl)
    End Function

    ''' <summary>
    ''' Artikel ohne Version gelten immer; von den Artikeln mit Version und Typ gilt nur die Zeile,
    ''' deren Version die Artikeloption für diesen Typ wählt.
    ''' </summary>
    <Fact>
    Public Sub Artikelliste_mit_und_ohne_Versionsfilter()
        Dim vorgabe As Dictionary(Of String, Double) = Mach1Liste(Zuordnungsdatei, New ArtikelOption())
        Assert.Equal(200, vorgabe("100014"))    ' DBT-Standard, 2 je Modul, ohne Version
        Assert.Equal(7, vorgabe("100042"))      ' Bautenschutzmatte, aufgerundet
        Assert.Equal(9, vorgabe("100016"))      ' Halter-Reihenverbinder-diagonal, Version 13
        Assert.Equal(100, vorgabe("100024"))    ' RueckwandBlech10, Version 14 zweiteilig
        Assert.False(vorgabe.ContainsKey("100017"))

        Dim optionen As New ArtikelOption(ArtikelVersion.OBROTOR_ARTIKELOPTION_VERSION14, ArtikelVersion.OBROTOR_ARTIKELOPTION_VERSION13,
                                          ArtikelVersion.OBROTOR_ARTIKELOPTION_VERSION13_zweiteilig, New ArtikelOption().Version_Aktivieren)
        Dim gefiltert As Dictionary(Of String, Double) = Mach1Liste(Zuordnungsdatei, optionen)
        Assert.Equal(9, gefiltert("100017"))
        Assert.Equal(100, gefiltert("100025"))
        Assert.False(gefiltert.ContainsKey("100016"))
        Assert.False(gefiltert.ContainsKey("100024"))
        Assert.Equal(200, gefiltert("100014"))

        Dim fastWest As New Mach1FastWest.Stueckliste(Gestell(), Modul, 0.5, Zuordnungsdatei, Nothing, 100, 10, 9, 0, 0, optionen)
        Dim fastWestListe = fastWest.getArtikelliste(optionen, False)
        Assert.Equal(100, fastWestListe.Single(Function(e) e.Artikelnummer = "100046").Anzahl)   ' Leichtbau25_mm
        Assert.Equal(55, fastWestListe.Single(Function(e) e.Artikelnummer = "100066").Anzahl)    ' Stützenkonsole, Vorgabe 0.5 je Modul und Reihe
    End Sub

    ''' <summary>
    ''' Der diagonale Reihenverbinder gilt nur bis 1600 mm Reihenabstand, der an der Hinterwand bei jedem.
    ''' </summary>
    <Fact>
    Public Sub Reihenverbinder_diagonal_nur_bis_1600_mm()
        Assert.Equal(9, Mach1Liste(Zuordnungsdatei, New ArtikelOption(), 1600)("100033"))
        Dim ueber1600 As Dictionary(Of String, Double) = Mach1Liste(Zuordnungsdatei, New ArtikelOption(), 1700)
        Assert.Equal(9, ueber1600("100032"))
        Assert.False(ueber1600.ContainsKey("100033"))
    End Sub

    <Fact>
    Public Sub Artikelliste_ohne_Artikel_in_der_Zuordnung()
        Dim pfad As String = Path.GetTempFileName()
        File.WriteAllText(pfad, "Artikelnummer;ArtikelNameAllgemein;AnzProModul;AnzProReihe;AnzProReihenVerbinder;AnzProSicherungsClip;AnzVerstaerkteModule" & vbLf &
                                "7;DBT-Standard;2;1;0;0;0" & vbLf & vbLf & "8;85x65ab-Mrcbus-Inv700-p1;1;0;0;0;0" & vbLf)
        Try
            Dim liste As Dictionary(Of String, Double) = Mach1Liste(pfad, New ArtikelOption())
            ' Nur DBT-Standard steht vor der Leerzeile; die übrigen Artikel fehlen und entfallen.
            Assert.Equal(New Dictionary(Of String, Double) From {{"7", 210}}, liste)
            ' FastWest liefert für einen fehlenden Artikel Nothing und rechnet damit weiter: es gibt
            ' keine Liste, in der ein nötiger Artikel still fehlt.
            Dim fastWest As New Mach1FastWest.Stueckliste(Gestell(), Modul, 0.5, pfad, Nothing, 100, 10, 9, 0, 0, New ArtikelOption())
            Assert.Throws(Of NullReferenceException)(Sub() fastWest.getArtikelliste(New ArtikelOption(), False))
        Finally
            File.Delete(pfad)
        End Try
        ' Fehlt die Datei selbst, meldet Mach1 das, statt eine leere Liste zu liefern.
        Assert.Throws(Of FileNotFoundException)(Sub() Mach1Liste(pfad, New ArtikelOption()))
    End Sub

End Class
