Namespace WelroNo.Dachzeichnung

    ''' <summary>
    ''' A mounting system with the settings the user chose for it.
    ''' </summary>
    Public Class BaseGestellsystem

        Private m_VerfuegbareSchienen As New List(Of Galnelio.Artikel.Schiene)

        ''' <summary>
        ''' Profile of the cross rails
        ''' </summary>
        Public Property Querprofil As Galnelio.Artikel.Schiene

        ''' <summary>
        ''' Width of a rail of one layer and of the two-layer system [m]
        ''' </summary>
        Public Property SchienenbreiteEindimensional_m As Decimal
        Public Property SchienenbreiteZweindimensional_m As Decimal
        ''' <summary>
        ''' How far a rail may reach beyond its last fastening [m]
        ''' </summary>
        Public Property KragarmEindimensional_m As Decimal
        ''' <summary>
        ''' Module size across and along the rack, and the gap between modules [m]
        ''' </summary>
        Public Property PVModulQuerAusrichtung_m As Decimal
        Public Property PVModulLaenge_m As Decimal
        Public Property Modulabstand_m As Decimal
        ''' <summary>
        ''' Distance from one module row to the next [m]
        ''' </summary>
        Public Property Reihenteilung_m As Decimal = 1
        ''' <summary>
        ''' Height of the rack above the roof [cm]
        ''' </summary>
        Public Property Aufstaenderung_cm As Decimal
        ''' <summary>
        ''' Wind and snow load zone (1 to 4) and terrain category of the site
        ''' </summary>
        Public Property Windlastzone As Integer = 1
        Public Property Schneelastzone As Integer = 1
        Public Property Gelaendekategorie As Integer = 2
        ''' <summary>
        ''' Which calculation lays the system on the roof: GalnelioGestellsystem (GalnelioGestellsystemDll) with
        ''' the GalnelioGestellsystem type GestellsystemTyp, or the system's own module field of the program
        ''' (StatischesModulfeld), which ErzeugeModulfeld makes for a roof canvas
        ''' </summary>
        Public Property BerechnungsModus As WelroNo.Gestellsystem.BerechnungsModus = WelroNo.Gestellsystem.BerechnungsModus.unbekannt
        Public Property GestellsystemTyp As Galnelio.Gestellsystem.Typ.ArtGSys
        Public Property ErzeugeModulfeld As Func(Of Galnelio.Dachzeichnung.RoofElemente, WelroNo.Gestellsystem.StatischesModulfeld)

        ''' <summary>
        ''' Module length along the rack, with p_MitModulabstand plus the gap to the next module [m]
        ''' </summary>
        Public Function PVModulLaengsAusrichtung_m(ByVal p_MitModulabstand As Boolean) As Decimal
            Return PVModulLaenge_m + If(p_MitModulabstand, Modulabstand_m, 0D)
        End Function

        ''' <summary>
        ''' Number of module rows that fit a field p_Feldhoehe_m high
        ''' </summary>
        Public Function AnzahlModulreihen(ByVal p_Feldhoehe_m As Double) As Integer
            Return CInt(Math.Floor(p_Feldhoehe_m / Reihenteilung_m))
        End Function

        ''' <summary>
        ''' Row distance that spreads the rows evenly over a field p_Feldhoehe_m high [m]
        ''' </summary>
        Public Function Reihenabstand_m(ByVal p_Feldhoehe_m As Double) As Double
            Return p_Feldhoehe_m / Math.Max(1, AnzahlModulreihen(p_Feldhoehe_m))
        End Function

        ''' <summary>
        ''' Height of the rack, in cm or with p_InZentimeter False in m
        ''' </summary>
        Public Function ermittleAufstaenderung(ByVal p_InZentimeter As Boolean) As Decimal
            Return If(p_InZentimeter, Aufstaenderung_cm, Aufstaenderung_cm / 100)
        End Function

        ''' <summary>
        ''' Peak velocity pressure of the wind zone at a building p_Hoehe_m high [kN/m²]. A choice, not
        ''' a source: the first commit holds no values (its WindDruck tables are declarations only),
        ''' so these are the simplified inland values of DIN EN 1991-1-4/NA (heights up to 10, 18 and
        ''' 25 m); the terrain category does not enter them.
        ''' </summary>
        Public Shared Function Geschwindigkeitsdruck_kNm2(ByVal p_Windlastzone As Integer, ByVal p_Hoehe_m As Double) As Double
            Dim werte As Double()() = {New Double() {0.5, 0.65, 0.8, 0.95}, New Double() {0.65, 0.8, 0.95, 1.15}, New Double() {0.75, 0.9, 1.1, 1.3}}
            Dim stufe As Integer = If(p_Hoehe_m <= 10, 0, If(p_Hoehe_m <= 18, 1, 2))
            Return werte(stufe)(p_Windlastzone - 1)
        End Function

        ''' <summary>
        ''' Ballast against lifting of one module [kg], in the form of ObrotorBallastberechnung's
        ''' getBallastGewichtGegenAbheben: γQ × |p_Kraftbeiwert| × velocity pressure × 100 × module
        ''' area over γG,stb, with ObrotorBallastberechnung's factors. ObrotorBallastberechnung subtracts the system's own weight; these systems
        ''' know none, so it is left out (a choice).
        ''' </summary>
        Public Function BallastGegenAbheben_kg(ByVal p_Kraftbeiwert As Double, ByVal p_Windlastzone As Integer, ByVal p_Hoehe_m As Double) As Double
            Return Global.Obrotor.Ballastberechnung.modFunktionenen.get_yQ_A() * Math.Abs(p_Kraftbeiwert) * Geschwindigkeitsdruck_kNm2(p_Windlastzone, p_Hoehe_m) * 100 * PVModulLaengsAusrichtung_m(False) * PVModulQuerAusrichtung_m / Global.Obrotor.Ballastberechnung.modFunktionenen.get_yG_Stb_A()
        End Function

        Protected Function getQuerProfil() As Galnelio.Artikel.Schiene
            Return Querprofil
        End Function

        ''' <summary>
        ''' The stock the rails of the profile are cut from: the catalogue's rails of its type.
        ''' </summary>
        Protected Sub fuelleVerfuegbareSchienen(ByVal p_Profil As Galnelio.Artikel.Schiene)
            m_VerfuegbareSchienen = HoleAlleArtikel().OfType(Of Galnelio.Artikel.Schiene)().Where(Function(s) s.Schienentyp = p_Profil.Schienentyp).ToList()
        End Sub

        ''' <summary>
        ''' Cuts every rail into pieces of the longest stock length, one after another from its
        ''' left end (p_Quer, rails that run across) or its upper end, the last piece cut to what
        ''' remains; with p_NurStangenWare only bar stock counts.
        ''' </summary>
        Protected Function berechneListeDachzeichnungItemZugesaegt(ByVal p_Schienen As List(Of Galnelio.Dachzeichnung.Data.Rail), ByVal p_Quer As Boolean, ByVal p_Profil As Galnelio.Artikel.Schiene, ByVal p_NurStangenWare As Boolean) As List(Of Galnelio.Dachzeichnung.Data.Rail)
            Dim laengste_m As Single = CSng(m_VerfuegbareSchienen.Where(Function(s) s.IstStange OrElse Not p_NurStangenWare).Max(Function(s) s.SchienenLaenge_mm) / 1000)
            Dim stuecke As New List(Of Galnelio.Dachzeichnung.Data.Rail)
            For Each schiene As Galnelio.Dachzeichnung.Data.Rail In p_Schienen
                Dim links As Single = schiene.ListeEckpunkteVonLinksUnten_m.Min(Function(p) p.X)
                Dim rechts As Single = schiene.ListeEckpunkteVonLinksUnten_m.Max(Function(p) p.X)
                Dim unten As Single = schiene.ListeEckpunkteVonLinksUnten_m.Min(Function(p) p.Y)
                Dim oben As Single = schiene.ListeEckpunkteVonLinksUnten_m.Max(Function(p) p.Y)
                Dim laenge As Single = If(p_Quer, rechts - links, oben - unten)
                Dim anfang As Single = 0
                While anfang < laenge
                    Dim stueck As Single = Math.Min(laengste_m, laenge - anfang)
                    Dim teil As Galnelio.Dachzeichnung.Data.Rail = schiene.Copy()
                    If p_Quer Then
                        teil.ListeEckpunkteVonLinksUnten_m = New List(Of PointF) From {New PointF(links + anfang, unten), New PointF(links + anfang + stueck, unten), New PointF(links + anfang + stueck, oben), New PointF(links + anfang, oben)}
                    Else
                        teil.ListeEckpunkteVonLinksUnten_m = New List(Of PointF) From {New PointF(links, oben - anfang - stueck), New PointF(rechts, oben - anfang - stueck), New PointF(rechts, oben - anfang), New PointF(links, oben - anfang)}
                    End If
                    stuecke.Add(teil)
                    anfang += stueck
                End While
            Next
            Return stuecke
        End Function

    End Class

End Namespace
