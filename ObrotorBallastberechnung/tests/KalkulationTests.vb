Imports System.Collections.Generic
Imports Obrotor.Ballastberechnung
Imports Obrotor.Ballastberechnung.Hilfsklasse
Imports Xunit

''' <summary>
''' Dach and Modul are shared read-only fields, but every test builds its own Kalkulation. The
''' Winddruck set in the first test therefore stays on that instance.
''' </summary>
Public Class KalkulationTests

    ' Flachdach 30 x 20 x 10 m, Modul 1650 x 992 x 35 mm mit 19 kg, 10° Aufständerung, 1500 mm
    ' Reihenabstand, Winddruck 1.2 kN/m².
    Private Shared ReadOnly Dach As New Dach(30000, 20000, 10000, 0, 1500, 1000, 1000, 1000, 1000, 0, 0, 0, 0, False)
    Private Shared ReadOnly Modul As New Modul(1650, 992, 35, 19)

    ''' <summary>
    ''' A function rather than a field, so each Kalkulation gets a fresh mounting system: 10
    ''' degrees, 1500 mm, all flags off.
    ''' </summary>
    Private Shared Function Gestell() As Gestellsystem
        Return New Gestellsystem(10, 1500, False, False, False, False, False, False, 0)
    End Function

    ''' <summary>
    ''' Collects the five column values of a row so two rows can be compared element by element in
    ''' one Assert.Equal.
    ''' </summary>
    Private Shared Function Werte(p_Zeile As TabellenZeileCpWerte) As Double()
        Return {p_Zeile.WertSpalte1.Wert, p_Zeile.WertSpalte2.Wert, p_Zeile.WertSpalte3.Wert, p_Zeile.WertSpalte4.Wert, p_Zeile.WertSpalte5.Wert}
    End Function

    Private Shared Function Richtungen(ParamArray p_Richtungen As Himmelsrichtung()) As List(Of Himmelsrichtung)
        Return New List(Of Himmelsrichtung)(p_Richtungen)
    End Function

    <Fact>
    Public Sub Mach1_Ballast_innen_und_am_Rand()
        Dim kalkulation As New Mach1.Kalkulation(Dach, Modul, Gestell(), 1.2)

        Dim innen As Double = kalkulation.getBallastGewicht(WerteBereich.Blockwerte, Mach1.BereichKombiniert.M2, Richtungen(Himmelsrichtung.Nord, Himmelsrichtung.Sued, Himmelsrichtung.West), False, False)
        ' Both corner cases use the same zone and directions and differ only in the two flags, so
        ' the comparison below shows the effect of the flags alone.
        Dim eckeOhneNachbar As Double = kalkulation.getBallastGewicht(WerteBereich.Blockwerte, Mach1.BereichKombiniert.N1, Richtungen(Himmelsrichtung.Nord, Himmelsrichtung.West), True, True)
        Dim eckeMitNachbar As Double = kalkulation.getBallastGewicht(WerteBereich.Blockwerte, Mach1.BereichKombiniert.N1, Richtungen(Himmelsrichtung.Nord, Himmelsrichtung.West), False, False)

        ' With precision 1, xUnit rounds both values to one decimal, so any result that rounds to
        ' 13.7 passes.
        Assert.Equal(13.7, innen, 1)
        Assert.Equal(50.7, eckeOhneNachbar, 1)
        ' Checks only the ordering, so it still holds if the tabled factors shift both values.
        Assert.True(eckeOhneNachbar > eckeMitNachbar)
        ' Ohne Wind trägt das Eigengewicht, es ist kein Ballast nötig.
        kalkulation.Winddruck = 0
        ' No precision is given here, so the result must be exactly zero; a tiny positive
        ' remainder would fail.
        Assert.Equal(0, kalkulation.getBallastGewicht(WerteBereich.EinzelWerte, Mach1.BereichKombiniert.N1, Richtungen(Himmelsrichtung.Nord, Himmelsrichtung.West), True, True))
    End Sub

    <Fact>
    Public Sub FastWest_Ballast_innen_und_am_Rand()
        Dim kalkulation As New Mach1FastWest.Kalkulation(Dach, Modul, Gestell(), 1.2)

        Dim innen As Double = kalkulation.getBallastGewicht(WerteBereich.Blockwerte, Mach1FastWest.BereichKombiniert.M2, Richtungen(Himmelsrichtung.West, Himmelsrichtung.Ost, Himmelsrichtung.Sued), False, False, False)
        Dim ecke As Double = kalkulation.getBallastGewicht(WerteBereich.Blockwerte, Mach1FastWest.BereichKombiniert.O1, Richtungen(Himmelsrichtung.West, Himmelsrichtung.Sued), True, True, True)

        Assert.Equal(12.8, innen, 1)
        Assert.Equal(88.3, ecke, 1)
    End Sub

    ''' <summary>
    ''' Ohne Modulballast verlangen alle Nachweise Zusatzballast, mit reichlich Ballast keinen. In Mach1
    ''' erfüllt genau der verlangte Zusatzballast, auf alle 100 Module gelegt, den Nachweis.
    ''' </summary>
    <Fact>
    Public Sub Nachweise_Gleiten_und_Druck_erfuellt_und_nicht_erfuellt()
        Dim mach1 As New Mach1.Kalkulation(Dach, Modul, Gestell(), 1.2)
        Dim fastWest As New Mach1FastWest.Kalkulation(Dach, Modul, Gestell(), 1.2)
        ' Each lambda fixes every argument except the module ballast, so one loop can probe every
        ' check. The FastWest method is spelled getNachweisGebrauchstaublichkeit.
        Dim nachweiseMach1 As New List(Of Func(Of Double, Double)) From {
            Function(gw) mach1.getNachweisGebrauchstauglichkeit(10, 90, 0, gw, 100, False, False, 0),
            Function(gw) mach1.getNachweisTragsicherheit(10, 90, 0, gw, 100, False, False, 0)}
        Dim nachweiseFastWest As New List(Of Func(Of Double, Double)) From {
            Function(gw) fastWest.getNachweisGebrauchstaublichkeit(10, 90, 0, gw, 100, False, False, 0),
            Function(gw) fastWest.getNachweisTragsicherheit(10, 90, 0, gw, 100, False, False, 0)}

        For Each nachweis As Func(Of Double, Double) In nachweiseMach1
            Dim zusatz_kg As Double = nachweis(0)
            Assert.True(zusatz_kg > 1)
            ' The required kilograms are per module, so the 100 modules need zusatz_kg × 100. The
            ' extra 0.01 kg keeps rounding at the exact boundary from leaving a remainder; for
            ' example, 3.2 kg per module is tested with 320.01.
            Assert.Equal(0, nachweis(zusatz_kg * 100 + 0.01))
            ' Half that amount must still leave a positive requirement, so the check is not
            ' satisfied too early.
            Assert.True(nachweis(zusatz_kg * 50) > 0)
        Next
        For Each nachweis As Func(Of Double, Double) In nachweiseFastWest
            Assert.True(nachweis(0) > 1)
            Assert.Equal(0, nachweis(10000))
        Next

        ' From the formulas in modFunktionenen: 19 kg gives 0.186 kN, and cos 10° is 0.985. The
        ' snow-leading case comes to about 0.25 + 1.91 + 0.74 = 2.89 kN, below the limit 948 / 1.5
        ' × 9.81 / 1000 ≈ 6.2 kN.
        Assert.False(modFunktionenen.istMaximalerDruckUeberschritten(19, 1.64, 10, 0.5, 0.8))
        ' Here the snow-leading case reaches about 0.25 + 4.77 + 2.21 = 7.23 kN, and the
        ' wind-leading case about 6.32 kN; both exceed 6.2.
        Assert.True(modFunktionenen.istMaximalerDruckUeberschritten(19, 1.64, 10, 1.5, 2.0))
    End Sub

    <Fact>
    Public Sub CpTabellen_als_Text_und_zurueck()
        Dim tabellen As New List(Of TabelleCpWerte) From {
            New Mach1.Kalkulation(Dach, Modul, Gestell(), 1.2).getKorrigierteBlockwerte(),
            New Mach1FastWest.Kalkulation(Dach, Modul, Gestell(), 1.2).getKorrigierteBlockwerte()}

        For Each tabelle As TabelleCpWerte In tabellen
            Dim gelesen As TabelleCpWerte = TabelleCpWerte.getKlasseAusString(tabelle.getZeilenAlsString())

            Assert.Equal(tabelle.Name, gelesen.Name)
            ' Key collections are compared as ordered sequences, so reading the text back must
            ' also keep the row order.
            Assert.Equal(tabelle.Zeilen.Keys, gelesen.Zeilen.Keys)
            For Each zeile As TabellenZeileCpWerte In tabelle.Zeilen.Values
                Dim zeileGelesen As TabellenZeileCpWerte = gelesen.Zeilen(zeile.Zeile)
                Assert.Equal(zeile.Name, zeileGelesen.Name)
                ' Columns are compared through getWertAlsString, so the test checks the text form
                ' rather than double equality.
                For Each paar In {Tuple.Create(zeile.WertSpalte1, zeileGelesen.WertSpalte1), Tuple.Create(zeile.WertSpalte3, zeileGelesen.WertSpalte3), Tuple.Create(zeile.WertSpalte5, zeileGelesen.WertSpalte5)}
                    Assert.Equal(paar.Item1.getWertAlsString(), paar.Item2.getWertAlsString())
                Next
            Next
        Next
        Assert.Equal(3, tabellen(0).Zeilen.Count)
        Assert.Equal(5, tabellen(1).Zeilen.Count)
        ' Das Dach ist auf allen Seiten gleich, also gleichen sich die Zeilen der Westseite (1, 2) und
        ' der Ostseite (5, 4).
        Assert.Equal(Werte(tabellen(1).Zeilen(1)), Werte(tabellen(1).Zeilen(5)))
        Assert.Equal(Werte(tabellen(1).Zeilen(2)), Werte(tabellen(1).Zeilen(4)))
        ' Die Einzelwerte hängen nur von den gleichen Attikahöhen ab, also spiegeln die Spalten 4 und 5
        ' die Spalten 2 und 1.
        For Each zeile As TabellenZeileCpWerte In New Mach1FastWest.Kalkulation(Dach, Modul, Gestell(), 1.2).getEinzelwerte().Zeilen.Values
            ' Comparing {column 2, column 1} with {column 4, column 5} checks both mirrored pairs
            ' in one assertion.
            Assert.Equal({zeile.WertSpalte2.Wert, zeile.WertSpalte1.Wert}, {zeile.WertSpalte4.Wert, zeile.WertSpalte5.Wert})
        Next
    End Sub

End Class
