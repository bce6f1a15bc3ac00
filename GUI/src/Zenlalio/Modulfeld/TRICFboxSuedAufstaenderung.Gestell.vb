Imports Galnelio.Dachzeichnung
Imports Galnelio.Dachzeichnung.Controls
Imports Zenlalio.Dachzeichnung.Controls
Imports WelroNo.Gestellsystem.Zenlalio

Namespace Zenlalio.Modulfeld
Partial Public Class TRICFboxSuedAufstaenderung

    Public Sub New(ByVal p_RoofElemente As RoofElemente, ByVal p_Gestellsystem As BasisGestellZenlalio)
        MyBase.New(p_RoofElemente, p_Gestellsystem)
    End Sub

    ''' <summary>
    ''' The system's settings: a Zenlalio system
    ''' </summary>
    Public Shadows ReadOnly Property Gestellsystem As BasisGestellZenlalio
        Get
            Return CType(MyBase.Gestellsystem, BasisGestellZenlalio)
        End Get
    End Property

    ''' <summary>
    ''' The zones of the modules, then their ballast and colour.
    ''' </summary>
    Public Overrides Sub setzeGestellsystem()
        setzeBereicheDerModule()
        setzeBallastwerte()
    End Sub

    ''' <summary>
    ''' First pass: every module starts in the normal zone.
    ''' </summary>
    Private Sub StellePanelDar(ByVal p_pvm As PVModulTRICF, ByVal p_Daten As BasisGestellZenlalio.Modulfelddaten)
        p_pvm.Bereich = BasisGestellZenlalio.Bereich.Normal
    End Sub

    ''' <summary>
    ''' Second pass: the corners.
    ''' </summary>
    Private Sub pruefeModulZweiterDurchlauf(ByVal p_pvm As PVModulTRICF, ByVal p_Daten As BasisGestellZenlalio.Modulfelddaten)
        Dim eck As Dictionary(Of Integer, List(Of Integer)) = getMatrixGelberEckbereich(p_Daten)
        If eck.ContainsKey(p_Daten.IndexReihe) AndAlso eck(p_Daten.IndexReihe).Contains(p_Daten.IndexSpalte) Then p_pvm.Bereich = BasisGestellZenlalio.Bereich.Eck
    End Sub

    ''' <summary>
    ''' Third pass: the edge, where the module is no corner.
    ''' </summary>
    Private Sub pruefeModulDritterDurchlauf(ByVal p_pvm As PVModulTRICF, ByVal p_Daten As BasisGestellZenlalio.Modulfelddaten)
        Dim rand As Dictionary(Of Integer, List(Of Integer)) = getMatrixBlauerRandbereich(p_Daten, getMatrixGelberEckbereich(p_Daten))
        If rand.ContainsKey(p_Daten.IndexReihe) AndAlso rand(p_Daten.IndexReihe).Contains(p_Daten.IndexSpalte) Then p_pvm.Bereich = BasisGestellZenlalio.Bereich.Rand
    End Sub

    ''' <summary>
    ''' Fourth pass: a normal module beside a hidden one (a gap in the field) lies in the
    ''' disturbance zone.
    ''' </summary>
    Private Sub pruefeModulVierterDurchlauf(ByVal p_pvm As PVModulTRICF, ByVal p_Daten As BasisGestellZenlalio.Modulfelddaten)
        Dim nachbarn As IEnumerable(Of PVModul) = p_pvm.LinkeNachbarn.Concat(p_pvm.RechteNachbarn).Concat(p_pvm.ObereNachbarn).Concat(p_pvm.UntereNachbarn)
        If p_pvm.Bereich = BasisGestellZenlalio.Bereich.Normal AndAlso nachbarn.Any(Function(n) n.BFixAusblenden OrElse n.BVerschattungAusblenden) Then p_pvm.Bereich = BasisGestellZenlalio.Bereich.Stoer
    End Sub

End Class
End Namespace
