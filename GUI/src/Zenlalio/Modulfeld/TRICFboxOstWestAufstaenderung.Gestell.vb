Imports Galnelio.Dachzeichnung
Imports Galnelio.Dachzeichnung.Controls
Imports Zenlalio.Dachzeichnung.Controls
Imports WelroNo.Gestellsystem.Zenlalio

Namespace Zenlalio.Modulfeld
Partial Public Class TRICFboxOstWestAufstaenderung

    Public Sub New(ByVal p_RoofElemente As RoofElemente, ByVal p_Gestellsystem As BasisGestellZenlalio)
        MyBase.New(p_RoofElemente, p_Gestellsystem)
    End Sub

    ''' <summary>
    ''' Zone of every module by place (column, row), with the module's orientation
    ''' </summary>
    Public Property UebersichtBereiche As Dictionary(Of Point, Tuple(Of BasisGestellZenlalio.Bereich, Integer))

    Public ReadOnly Property PvModuleTRICF As List(Of PVModulTRICF)
        Get
            Return PvModule.OfType(Of PVModulTRICF)().ToList()
        End Get
    End Property

    ''' <summary>
    ''' The zones of the modules, the ground rails with their supports and the module rails.
    ''' </summary>
    Public Overrides Sub setzeGestellsystem()
        setzeBereicheDerModule()
        setzeBodenschienen(CSng(Gestellsystem.SchienenbreiteEindimensional_m), CSng(Gestellsystem.Modulabstand_m), RoofElemente, Skalierung, (PvModule.Max(Function(m) m.Bottom_cm) - PvModule.Min(Function(m) m.Top_cm)) / 100)
        setzeModulschienen()
    End Sub

    ''' <summary>
    ''' The generator units of the field by their left edge [cm]
    ''' </summary>
    Public ReadOnly Property ZusammenhaengendePvGeneratorEinheitenVonLinks As SortedDictionary(Of Double, List(Of GeneratorEinheitControl))
        Get
            Dim einheiten As IEnumerable(Of GeneratorEinheitControl) = PvModule.Select(Function(m) TryCast(m.Generator, GeneratorEinheitControl)).Where(Function(g) g IsNot Nothing).Distinct()
            Return New SortedDictionary(Of Double, List(Of GeneratorEinheitControl))(einheiten.GroupBy(Function(g) CDbl(g.Left_cm)).ToDictionary(Function(g) g.Key, Function(g) g.ToList()))
        End Get
    End Property

    ''' <summary>
    ''' Edge of the field from which the rows of supports are counted: its upper edge on the
    ''' canvas [m]
    ''' </summary>
    Private Function UnterkanteFeststellen() As Double
        Return PvModule.Min(Function(m) m.Top_cm) / 100
    End Function

    ''' <summary>
    ''' Two module rails under every row of modules of each unit, a quarter of the module width
    ''' in from its upper and lower edge, along the whole unit.
    ''' </summary>
    Private Sub setzeModulschienen(ByVal p_Schienen As List(Of Rail), ByVal p_Einheiten As SortedDictionary(Of Double, List(Of GeneratorEinheitControl)), ByVal p_Quer_m As Decimal, ByVal p_Laengs_m As Decimal, ByVal p_RoofElemente As RoofElemente, ByVal p_Skalierung As Single)
        Dim breite_cm As Single = CSng(Gestellsystem.SchienenbreiteEindimensional_m * 100)
        For Each einheit As GeneratorEinheitControl In p_Einheiten.Values.SelectMany(Function(l) l)
            For Each reiheOben As Single In einheit.PV_Module.Select(Function(m) m.Top_cm).Distinct()
                For Each viertel As Single In {0.25F, 0.75F}
                    Dim position As New PointF(einheit.Left_cm, CSng(reiheOben + p_Quer_m * 100 * viertel - breite_cm / 2))
                    p_Schienen.Add(New Rail(position, p_Skalierung, p_RoofElemente, New SizeF(einheit.Width_cm, breite_cm), New List(Of Integer), enumArtDerSchiene.Querschiene))
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Zone of a module: a corner first, else the edge, else the edge at an inner corner of the
    ''' field.
    ''' </summary>
    Private Sub setzeBereich(ByVal p_pvm As PVModulTRICF, ByVal p_Daten As BasisGestellZenlalio.Modulfelddaten)
        If PruefeUndSetzeEckBereich(p_pvm, p_Daten) Then Return
        If PruefeUndSetzeRandBereichDieErste(p_pvm, p_Daten) Then Return
        PruefeUndSetzeRandBereichDieZweite(p_pvm, p_Daten)
    End Sub

    Private Sub SetzeBereich(ByVal p_Index As Point, ByVal p_Bereich As BasisGestellZenlalio.Bereich, ByVal p_Ausrichtung As Integer)
        UebersichtBereiche(p_Index) = Tuple.Create(p_Bereich, p_Ausrichtung)
    End Sub

    Private Function ModuleOben(ByVal p_Module As List(Of PVModul), ByVal p_pvm As PVModul) As List(Of PVModul)
        Return p_Module.Intersect(p_pvm.ObereNachbarn).ToList()
    End Function

    Private Function ModuleUnten(ByVal p_Module As List(Of PVModul), ByVal p_pvm As PVModul) As List(Of PVModul)
        Return p_Module.Intersect(p_pvm.UntereNachbarn).ToList()
    End Function

End Class
End Namespace
