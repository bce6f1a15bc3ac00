Imports Galnelio.Dachzeichnung
Imports Galnelio.Dachzeichnung.Controls

''' <summary>
''' Generator unit on the roof canvas: modules mounted on one rack. Its neighbours are the units
''' of the modules that touch its modules on that side.
''' </summary>
Public Class GeneratorEinheitControl
    Implements IGeneratorEinheit

    ''' <summary>
    ''' Holds the caller's list itself, not a copy, so NachEinlesenAufrufen refilling it also
    ''' changes the list that was passed in.
    ''' </summary>
    Private ReadOnly m_Module As List(Of PVModul)

    ''' <summary>
    ''' Points each module's Generator back at this unit; nachbar depends on that link to turn a
    ''' module's neighbour modules into their units.
    ''' </summary>
    Public Sub New(ByVal p_Nummer As Integer, ByVal p_Module As List(Of PVModul))
        Nummer = p_Nummer
        m_Module = p_Module
        For Each modul As PVModul In p_Module
            modul.Generator = Me
        Next
    End Sub

    Public ReadOnly Property Nummer As Integer

    ''' <summary>
    ''' Searches anew on each read; nothing is cached, so the result follows the modules' current
    ''' neighbour lists and Generator links.
    ''' </summary>
    Public ReadOnly Property LinkerNachbar As GeneratorEinheitControl
        Get
            Return nachbar(Function(m) m.LinkeNachbarn)
        End Get
    End Property

    Public ReadOnly Property RechterNachbar As GeneratorEinheitControl
        Get
            Return nachbar(Function(m) m.RechteNachbarn)
        End Get
    End Property

    Public ReadOnly Property ObererNachbar As GeneratorEinheitControl
        Get
            Return nachbar(Function(m) m.ObereNachbarn)
        End Get
    End Property

    Public ReadOnly Property UntererNachbar As GeneratorEinheitControl
        Get
            Return nachbar(Function(m) m.UntereNachbarn)
        End Get
    End Property

    ''' <summary>
    ''' Each of these runs the full neighbour search again, so checking the flag and then reading
    ''' the neighbour searches twice.
    ''' </summary>
    Public ReadOnly Property hatLinkenNachbar As Boolean
        Get
            Return LinkerNachbar IsNot Nothing
        End Get
    End Property

    Public ReadOnly Property hatRechtenNachbar As Boolean
        Get
            Return RechterNachbar IsNot Nothing
        End Get
    End Property

    Public ReadOnly Property hatOberenNachbar As Boolean
        Get
            Return ObererNachbar IsNot Nothing
        End Get
    End Property

    Public ReadOnly Property hatUnterenNachbar As Boolean
        Get
            Return UntererNachbar IsNot Nothing
        End Get
    End Property

    ''' <summary>
    ''' The Nachbar* and HatNachbar* properties are aliases that forward to the properties above and
    ''' add no logic.
    ''' </summary>
    Public ReadOnly Property NachbarLinks As GeneratorEinheitControl
        Get
            Return LinkerNachbar
        End Get
    End Property

    Public ReadOnly Property NachbarRechts As GeneratorEinheitControl
        Get
            Return RechterNachbar
        End Get
    End Property

    Public ReadOnly Property NachbarOben As GeneratorEinheitControl
        Get
            Return ObererNachbar
        End Get
    End Property

    Public ReadOnly Property NachbarUnten As GeneratorEinheitControl
        Get
            Return UntererNachbar
        End Get
    End Property

    Public ReadOnly Property HatNachbarLinks As Boolean
        Get
            Return hatLinkenNachbar
        End Get
    End Property

    Public ReadOnly Property HatNachbarRechts As Boolean
        Get
            Return hatRechtenNachbar
        End Get
    End Property

    Public ReadOnly Property HatNachbarOben As Boolean
        Get
            Return hatOberenNachbar
        End Get
    End Property

    Public ReadOnly Property HatNachbarUnten As Boolean
        Get
            Return hatUnterenNachbar
        End Get
    End Property

    ''' <summary>
    ''' The unit's extent along the rack [mm]: from its left to its right edge
    ''' </summary>
    Public ReadOnly Property ZeichnungsursprungAmGestell As Double
        Get
            ' Converts cm to mm by a factor of 10; for example, a Left_cm of 35.5 gives 355.
            Return Left_cm * 10
        End Get
    End Property

    Public ReadOnly Property ZeichnungsendeAmGestell As Double
        Get
            Return Right_cm * 10
        End Get
    End Property

    ''' <summary>
    ''' Upper edge of the unit, measured from the roof's upper edge [mm]
    ''' </summary>
    Public ReadOnly Property ZeichnungsausrichtungNachOben As Double
        Get
            Return Top_cm * 10
        End Get
    End Property

    ''' <summary>
    ''' Lower edge of the unit's modules, measured from the roof's upper edge [mm]
    ''' </summary>
    Public ReadOnly Property HoeheJeEbeneOhneUeberstand_mm As Double
        Get
            Return Bottom_cm * 10
        End Get
    End Property

    ''' <summary>
    ''' Distance between the unit's outer module edges along the rack [mm]
    ''' </summary>
    Public ReadOnly Property VertikalerAbstandModulrand_mm As Double
        Get
            ' Width is the distance from the leftmost to the rightmost module edge; for example,
            ' Left_cm 20 and Right_cm 190 give Width_cm 170 and 1700 here.
            Return Width_cm * 10
        End Get
    End Property

    Public ReadOnly Property PV_Module As IList(Of PVModul) Implements IGeneratorEinheit.PV_Module
        Get
            Return m_Module
        End Get
    End Property

    Public ReadOnly Property ZusammengehoerigeElemente As IList(Of IList(Of PVModul)) Implements IGeneratorEinheit.ZusammengehoerigeElemente
        Get
            ' Returns a new outer list on each call, holding one group: the unit's own module
            ' list, not a copy of it.
            Return New List(Of IList(Of PVModul)) From {m_Module}
        End Get
    End Property

    Public ReadOnly Property Top_cm As Single Implements IGeneratorEinheit.Top_cm
        Get
            ' The bounds are taken over all modules on each read; with an empty module list, Min
            ' and Max throw InvalidOperationException.
            Return m_Module.Min(Function(m) m.Top_cm)
        End Get
    End Property

    Public ReadOnly Property Bottom_cm As Single Implements IGeneratorEinheit.Bottom_cm
        Get
            Return m_Module.Max(Function(m) m.Bottom_cm)
        End Get
    End Property

    Public ReadOnly Property Left_cm As Single Implements IGeneratorEinheit.Left_cm
        Get
            Return m_Module.Min(Function(m) m.Left_cm)
        End Get
    End Property

    Public ReadOnly Property Right_cm As Single Implements IGeneratorEinheit.Right_cm
        Get
            Return m_Module.Max(Function(m) m.Right_cm)
        End Get
    End Property

    Public ReadOnly Property Width_cm As Single Implements IGeneratorEinheit.Width_cm
        Get
            Return Right_cm - Left_cm
        End Get
    End Property

    Public ReadOnly Property Height_cm As Single Implements IGeneratorEinheit.Height_cm
        Get
            ' Top is the smallest and Bottom the largest Y, so the height is positive when Y grows
            ' downward, as these edges assume.
            Return Bottom_cm - Top_cm
        End Get
    End Property

    Public ReadOnly Property Eckpunkte_cm As PointF() Implements IGeneratorEinheit.Eckpunkte_cm
        Get
            ' Corners run top-left, top-right, bottom-right, bottom-left, all from the same
            ' bounding box as Left_cm, Right_cm, Top_cm and Bottom_cm.
            Return {New PointF(Left_cm, Top_cm), New PointF(Right_cm, Top_cm), New PointF(Right_cm, Bottom_cm), New PointF(Left_cm, Bottom_cm)}
        End Get
    End Property

    ''' <summary>
    ''' The roof drawing's model has no generator units, so there is no data to hand back.
    ''' </summary>
    Public Function getData(ByVal pvmodule As IEnumerable(Of Data.PVModul)) As Data.IGeneratoreinheit Implements IGeneratorEinheit.getData
        ' The modules passed in are not read; the result is Nothing for every input.
        Return Nothing
    End Function

    ''' <summary>
    ''' After reading: the unit's modules are those given.
    ''' </summary>
    Public Sub NachEinlesenAufrufen(ByVal pvmodule As IEnumerable(Of PVModul)) Implements IGeneratorEinheit.NachEinlesenAufrufen
        ' Clearing first means the unit holds exactly the given modules, in their order, and none
        ' from before.
        m_Module.Clear()
        m_Module.AddRange(pvmodule)
        ' Relinks the new modules so that neighbour lookups from other units find this unit
        ' through them.
        For Each modul As PVModul In m_Module
            modul.Generator = Me
        Next
    End Sub

    Private Function nachbar(ByVal p_Nachbarn As Func(Of PVModul, List(Of PVModul))) As GeneratorEinheitControl
        ' Flattens the chosen neighbour list of every module, in module order, and maps each
        ' neighbour to its unit. Neighbours with no GeneratorEinheitControl, and those belonging
        ' to this unit, are skipped, so an inner neighbour never counts. The first remaining unit
        ' wins. For example, if modules A and B have right neighbours in units 3 and 5 in that
        ' order, the result is unit 3 and unit 5 is not reported.
        Return m_Module.SelectMany(p_Nachbarn).Select(Function(m) TryCast(m.Generator, GeneratorEinheitControl)).FirstOrDefault(Function(g) g IsNot Nothing AndAlso g IsNot Me)
    End Function

End Class

''' <summary>
''' Generator unit of the Calnovia AluGrid100 flat-roof system.
''' </summary>
Public Class GeneratorEinheitAluGrid100Control
    Inherits GeneratorEinheitControl

    Public Sub New(ByVal p_Nummer As Integer, ByVal p_Module As List(Of PVModul))
        ' Passes both arguments on unchanged; the subclass adds no behaviour of its own to the
        ' base unit.
        MyBase.New(p_Nummer, p_Module)
    End Sub

End Class
