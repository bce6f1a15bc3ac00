Imports System.Globalization
Imports Obrotor.Ballastberechnung
Imports Obrotor.Ballastberechnung.Hilfsklasse

''' <summary>
''' Beispiel zu ObrotorBallastberechnung: Ballast einer Modulposition und Stückliste für die Werte, die als Argumente
''' Name=Wert übergeben werden. Nicht übergebene Werte behalten die Vorgabe unten.
''' </summary>
Module Program

    Function Main(ByVal args As String()) As Integer
        ' Only the exact, case-sensitive names Mach1 and FastWest are accepted; anything else, or
        ' no argument at all, prints the usage and ends with exit code 1.
        If args.Length = 0 OrElse (args(0) <> "Mach1" AndAlso args(0) <> "FastWest") Then
            Console.WriteLine("Obrotor Mach1|FastWest [Bereich=N1] [Richtungen=Nord,West] [Werte=Blockwerte] [Rand=false]")
            Console.WriteLine("        [Wind=0.5] [Module=100] [Reihen=10] [Reihenverbinder=0] [Neigung=10] [Reihenabstand=1500]")
            Console.WriteLine("        [Modul=1650x992x35x19] [Dach=30000x20000x10000] [Datei=Artikelzuordnung.csv]")
            Return 1
        End If

        Dim istFastWest As Boolean = args(0) = "FastWest"
        ' The defaults live in a case-insensitive dictionary, so "wind=0.7" overwrites "Wind".
        ' Bereich defaults to O1 for FastWest and N1 for Mach1, because each system parses it into
        ' its own BereichKombiniert enum further down.
        Dim werte As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"Bereich", If(istFastWest, "O1", "N1")}, {"Richtungen", "Nord,West"}, {"Werte", "Blockwerte"},
            {"Rand", "false"}, {"Wind", "0.5"}, {"Module", "100"}, {"Reihen", "10"}, {"Reihenverbinder", "0"},
            {"Neigung", "10"}, {"Reihenabstand", "1500"}, {"Modul", "1650x992x35x19"}, {"Dach", "30000x20000x10000"},
            {"Datei", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Artikelzuordnung.csv")}}
        For Each argument As String In args.Skip(1)
            ' Each argument is split at "="; one without "=" has no second part and throws
            ' IndexOutOfRangeException. Unknown names are stored but never read.
            Dim teile As String() = argument.Split("="c)
            werte(teile(0)) = teile(1)
        Next

        ' Every number is parsed with the invariant culture, so "0.5" means one half whatever the
        ' system locale.
        Dim kultur As CultureInfo = CultureInfo.InvariantCulture
        ' "1650x992x35x19" becomes {1650, 992, 35, 19}, passed to Modul in that order. Fewer than
        ' four parts throw when the Modul is built.
        Dim modulMasse As Double() = werte("Modul").Split("x"c).Select(Function(t) Double.Parse(t, kultur)).ToArray()
        Dim dachMasse As Double() = werte("Dach").Split("x"c).Select(Function(t) Double.Parse(t, kultur)).ToArray()
        Dim wind As Double = Double.Parse(werte("Wind"), kultur)
        Dim reihenabstand As Double = Double.Parse(werte("Reihenabstand"), kultur)
        ' Boolean.Parse accepts "true" or "false" in any case; any other text throws
        ' FormatException.
        Dim rand As Boolean = Boolean.Parse(werte("Rand"))
        ' Enum.Parse is called with ignoreCase set to True, so "blockwerte" is also accepted. The
        ' same holds for each entry of the comma-separated Richtungen list and for Bereich.
        Dim werteBereich As WerteBereich = CType([Enum].Parse(GetType(WerteBereich), werte("Werte"), True), WerteBereich)
        Dim richtungen As List(Of Himmelsrichtung) = werte("Richtungen").Split(","c).Select(Function(t) CType([Enum].Parse(GetType(Himmelsrichtung), t, True), Himmelsrichtung)).ToList()

        ' Only the three roof measures and the row spacing come from the arguments; the other
        ' constructor values are fixed for this example.
        Dim dach As New Dach(dachMasse(0), dachMasse(1), dachMasse(2), 0, reihenabstand, 1000, 1000, 1000, 1000, 0, 0, 0, 0, False)
        Dim modul As New Modul(modulMasse(0), modulMasse(1), modulMasse(2), modulMasse(3))
        ' Neigung is parsed as an Integer, so it must be a whole number such as "10".
        Dim gestell As New Gestellsystem(Integer.Parse(werte("Neigung")), reihenabstand, False, False, False, False, False, False, 0)
        Dim optionen As New ArtikelOption()
        Dim anzModule As Double = Double.Parse(werte("Module"), kultur)
        Dim anzReihen As Double = Double.Parse(werte("Reihen"), kultur)
        Dim anzReihenverbinder As Integer = Integer.Parse(werte("Reihenverbinder"))

        Dim ballast_kg As Double
        Dim artikel As List(Of StuecklisteAusgabeElement)
        ' Rand=true stellt das Modul an eine Ecke des Feldes: ohne Nachbar, am Reihen- und Spaltenende.
        If istFastWest Then
            Dim bereich = CType([Enum].Parse(GetType(Mach1FastWest.BereichKombiniert), werte("Bereich"), True), Mach1FastWest.BereichKombiniert)
            ' Ballast and parts list are computed independently from the same inputs. The FastWest
            ' calculation takes three edge flags and Mach1 takes two, and both get the same rand
            ' value.
            ballast_kg = New Mach1FastWest.Kalkulation(dach, modul, gestell, wind).getBallastGewicht(werteBereich, bereich, richtungen, rand, rand, rand)
            artikel = New Mach1FastWest.Stueckliste(gestell, modul, wind, werte("Datei"), Nothing, anzModule, anzReihen, anzReihenverbinder, 0, 0, optionen).getArtikelliste(optionen, False)
        Else
            Dim bereich = CType([Enum].Parse(GetType(Mach1.BereichKombiniert), werte("Bereich"), True), Mach1.BereichKombiniert)
            ballast_kg = New Mach1.Kalkulation(dach, modul, gestell, wind).getBallastGewicht(werteBereich, bereich, richtungen, rand, rand)
            artikel = New Mach1.Stueckliste(gestell, modul, wind, werte("Datei"), Nothing, anzModule, anzReihen, anzReihenverbinder, 0, 0, optionen).getArtikelliste(optionen, False)
        End If

        ' "{2:0.0}" rounds the ballast to one decimal, so 123.46 kg prints as "123.5 kg".
        Console.WriteLine(String.Format(kultur, "Ballast {0} {1}: {2:0.0} kg", args(0), werte("Bereich"), ballast_kg))
        Console.WriteLine("Artikelnummer  Anzahl")
        For Each element As StuecklisteAusgabeElement In artikel
            ' The article number is left-aligned in 13 characters and the quantity right-aligned
            ' in 7, with at most two decimals: 12 prints as "     12" and 2.5 as "    2.5".
            Console.WriteLine(String.Format(kultur, "{0,-13} {1,7:0.##}", element.Artikelnummer, element.Anzahl))
        Next
        Return 0
    End Function

End Module
