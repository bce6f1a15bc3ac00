Imports Galnelio.Dachzeichnung
Imports Galnelio.Dachzeichnung.Controls
Imports WelroNo.Gestellsystem.Renvotro
Imports Renvotro.Gestellsystem.Ballastberechnung

Namespace Renvotro.Modulfeld
    Partial Public Class TritonSuedAufstaenderung

        Private ReadOnly m_BallastZuordnungen As New Dictionary(Of KeyMatrix, String)

        Public Sub New(ByVal p_RoofElemente As RoofElemente, ByVal p_Gestellsystem As WelroNo.Dachzeichnung.BaseGestellsystem)
            MyBase.New(p_RoofElemente, p_Gestellsystem)
        End Sub

        Public Property Grundgestell As New Renvotro.Gestellsystem.Grundgestell

        ''' <summary>
        ''' Ground rails along the columns, module-securing rails along the rows and the ballast
        ''' of every module.
        ''' </summary>
        Public Overrides Sub setzeGestellsystem()
            setzeBodenschienen(Schienen, ModuleJeKante(Of ModulSpalte)(Function(m) m.Left_cm, Function(m) m.Top_cm), CSng(Gestellsystem.SchienenbreiteEindimensional_m), CSng(Grundgestell.Modulabstand_m), RoofElemente, Skalierungsfaktor)
            setzeModulSicherung()
            BallastwerteAufModuleDesModulfeldesVerteilen()
        End Sub

        ''' <summary>
        ''' The modules row by row from the top, their edges in mm.
        ''' </summary>
        Private ReadOnly Property ModulReihenVonOben As SortedDictionary(Of Double, List(Of ModulReihe))
            Get
                Return ModuleJeKante(Of ModulReihe)(Function(m) m.Top_cm, Function(m) m.Left_cm)
            End Get
        End Property

        ''' <summary>
        ''' The modules grouped by the edge p_Kante [mm] (columns by their left, rows by their upper
        ''' edge), each group in the order of p_Folge, their edges in mm.
        ''' </summary>
        Private Function ModuleJeKante(Of T As {ModulSpalte, New})(ByVal p_Kante As Func(Of PVModul, Single), ByVal p_Folge As Func(Of PVModul, Single)) As SortedDictionary(Of Double, List(Of T))
            Return New SortedDictionary(Of Double, List(Of T))(PvModule.GroupBy(Function(m) CDbl(p_Kante(m) * 10)).ToDictionary(Function(g) g.Key, Function(g) g.OrderBy(p_Folge).Select(Function(m) New T With {.X_Links_mm = m.Left_cm * 10, .X_Rechts_mm = m.Right_cm * 10, .Y_Oben_mm = m.Top_cm * 10, .Y_Unten_mm = m.Bottom_cm * 10}).ToList()))
        End Function

        ''' <summary>
        ''' Label of a ballast class: the classes are numbered 1, 2, ... in the order they first
        ''' occur.
        ''' </summary>
        Private ReadOnly Property BallastZuordnungen(ByVal p_Key As KeyMatrix) As String
            Get
                If Not m_BallastZuordnungen.ContainsKey(p_Key) Then m_BallastZuordnungen.Add(p_Key, (m_BallastZuordnungen.Count + 1).ToString())
                Return m_BallastZuordnungen(p_Key)
            End Get
        End Property

        Private Shared Function erzeugeMillimeter(ByVal p_Meter As Decimal) As Single
            Return CSng(p_Meter * 1000)
        End Function

        ''' <summary>
        ''' Wind zone of the module within the field. The first commit names the zones but not their
        ''' bounds; these follow the flat-roof zones of DIN EN 1991-1-4 (a choice, not a source), with
        ''' e the smaller of the field's width and twice the building height: within e/10 of the
        ''' upper (north) edge and a side edge the north corner, within e/10 of any edge the edge
        ''' zone, within e/2 the intermediate zone, else the inner zone.
        ''' </summary>
        Private Function ermittleZone(ByVal p_Modul As PVModul) As Zone
            Dim links As Single = PvModule.Min(Function(m) m.Left_cm)
            Dim rechts As Single = PvModule.Max(Function(m) m.Right_cm)
            Dim e_cm As Double = Math.Min(rechts - links, 2 * UserRoofComplete.Hoehe / 10)
            Dim abstandSeite As Double = Math.Min(p_Modul.Left_cm - links, rechts - p_Modul.Right_cm)
            Dim abstandNord As Double = p_Modul.Top_cm - PvModule.Min(Function(m) m.Top_cm)
            Dim abstandSued As Double = PvModule.Max(Function(m) m.Bottom_cm) - p_Modul.Bottom_cm
            If abstandNord < e_cm / 10 AndAlso abstandSeite < e_cm / 10 Then Return Zone.Nordecke
            Dim abstandRand As Double = Math.Min(abstandSeite, Math.Min(abstandNord, abstandSued))
            If abstandRand < e_cm / 10 Then Return Zone.Randzone
            If abstandRand < e_cm / 2 Then Return Zone.Zwischenzone
            Return Zone.Innerezone
        End Function

        ''' <summary>
        ''' Ballast of a module [kg] against lifting at the building's height, with the lift
        ''' coefficient of its class. The table names none of its four coefficients: taking the
        ''' larger of the third and fourth as the lift coefficient is a choice, not a source.
        ''' </summary>
        Private Function berechneBallastgewicht(ByVal p_AnzahlModule As Integer, ByVal p_MaxModuleJeSpalte As Integer, ByVal p_Aufstellwinkel As Integer, ByVal p_Zone As Zone, ByVal p_Reihe As Reihe, ByVal p_Modul As Modul) As Double
            Dim beiwert As Kraftbeiwerte = Kraftbeiwerte.getKraftbeiwertTritonSued(p_Aufstellwinkel, p_AnzahlModule, p_Zone, p_Reihe, p_Modul)
            Return Gestellsystem.BallastGegenAbheben_kg(Math.Max(beiwert.Beiwert3, beiwert.Beiwert4), Gestellsystem.Windlastzone, UserRoofComplete.Hoehe / 1000)
        End Function

    End Class
End Namespace
