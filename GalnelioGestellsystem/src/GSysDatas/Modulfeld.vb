' Modulfeld models a rectangular field of PV modules as an axis-aligned box given by a minimum and
' a maximum corner in millimetres, together with the modules inside it and a list of rectangular
' holes. Modules enter through addModulUndModulfeldanpassen, which only ever widens the box, and
' the two build methods use it to grow a field outward from a seed module. findeLoecher recomputes
' the box, asks getModulReihenSortiert to cut the field into contiguous row fields, and then emits
' hole rectangles wherever a row falls short of the field edges or two rows at the same height
' leave a gap. kombiniereLoecher then merges neighbouring holes within tolerances. Every
' size-derived value (row count, column count, module size, indent) is read from the first module
' in the list.
Imports System.Drawing.Drawing2D
Imports Galnelio.Geometrie

Namespace GSysDatas
    Public Class Modulfeld
        ''' <summary>
        ''' Result of istLochAnKanteOderEcke. Top means the maximum Y of the field and Bottom the
        ''' minimum Y. None is returned when a hole touches no corner of the field, even if it lies
        ''' along one edge.
        ''' </summary>
        Enum enumAtEdge
            TopRight
            TopLeft
            BottomRight
            BottomLeft
            None
        End Enum
        ''' <summary>
        ''' Lower-left corner (smallest X and Y) of the field box. addModulUndModulfeldanpassen and
        ''' the build methods change its X and Y in place rather than replacing the object, while
        ''' setMinMaxPunkte assigns a new point.
        ''' </summary>
        Private m_MinPoint_mm As PunktGSys
        ''' <summary>
        ''' Upper-right corner (largest X and Y) of the field box; it is kept in step with
        ''' m_MinPoint_mm by the same methods.
        ''' </summary>
        Private m_MaxPoint_mm As PunktGSys
        ''' <summary>
        ''' Modules belonging to the field. Element 0 is the reference module: orientation, module
        ''' height and width, and the indent are all taken from it.
        ''' </summary>
        Private m_ListeModules As List(Of PVmodulGSys)
        ''' <summary>
        ''' Hole rectangles inside the field box. findeLoecher clears and refills this list, and
        ''' kombiniereLoecher replaces pairs of entries with merged rectangles.
        ''' </summary>
        Private m_Holes As List(Of RechteckGSys)

        Property MinPoint_mm() As PunktGSys
            Get
                Return m_MinPoint_mm
            End Get
            Set(ByVal value As PunktGSys)
                m_MinPoint_mm = value
            End Set
        End Property
        Property MaxPoint_mm() As PunktGSys
            Get
                Return m_MaxPoint_mm
            End Get
            Set(ByVal value As PunktGSys)
                m_MaxPoint_mm = value
            End Set
        End Property
        Property ListePVModule() As List(Of PVmodulGSys)
            Get
                Return m_ListeModules
            End Get
            Set(ByVal value As List(Of PVmodulGSys))
                m_ListeModules = value
            End Set
        End Property
        Property listeLoecher() As List(Of RechteckGSys)
            Get
                Return m_Holes
            End Get
            Set(ByVal value As List(Of RechteckGSys))
                m_Holes = value
            End Set
        End Property
        ''' <summary>
        ''' An empty field reports portrait (True). addModulUndModulfeldanpassen skips the
        ''' orientation check on an empty list anyway, so the first module added always sets the
        ''' orientation.
        ''' </summary>
        ReadOnly Property IstHochkant() As Boolean
            Get
                If Me.ListePVModule.Count = 0 Then Return True
                Return Me.ListePVModule(0).ModulIstHochkant
            End Get
        End Property
        ''' <summary>
        ''' Number of module rows that fit into the box height, rounded down; any gaps between
        ''' modules count toward the height. Example: box height 3440 and module height 1700 gives
        ''' 2.02, which floors to 2.
        ''' </summary>
        ReadOnly Property AnzahlModulreihen() As Integer
            Get
                If Me.ListePVModule.Count = 0 Then Return 0

                ' Math.Floor on a Decimal yields a Decimal, which is narrowed implicitly to the
                ' Integer result.
                Return Math.Floor(Me.Hoehe_mm / Me.ModuleHeight_mm)
            End Get
        End Property
        ''' <summary>
        ''' Same calculation across X. Example: box width 5060 and module width 1000 gives 5.06,
        ''' which floors to 5 columns.
        ''' </summary>
        ReadOnly Property AnzahlSpalten() As Integer
            Get
                If Me.ListePVModule.Count = 0 Then Return 0

                Return Math.Floor(Me.Breite_mm / Me.ModuleWidth_mm)
            End Get
        End Property
        ''' <summary>
        ''' Box height. For a box still at its sentinel values from buildModulfeld or
        ''' setMinMaxPunkte, this subtraction falls outside the Decimal range, so it is only
        ''' meaningful once at least one module has set the box.
        ''' </summary>
        ReadOnly Property Hoehe_mm() As Decimal
            Get
                Return Me.MaxPoint_mm.Y - Me.MinPoint_mm.Y
            End Get
        End Property
        ReadOnly Property Breite_mm() As Decimal
            Get
                Return Me.MaxPoint_mm.X - Me.MinPoint_mm.X
            End Get
        End Property
        ''' <summary>
        ''' Bounding-box height of the first module, taken from its own min and max points; 0 when
        ''' the field is empty.
        ''' </summary>
        ReadOnly Property ModuleHeight_mm() As Decimal
            Get
                If Me.ListePVModule.Count = 0 Then Return 0

                Return Me.ListePVModule(0).getMaxPoint_mm.Y - Me.ListePVModule(0).getMinPoint_mm.Y
            End Get
        End Property
        ''' <summary>
        ''' Bounding-box width of the first module; 0 when the field is empty.
        ''' </summary>
        ReadOnly Property ModuleWidth_mm() As Decimal
            Get
                If Me.ListePVModule.Count = 0 Then Return 0

                Return Me.ListePVModule(0).getMaxPoint_mm.X - Me.ListePVModule(0).getMinPoint_mm.X
            End Get
        End Property
        ''' <summary>
        ''' Default indexed property: 20 % of the first module's height when the argument is True,
        ''' otherwise 20 % of its width, with 30 returned for an empty field. Example: a module 1000
        ''' × 1700 gives 340 for True and 200 for False. Math.Abs keeps the result positive whatever
        ''' order the module reports its points in.
        ''' </summary>
        Default Public ReadOnly Property IndentWidth_mm(ByVal p_ModulIstHochkant As Boolean) As Decimal
            Get
                If Me.ListePVModule.Count = 0 Then Return 30

                If p_ModulIstHochkant Then
                    Return 0.2 * Math.Abs(Me.ListePVModule(0).getMaxPoint_mm.Y - Me.ListePVModule(0).getMinPoint_mm.Y)
                Else
                    Return 0.2 * Math.Abs(Me.ListePVModule(0).getMaxPoint_mm.X - Me.ListePVModule(0).getMinPoint_mm.X)
                End If
            End Get
        End Property
        ''' <summary>
        ''' Stores the four arguments as given. The caller's lists become the field's own lists, so
        ''' later changes through either reference are seen by both.
        ''' </summary>
        Public Sub New(ByVal pMinPoint As PunktGSys, ByVal pMaxPoint As PunktGSys, ByVal pModules As List(Of PVmodulGSys), ByVal pHoles As List(Of RechteckGSys))
            Me.MinPoint_mm = pMinPoint
            Me.MaxPoint_mm = pMaxPoint
            Me.ListePVModule = pModules
            Me.listeLoecher = pHoles
        End Sub
        ''' <summary>
        ''' Starts with empty module and hole lists, so the size properties fall back to their
        ''' empty-field values until modules are added.
        ''' </summary>
        Public Sub New(ByVal pMinPoint As PunktGSys, ByVal pMaxPoint As PunktGSys)
            Me.New(pMinPoint, pMaxPoint, New List(Of PVmodulGSys), New List(Of RechteckGSys))
        End Sub
        ''' <summary>
        ''' Copy constructor that reuses the source's points and lists rather than building new
        ''' ones. Adding a module or hole through either field therefore changes the same lists.
        ''' </summary>
        Public Sub New(ByVal pModulfeld As Modulfeld)
            Me.New(pModulfeld.MinPoint_mm, pModulfeld.MaxPoint_mm, pModulfeld.ListePVModule, pModulfeld.listeLoecher)
        End Sub
        ''' <summary>
        ''' Both corners come from PunktGSys's parameterless constructor. The build methods
        ''' overwrite them with sentinels before growing the box.
        ''' </summary>
        Public Sub New()
            Me.New(New PunktGSys, New PunktGSys)
        End Sub
        ''' <summary>
        ''' Two fields are equal when their runtime type is exactly Modulfeld and both corner points
        ''' are equal according to PunktGSys.Equals. Module and hole lists are not compared, so two
        ''' fields with the same box but different contents count as equal.
        ''' </summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            If obj.GetType IsNot GetType(Modulfeld) Then Return False

            If Not PunktGSys.Equals(Me.MinPoint_mm, CType(obj, Modulfeld).MinPoint_mm) OrElse Not PunktGSys.Equals(Me.MaxPoint_mm, CType(obj, Modulfeld).MaxPoint_mm) Then
                Return False
            End If


            Return True
        End Function
        ''' <summary>
        ''' Both operators delegate to the left operand's Equals, so the left operand must not be
        ''' Nothing.
        ''' </summary>
        Public Overloads Shared Operator =(ByVal feld1 As Modulfeld, ByVal feld2 As Modulfeld) As Boolean
            Return feld1.Equals(feld2)
        End Operator
        Public Overloads Shared Operator <>(ByVal feld1 As Modulfeld, ByVal feld2 As Modulfeld) As Boolean
            Return Not feld1.Equals(feld2)
        End Operator

        ''' <summary>
        ''' Adds a module and widens the box to cover its corner points. A module whose orientation
        ''' differs from a non-empty field's is ignored without notice, and neither the list nor the
        ''' box changes. A module already in the list (by the list's Contains check) is not added
        ''' twice, but the box is still widened. Example: box (0,0)-(0,0) plus a module spanning
        ''' (100,200)-(1100,1900) gives (0,0)-(1100,1900). Because the box only grows, callers that
        ''' want the exact extent of the modules reset it to inverted sentinels first.
        ''' </summary>
        Public Sub addModulUndModulfeldanpassen(ByVal p_Module As PVmodulGSys)
            If Me.ListePVModule.Count <> 0 Then
                If Me.IstHochkant <> p_Module.ModulIstHochkant Then Exit Sub
            End If

            If Not Me.ListePVModule.Contains(p_Module) Then
                Me.ListePVModule.Add(p_Module)
            End If

            ' The module's extent starts from its first corner, so the module must have at least
            ' one corner point.
            Dim v_MinX As Decimal = p_Module.ListeEckpunkteModul_mm(0).X
            Dim v_MaxX As Decimal = p_Module.ListeEckpunkteModul_mm(0).X
            Dim v_MinY As Decimal = p_Module.ListeEckpunkteModul_mm(0).Y
            Dim v_MaxY As Decimal = p_Module.ListeEckpunkteModul_mm(0).Y
            For Each v_Punkt As PunktGSys In p_Module.ListeEckpunkteModul_mm
                If v_Punkt.X < v_MinX Then v_MinX = v_Punkt.X
                If v_Punkt.Y < v_MinY Then v_MinY = v_Punkt.Y

                If v_Punkt.X > v_MaxX Then v_MaxX = v_Punkt.X
                If v_Punkt.Y > v_MaxY Then v_MaxY = v_Punkt.Y
            Next

            ' The field's existing corner points are updated in place, one coordinate at a time.
            Me.MinPoint_mm.X = Math.Min(Me.MinPoint_mm.X, v_MinX)
            Me.MinPoint_mm.Y = Math.Min(Me.MinPoint_mm.Y, v_MinY)

            Me.MaxPoint_mm.X = Math.Max(Me.MaxPoint_mm.X, v_MaxX)
            Me.MaxPoint_mm.Y = Math.Max(Me.MaxPoint_mm.Y, v_MaxY)
        End Sub
        ''' <summary>
        ''' Rebuilds the field from the given modules. The caller's list is copied so that removals
        ''' here leave it untouched, and the box is reset to inverted sentinels so the first module
        ''' sets it exactly. Every remaining module is then added in list order, one per pass,
        ''' whatever its position. Modules of the other orientation are passed to
        ''' addModulUndModulfeldanpassen but rejected there. An empty input list raises an
        ''' out-of-range error at the seed step.
        ''' </summary>
        Public Sub buildModulfeld(ByVal p_modules As List(Of PVmodulGSys), ByVal p_toleranzHorizontal_mm As Decimal, ByVal p_toleranzVertikal_mm As Decimal)
            Dim v_bearbeitet As Boolean = False

            Dim v_moduleCopy As List(Of PVmodulGSys) = New List(Of PVmodulGSys)
            v_moduleCopy.AddRange(p_modules)

            ' MaxValue for the minimum and MinValue for the maximum, so that Math.Min and Math.Max
            ' in addModulUndModulfeldanpassen take the first module's values outright.
            Me.MinPoint_mm.X = Decimal.MaxValue
            Me.MinPoint_mm.Y = Decimal.MaxValue
            Me.MaxPoint_mm.X = Decimal.MinValue
            Me.MaxPoint_mm.Y = Decimal.MinValue

            ' Element 0 seeds the field and is removed from the working copy.
            Me.addModulUndModulfeldanpassen(v_moduleCopy(0))
            v_moduleCopy.RemoveAt(0)

            While Not v_bearbeitet
                Dim v_something_added As Boolean = False

                For i As Integer = 0 To v_moduleCopy.Count - 1
                    Dim v_modul As PVmodulGSys = v_moduleCopy(i)
                    ' The candidate module's extent is collected from its corner points.
                    Dim v_MinY As Decimal = Decimal.MaxValue
                    Dim v_MaxY As Decimal = Decimal.MinValue
                    Dim v_MinX As Decimal = Decimal.MaxValue
                    Dim v_MaxX As Decimal = Decimal.MinValue
                    Dim j As Integer
                    For j = 0 To v_modul.ListeEckpunkteModul_mm.Count - 1
                        If v_modul.ListeEckpunkteModul_mm(j).X < v_MinX Then v_MinX = v_modul.ListeEckpunkteModul_mm(j).X
                        If v_modul.ListeEckpunkteModul_mm(j).X > v_MaxX Then v_MaxX = v_modul.ListeEckpunkteModul_mm(j).X
                        If v_modul.ListeEckpunkteModul_mm(j).Y < v_MinY Then v_MinY = v_modul.ListeEckpunkteModul_mm(j).Y
                        If v_modul.ListeEckpunkteModul_mm(j).Y > v_MaxY Then v_MaxY = v_modul.ListeEckpunkteModul_mm(j).Y
                    Next
                    ' The flag is set for every candidate, so each pass takes the first remaining
                    ' module.
                    v_something_added = True
                    If v_something_added Then
                        Me.addModulUndModulfeldanpassen(v_modul)
                        ' Exit For is needed right after RemoveAt: the For bound was fixed when
                        ' the loop began, and continuing would skip the shifted element or read
                        ' past the end of the list.
                        v_moduleCopy.RemoveAt(i)
                        Exit For
                    End If
                Next

                ' A pass finds nothing only once the working copy is empty and the For body does
                ' not run, which ends the outer loop.
                If Not v_something_added Then v_bearbeitet = True
            End While
        End Sub
        ''' <summary>
        ''' Grows a contiguous field from the first module in the list. On each scan a remaining
        ''' module is accepted if it sits left or right of the current box with a gap from 0 to the
        ''' horizontal tolerance and lies within the box's Y span, or above or below with a gap
        ''' within the vertical tolerance and within the box's X span, or lies entirely inside the
        ''' box. Each acceptance widens the box and restarts the scan from index 0, so modules
        ''' further away can join once the box reaches them. Example: box X 0..1000, Y 0..1700,
        ''' tolerance 30: a module at X 1020..2020, Y 0..1700 has a gap of 20 and joins, while one
        ''' at X 2060.. joins only after that. Modules that are not taken stay in the local copy
        ''' only, so callers compare module counts to find them.
        ''' </summary>
        Public Sub buildModulfeldInEinerReihe(ByVal p_modules As List(Of PVmodulGSys), ByVal p_toleranzHorizontal_mm As Decimal, ByVal p_toleranzVertikal_mm As Decimal)
            Dim v_bearbeitet As Boolean = False

            Dim v_moduleCopy As List(Of PVmodulGSys) = New List(Of PVmodulGSys)
            v_moduleCopy.AddRange(p_modules)

            Me.MinPoint_mm.X = Decimal.MaxValue
            Me.MinPoint_mm.Y = Decimal.MaxValue
            Me.MaxPoint_mm.X = Decimal.MinValue
            Me.MaxPoint_mm.Y = Decimal.MinValue

            Me.addModulUndModulfeldanpassen(v_moduleCopy(0))
            v_moduleCopy.RemoveAt(0)

            While Not v_bearbeitet
                Dim v_something_added As Boolean = False

                For i As Integer = 0 To v_moduleCopy.Count - 1
                    Dim v_modul As PVmodulGSys = v_moduleCopy(i)
                    Dim v_MinY As Decimal = Decimal.MaxValue
                    Dim v_MaxY As Decimal = Decimal.MinValue
                    Dim v_MinX As Decimal = Decimal.MaxValue
                    Dim v_MaxX As Decimal = Decimal.MinValue
                    Dim j As Integer
                    For j = 0 To v_modul.ListeEckpunkteModul_mm.Count - 1
                        If v_modul.ListeEckpunkteModul_mm(j).X < v_MinX Then v_MinX = v_modul.ListeEckpunkteModul_mm(j).X
                        If v_modul.ListeEckpunkteModul_mm(j).X > v_MaxX Then v_MaxX = v_modul.ListeEckpunkteModul_mm(j).X
                        If v_modul.ListeEckpunkteModul_mm(j).Y < v_MinY Then v_MinY = v_modul.ListeEckpunkteModul_mm(j).Y
                        If v_modul.ListeEckpunkteModul_mm(j).Y > v_MaxY Then v_MaxY = v_modul.ListeEckpunkteModul_mm(j).Y
                    Next
                    ' Left neighbour: the gap is the box's minimum X minus the module's maximum X.
                    ' It must be non-negative, so an overlapping module is not taken this way.
                    If Me.MinPoint_mm.X - v_MaxX <= p_toleranzHorizontal_mm AndAlso Me.MinPoint_mm.X - v_MaxX >= 0 AndAlso _
                    v_MinY >= Me.MinPoint_mm.Y AndAlso v_MaxY <= Me.MaxPoint_mm.Y Then
                        v_something_added = True
                    End If
                    ' Right neighbour: the gap runs from the box's maximum X to the module's
                    ' minimum X, and the module's Y span must lie inside the box's Y span.
                    If v_MinX - Me.MaxPoint_mm.X <= p_toleranzHorizontal_mm AndAlso v_MinX - Me.MaxPoint_mm.X >= 0 AndAlso _
                        v_MinY >= Me.MinPoint_mm.Y AndAlso v_MaxY <= Me.MaxPoint_mm.Y Then
                        v_something_added = True
                    End If
                    ' Neighbour above: the gap runs from the box's maximum Y to the module's
                    ' minimum Y, and the module's X span must lie inside the box's X span.
                    If v_MinY - Me.MaxPoint_mm.Y <= p_toleranzVertikal_mm AndAlso v_MinY - Me.MaxPoint_mm.Y >= 0 AndAlso _
                    v_MinX >= Me.MinPoint_mm.X AndAlso v_MaxX <= Me.MaxPoint_mm.X Then
                        v_something_added = True
                    End If
                    ' Neighbour below: the gap runs from the module's maximum Y to the box's
                    ' minimum Y.
                    If Me.MinPoint_mm.Y - v_MaxY <= p_toleranzVertikal_mm AndAlso Me.MinPoint_mm.Y - v_MaxY >= 0 AndAlso _
                    v_MinX >= Me.MinPoint_mm.X AndAlso v_MaxX <= Me.MaxPoint_mm.X Then
                        v_something_added = True
                    End If
                    ' A module lying entirely within the current box is taken as well, whatever
                    ' the tolerances.
                    If v_MinY >= Me.MinPoint_mm.Y AndAlso v_MaxY <= Me.MaxPoint_mm.Y AndAlso v_MinX >= Me.MinPoint_mm.X AndAlso v_MaxX <= Me.MaxPoint_mm.X Then
                        v_something_added = True
                    End If
                    ' Only one module is taken per scan. The removal shifts indices, so the scan
                    ' is restarted by the outer While loop instead of continuing.
                    If v_something_added Then
                        Me.addModulUndModulfeldanpassen(v_modul)
                        v_moduleCopy.RemoveAt(i)
                        Exit For
                    End If
                Next

                ' A full scan with no acceptance means the field can grow no further.
                If Not v_something_added Then v_bearbeitet = True
            End While
        End Sub
        ''' <summary>
        ''' Smallest horizontal gap over all module pairs, skipping pairs with identical X spans
        ''' (modules stacked in the same column). For each pair, the larger of the two directed
        ''' differences is the gap: A at X 0..1000 and B at X 1020..2020 give max(1020−1000, 0−2020)
        ''' = 20. Overlapping spans yield a negative value. Y positions are not compared, so
        ''' diagonal pairs count too. The result is Decimal.MaxValue when there are fewer than two
        ''' modules or every pair shares its X span.
        ''' </summary>
        Public Function getXDistanz_mm() As Decimal
            Dim v_distanz As Decimal = Decimal.MaxValue

            For i As Integer = 0 To Me.ListePVModule.Count - 2
                ' v_maxX and v_MinXY hold complete max and min points of module i; only their X
                ' values are used here.
                Dim v_maxX As PunktGSys = getMaximaleKoordinate_mm(Me.ListePVModule(i))
                Dim v_MinXY As PunktGSys = getMinimaleKoordinate_mm(Me.ListePVModule(i))
                For j As Integer = i + 1 To Me.ListePVModule.Count - 1
                    Dim v_maxX_2 As PunktGSys = Me.getMaximaleKoordinate_mm(Me.ListePVModule(j))
                    Dim v_MinXY_2 As PunktGSys = Me.getMinimaleKoordinate_mm(Me.ListePVModule(j))
                    If v_MinXY.X = v_MinXY_2.X AndAlso v_maxX.X = v_maxX_2.X Then
                        Continue For
                    End If
                    v_distanz = Math.Min(v_distanz, Math.Max(v_MinXY_2.X - v_maxX.X, v_MinXY.X - v_maxX_2.X))
                Next
            Next

            getXDistanz_mm = v_distanz
        End Function
        ''' <summary>
        ''' Vertical counterpart of getXDistanz_mm. It skips pairs with identical Y spans (modules
        ''' in the same row) and returns the smallest directed Y gap, or Decimal.MaxValue when no
        ''' pair remains.
        ''' </summary>
        Public Function getYDistanz_mm() As Decimal
            Dim v_Distanz As Decimal = Decimal.MaxValue

            For i As Integer = 0 To Me.ListePVModule.Count - 2
                Dim v_maxX As PunktGSys = getMaximaleKoordinate_mm(Me.ListePVModule(i))
                Dim v_MinXY As PunktGSys = getMinimaleKoordinate_mm(Me.ListePVModule(i))
                For j As Integer = i + 1 To Me.ListePVModule.Count - 1
                    Dim v_maxX_2 As PunktGSys = Me.getMaximaleKoordinate_mm(Me.ListePVModule(j))
                    Dim v_MinXY_2 As PunktGSys = Me.getMinimaleKoordinate_mm(Me.ListePVModule(j))

                    ' Pairs in the same row are ignored; otherwise their Y gap would be a negative
                    ' overlap and would dominate the minimum.
                    If v_MinXY.Y = v_MinXY_2.Y AndAlso v_maxX.Y = v_maxX_2.Y Then
                        Continue For
                    End If

                    v_Distanz = Math.Min(v_Distanz, Math.Max(v_MinXY_2.Y - v_maxX.Y, v_MinXY.Y - v_maxX_2.Y))
                Next
            Next

            getYDistanz_mm = v_Distanz
        End Function
        ''' <summary>
        ''' Component-wise minimum over the module's corner points. A module with no corners leaves
        ''' the MaxValue sentinel in the result.
        ''' </summary>
        Private Function getMinimaleKoordinate_mm(ByVal p_Module As PVmodulGSys) As PunktGSys
            Dim v_Punkt As New PunktGSys(Decimal.MaxValue, Decimal.MaxValue)

            For Each i As PunktGSys In p_Module.ListeEckpunkteModul_mm
                v_Punkt.X = Math.Min(v_Punkt.X, i.X)
                v_Punkt.Y = Math.Min(v_Punkt.Y, i.Y)
            Next

            getMinimaleKoordinate_mm = v_Punkt
        End Function
        ''' <summary>
        ''' Component-wise maximum over the module's corner points. A module with no corners leaves
        ''' the MinValue sentinel in the result.
        ''' </summary>
        Private Function getMaximaleKoordinate_mm(ByVal p_Module As PVmodulGSys) As PunktGSys
            Dim v_Punkt As New PunktGSys(Decimal.MinValue, Decimal.MinValue)

            For Each i As PunktGSys In p_Module.ListeEckpunkteModul_mm
                v_Punkt.X = Math.Max(v_Punkt.X, i.X)
                v_Punkt.Y = Math.Max(v_Punkt.Y, i.Y)
            Next

            getMaximaleKoordinate_mm = v_Punkt
        End Function
        ''' <summary>
        ''' Computes the hole rectangles of the field. An empty field returns at once and leaves any
        ''' existing holes in place. Otherwise the list is cleared, and a complete grid (rows ×
        ''' columns equals module count) stops there with no holes. The box is then recomputed from
        ''' the modules and the field is split into row segments ordered by their lower Y. For each
        ''' segment a hole is emitted between the field's left edge and the segment, between two
        ''' segments at the same height, and between the last segment at a height and the field's
        ''' right edge. Each hole spans the segment's Y range.
        ''' </summary>
        Public Sub findeLoecher()
            Dim v_toleranzInMm As Single = 20
            'Mindestabstand von 35mm entspricht √5² x 17mm - höhere sinnvolle Toleranz
            If Me.ListePVModule.Count = 0 Then
                Exit Sub
            End If
            Me.listeLoecher.Clear()
            ' Example: a box that holds 2 rows of 3 modules with 6 modules present is a full grid;
            ' with 5 modules present, hole detection continues.
            If Me.AnzahlModulreihen * Me.AnzahlSpalten = Me.ListePVModule.Count Then
                Exit Sub
            End If

            Dim v_modulSpalten As List(Of Modulfeld)
            Dim v_holes As List(Of RechteckGSys)
            Dim v_holesInXDirection, v_holesInYDirection, v_xDistanz_mm, v_yDistanz_mm As Decimal
            ' The box must match the modules exactly, because holes are found by comparing segment
            ' edges with the field edges for equality.
            Me.setMinMaxPunkte()

            v_holes = New List(Of RechteckGSys)
            v_holesInXDirection = Me.MinPoint_mm.X : v_holesInYDirection = Me.MinPoint_mm.Y
            v_holesInXDirection = Me.ModuleWidth_mm : v_holesInYDirection = Me.ModuleHeight_mm
            v_xDistanz_mm = Me.getXDistanz_mm : v_yDistanz_mm = Me.getYDistanz_mm

            ' Horizontal tolerance 30 and vertical tolerance 5 are passed to the row splitting.
            ' The result holds row segments, not columns, despite the variable name. A field with
            ' at most one row comes back as a one-element list containing this field itself.
            v_modulSpalten = Me.getModulReihenSortiert(30, 5)

            If Not v_modulSpalten Is Nothing Then
                For i As Integer = 0 To v_modulSpalten.Count - 1
                    ' First segment: a hole is added on the left when the segment starts to the
                    ' right of the field's minimum X. Example: field X 0..5000, segment X
                    ' 1020..5000, Y 0..1700 gives a hole from (0,0) to (1020,1700).
                    If i = 0 Then 'MinX=Ursprung x = Column0.MinPoint.X 

                        If Me.MinPoint_mm.X <> v_modulSpalten(i).MinPoint_mm.X Then 'Loch sollte erstellt werden
                            Dim v_loch As New RechteckGSys
                            ' Corners go A bottom-left, B top-left, C top-right, D bottom-right,
                            ' the same order toRechteckGSys uses.
                            v_loch.PunktA = New PunktGSys(Me.MinPoint_mm.X, v_modulSpalten(i).MinPoint_mm.Y) : v_loch.PunktB = New PunktGSys(Me.MinPoint_mm.X, v_modulSpalten(i).MaxPoint_mm.Y)
                            v_loch.PunktC = New PunktGSys(v_modulSpalten(i).MinPoint_mm.X, v_modulSpalten(i).MaxPoint_mm.Y) : v_loch.PunktD = New PunktGSys(v_modulSpalten(i).MinPoint_mm.X, v_modulSpalten(i).MinPoint_mm.Y)
                            Me.listeLoecher.Add(v_loch)
                        End If
                        ' A right-edge hole is added only when the next segment lies at a
                        ' different height, meaning this is the last segment at its height. If the
                        ' next segment shares the height, the gap between them is handled on the
                        ' next iteration instead.
                        If i + 1 < v_modulSpalten.Count Then
                            If v_modulSpalten(i).MinPoint_mm.Y <> v_modulSpalten(i + 1).MinPoint_mm.Y Then
                                If Me.MaxPoint_mm.X <> v_modulSpalten(i).MaxPoint_mm.X Then
                                    Dim v_loch As New RechteckGSys
                                    v_loch.PunktA = New PunktGSys(v_modulSpalten(i).MaxPoint_mm.X, v_modulSpalten(i).MinPoint_mm.Y) : v_loch.PunktB = New PunktGSys(v_modulSpalten(i).MaxPoint_mm.X, v_modulSpalten(i).MaxPoint_mm.Y)
                                    v_loch.PunktC = New PunktGSys(Me.MaxPoint_mm.X, v_modulSpalten(i).MaxPoint_mm.Y) : v_loch.PunktD = New PunktGSys(Me.MaxPoint_mm.X, v_modulSpalten(i).MinPoint_mm.Y)
                                    Me.listeLoecher.Add(v_loch)
                                End If

                            End If
                        Else 'Letzte Spalte
                            If Me.MaxPoint_mm.X <> v_modulSpalten(i).MaxPoint_mm.X Then
                                Dim v_loch As New RechteckGSys
                                v_loch.PunktA = New PunktGSys(v_modulSpalten(i).MaxPoint_mm.X, v_modulSpalten(i).MinPoint_mm.Y) : v_loch.PunktB = New PunktGSys(v_modulSpalten(i).MaxPoint_mm.X, v_modulSpalten(i).MaxPoint_mm.Y)
                                v_loch.PunktC = New PunktGSys(Me.MaxPoint_mm.X, v_modulSpalten(i).MaxPoint_mm.Y) : v_loch.PunktD = New PunktGSys(Me.MaxPoint_mm.X, v_modulSpalten(i).MinPoint_mm.Y)
                                Me.listeLoecher.Add(v_loch)
                            End If
                        End If
                    Else 'Nicht die erste Spalte
                        'Check if Column d-1 and Column d have dif max Y -> More holes or no holes anymore
                        'if maxY is the same => no more holes in the x-direction
                        If v_modulSpalten(i).MinPoint_mm.Y = v_modulSpalten(i - 1).MinPoint_mm.Y Then
                            Dim v_loch As New RechteckGSys 'v_modulSpalten(i-1) Maxx
                            v_loch.PunktA = New PunktGSys(v_modulSpalten(i - 1).MaxPoint_mm.X, v_modulSpalten(i).MinPoint_mm.Y) : v_loch.PunktB = New PunktGSys(v_modulSpalten(i - 1).MaxPoint_mm.X, v_modulSpalten(i).MaxPoint_mm.Y)
                            v_loch.PunktC = New PunktGSys(v_modulSpalten(i).MinPoint_mm.X, v_modulSpalten(i).MaxPoint_mm.Y) : v_loch.PunktD = New PunktGSys(v_modulSpalten(i).MinPoint_mm.X, v_modulSpalten(i).MinPoint_mm.Y)
                            Me.listeLoecher.Add(v_loch)

                            ' The right-edge rule matches the first segment's: a hole is added
                            ' only if this is the last segment at its height and it stops short of
                            ' the field's maximum X.
                            If i + 1 < v_modulSpalten.Count Then
                                If v_modulSpalten(i).MinPoint_mm.Y <> v_modulSpalten(i + 1).MinPoint_mm.Y Then
                                    If Me.MaxPoint_mm.X <> v_modulSpalten(i).MaxPoint_mm.X Then


                                        v_loch = New RechteckGSys
                                        v_loch.PunktA = New PunktGSys(v_modulSpalten(i).MaxPoint_mm.X, v_modulSpalten(i).MinPoint_mm.Y) : v_loch.PunktB = New PunktGSys(v_modulSpalten(i).MaxPoint_mm.X, v_modulSpalten(i).MaxPoint_mm.Y)
                                        v_loch.PunktC = New PunktGSys(Me.MaxPoint_mm.X, v_modulSpalten(i).MaxPoint_mm.Y) : v_loch.PunktD = New PunktGSys(Me.MaxPoint_mm.X, v_modulSpalten(i).MinPoint_mm.Y)
                                        Me.listeLoecher.Add(v_loch)
                                    End If

                                End If
                            Else 'Letzte Spalte
                                If Me.MaxPoint_mm.X <> v_modulSpalten(i).MaxPoint_mm.X Then
                                    v_loch = New RechteckGSys
                                    v_loch.PunktA = New PunktGSys(v_modulSpalten(i).MaxPoint_mm.X, v_modulSpalten(i).MinPoint_mm.Y) : v_loch.PunktB = New PunktGSys(v_modulSpalten(i).MaxPoint_mm.X, v_modulSpalten(i).MaxPoint_mm.Y)
                                    v_loch.PunktC = New PunktGSys(Me.MaxPoint_mm.X, v_modulSpalten(i).MaxPoint_mm.Y) : v_loch.PunktD = New PunktGSys(Me.MaxPoint_mm.X, v_modulSpalten(i).MinPoint_mm.Y)
                                    Me.listeLoecher.Add(v_loch)
                                End If

                            End If
                        Else
                            If Me.MinPoint_mm.X <> v_modulSpalten(i).MinPoint_mm.X Then
                                Dim v_loch As New RechteckGSys
                                v_loch.PunktA = New PunktGSys(Me.MinPoint_mm.X, v_modulSpalten(i).MinPoint_mm.Y) : v_loch.PunktB = New PunktGSys(Me.MinPoint_mm.X, v_modulSpalten(i).MaxPoint_mm.Y)
                                v_loch.PunktC = New PunktGSys(v_modulSpalten(i).MinPoint_mm.X, v_modulSpalten(i).MaxPoint_mm.Y) : v_loch.PunktD = New PunktGSys(v_modulSpalten(i).MinPoint_mm.X, v_modulSpalten(i).MinPoint_mm.Y)
                                Me.listeLoecher.Add(v_loch)
                            End If
                            If i + 1 < v_modulSpalten.Count Then
                                If v_modulSpalten(i).MinPoint_mm.Y <> v_modulSpalten(i + 1).MinPoint_mm.Y Then
                                    If Me.MaxPoint_mm.X <> v_modulSpalten(i).MaxPoint_mm.X Then
                                        Dim v_loch As New RechteckGSys
                                        v_loch.PunktA = New PunktGSys(v_modulSpalten(i).MaxPoint_mm.X, v_modulSpalten(i).MinPoint_mm.Y) : v_loch.PunktB = New PunktGSys(v_modulSpalten(i).MaxPoint_mm.X, v_modulSpalten(i).MaxPoint_mm.Y)
                                        v_loch.PunktC = New PunktGSys(Me.MaxPoint_mm.X, v_modulSpalten(i).MaxPoint_mm.Y) : v_loch.PunktD = New PunktGSys(Me.MaxPoint_mm.X, v_modulSpalten(i).MinPoint_mm.Y)
                                        Me.listeLoecher.Add(v_loch)
                                    End If

                                End If
                            Else 'Letzte Spalte
                                If Me.MaxPoint_mm.X <> v_modulSpalten(i).MaxPoint_mm.X Then
                                    Dim v_loch As New RechteckGSys
                                    v_loch.PunktA = New PunktGSys(v_modulSpalten(i).MaxPoint_mm.X, v_modulSpalten(i).MinPoint_mm.Y) : v_loch.PunktB = New PunktGSys(v_modulSpalten(i).MaxPoint_mm.X, v_modulSpalten(i).MaxPoint_mm.Y)
                                    v_loch.PunktC = New PunktGSys(Me.MaxPoint_mm.X, v_modulSpalten(i).MaxPoint_mm.Y) : v_loch.PunktD = New PunktGSys(Me.MaxPoint_mm.X, v_modulSpalten(i).MinPoint_mm.Y)
                                    Me.listeLoecher.Add(v_loch)
                                End If

                            End If
                        End If
                    End If

                Next

            End If


        End Sub
        ''' <summary>
        ''' Merges neighbouring holes until a full sweep finds no pair to merge. Which directions
        ''' are tried depends on hole i alone. A hole exactly one module in size may merge in all
        ''' four directions. In a portrait field, a hole matching the module height on one axis but
        ''' not the width merges only sideways, and one matching the width on one axis merges only
        ''' up or down. Any other hole merges only vertically, and only with a hole of equal width.
        ''' In every case the gap must be between 0 and the tolerance, and hole j's perpendicular
        ''' span must lie within hole i's. The merged rectangle replaces i, and j is removed.
        ''' </summary>
        Public Sub kombiniereLoecher(ByVal p_toleranzHorizontal_mm As Decimal, ByVal p_toleranzVertikal_mm As Decimal)
            Dim v_done As Boolean = False
            While Not v_done
                Dim v_bearbeitet As Boolean = False
                Dim i As Integer = 0
                ' An index-based While is used because the list shrinks during the sweep and the
                ' index is reset after each merge.
                While i <= Me.listeLoecher.Count - 2
                    v_bearbeitet = False
                    ' getBoundaryPoint(True) gives the minimum corner and getBoundaryPoint(False)
                    ' the maximum corner. These are read once per i, so they describe hole i as it
                    ' was before any merge in this pass.
                    Dim v_loch1_MinXY As PunktGSys = Me.listeLoecher(i).getBoundaryPoint(True) : Dim v_loch1_MaxXY As PunktGSys = Me.listeLoecher(i).getBoundaryPoint(False)
                    For j As Integer = i + 1 To Me.listeLoecher.Count - 1
                        Dim v_loch2_MinXY As PunktGSys = Me.listeLoecher(j).getBoundaryPoint(True) : Dim v_loch2_MaxXY As PunktGSys = Me.listeLoecher(j).getBoundaryPoint(False)
                        ' Hole i exactly matches the module's height and width, i.e. it is a
                        ' single missing module in its own orientation.
                        If Me.ModuleHeight_mm = Me.listeLoecher(i).Height AndAlso Me.ModuleWidth_mm = Me.listeLoecher(i).Width Then
                            ' Hole j lies to the left of hole i. Example: hole i at X 1020..2020
                            ' and hole j at X 0..1000, both spanning Y 0..1700, with tolerance 30:
                            ' the gap of 20 qualifies, and the merge gives (0,0)-(2020,1700).
                            If v_loch1_MinXY.X - v_loch2_MaxXY.X <= p_toleranzHorizontal_mm AndAlso v_loch1_MinXY.X - v_loch2_MaxXY.X >= 0 AndAlso _
                            v_loch2_MinXY.Y >= v_loch1_MinXY.Y AndAlso v_loch2_MaxXY.Y <= v_loch1_MaxXY.Y Then

                                Dim v_loch As New RechteckGSys 'v_modulSpalten(i-1) Maxx
                                v_loch.PunktA = New PunktGSys(v_loch2_MinXY.X, v_loch2_MinXY.Y) : v_loch.PunktB = New PunktGSys(v_loch2_MinXY.X, v_loch2_MaxXY.Y)
                                v_loch.PunktC = New PunktGSys(v_loch1_MaxXY.X, v_loch1_MaxXY.Y) : v_loch.PunktD = New PunktGSys(v_loch1_MaxXY.X, v_loch1_MinXY.Y)

                                Me.listeLoecher.RemoveAt(j)
                                Me.listeLoecher(i) = v_loch
                                v_bearbeitet = True
                            End If
                            ' Hole j lies to the right of hole i. The merged rectangle runs from
                            ' hole i's left edge to hole j's right edge.
                            If v_loch2_MinXY.X - v_loch1_MaxXY.X <= p_toleranzHorizontal_mm AndAlso _
                                v_loch2_MinXY.X - v_loch1_MaxXY.X >= 0 AndAlso _
                                v_loch2_MinXY.Y >= v_loch1_MinXY.Y AndAlso v_loch2_MaxXY.Y <= v_loch1_MaxXY.Y Then

                                Dim v_loch As New RechteckGSys
                                v_loch.PunktA = New PunktGSys(v_loch1_MinXY.X, v_loch1_MinXY.Y) : v_loch.PunktB = New PunktGSys(v_loch1_MinXY.X, v_loch1_MaxXY.Y)
                                v_loch.PunktC = New PunktGSys(v_loch2_MaxXY.X, v_loch2_MaxXY.Y) : v_loch.PunktD = New PunktGSys(v_loch2_MaxXY.X, v_loch2_MinXY.Y)

                                Me.listeLoecher.RemoveAt(j)
                                Me.listeLoecher(i) = v_loch
                                v_bearbeitet = True
                            End If
                            ' Hole j lies above hole i. The merged corners combine hole i's bottom
                            ' edge with hole j's top edge.
                            If v_loch2_MinXY.Y - v_loch1_MaxXY.Y <= p_toleranzVertikal_mm AndAlso v_loch2_MinXY.Y - v_loch1_MaxXY.Y >= 0 AndAlso _
                               v_loch2_MinXY.X >= v_loch1_MinXY.X AndAlso v_loch2_MaxXY.X <= v_loch1_MaxXY.X Then

                                Dim v_loch As New RechteckGSys 'v_modulSpalten(i-1) Maxx
                                v_loch.PunktA = New PunktGSys(v_loch1_MinXY.X, v_loch1_MinXY.Y) : v_loch.PunktB = New PunktGSys(v_loch2_MinXY.X, v_loch2_MaxXY.Y)
                                v_loch.PunktC = New PunktGSys(v_loch2_MaxXY.X, v_loch2_MaxXY.Y) : v_loch.PunktD = New PunktGSys(v_loch1_MaxXY.X, v_loch1_MinXY.Y)

                                Me.listeLoecher.RemoveAt(j)
                                Me.listeLoecher(i) = v_loch
                                v_bearbeitet = True
                            End If
                            ' Hole j lies below hole i. The merged corners combine hole j's bottom
                            ' edge with hole i's top edge.
                            If v_loch1_MinXY.Y - v_loch2_MaxXY.Y <= p_toleranzVertikal_mm AndAlso v_loch1_MinXY.Y - v_loch2_MaxXY.Y >= 0 AndAlso _
                               v_loch2_MinXY.X >= v_loch1_MinXY.X AndAlso v_loch2_MaxXY.X <= v_loch1_MaxXY.X Then

                                Dim v_loch As New RechteckGSys 'v_modulSpalten(i-1) Maxx
                                v_loch.PunktA = New PunktGSys(v_loch2_MinXY.X, v_loch2_MinXY.Y) : v_loch.PunktB = New PunktGSys(v_loch1_MinXY.X, v_loch1_MaxXY.Y)
                                v_loch.PunktC = New PunktGSys(v_loch1_MaxXY.X, v_loch1_MaxXY.Y) : v_loch.PunktD = New PunktGSys(v_loch2_MaxXY.X, v_loch2_MinXY.Y)

                                Me.listeLoecher.RemoveAt(j)
                                Me.listeLoecher(i) = v_loch
                                v_bearbeitet = True
                            End If
                        ElseIf Me.IstHochkant Then
                            ' The module height matches one side of the hole but the other side is
                            ' not the module width. Such holes are merged only horizontally.
                            If (Me.ModuleHeight_mm = Me.listeLoecher(i).Height AndAlso Me.ModuleWidth_mm <> Me.listeLoecher(i).Width) OrElse _
                               (Me.ModuleHeight_mm = Me.listeLoecher(i).Width AndAlso Me.ModuleWidth_mm <> Me.listeLoecher(i).Height) Then
                                If v_loch1_MinXY.X - v_loch2_MaxXY.X <= p_toleranzHorizontal_mm AndAlso v_loch1_MinXY.X - v_loch2_MaxXY.X >= 0 AndAlso _
                                v_loch2_MinXY.Y >= v_loch1_MinXY.Y AndAlso v_loch2_MaxXY.Y <= v_loch1_MaxXY.Y Then

                                    Dim v_loch As New RechteckGSys 'v_modulSpalten(i-1) Maxx
                                    v_loch.PunktA = New PunktGSys(v_loch2_MinXY.X, v_loch2_MinXY.Y) : v_loch.PunktB = New PunktGSys(v_loch2_MinXY.X, v_loch2_MaxXY.Y)
                                    v_loch.PunktC = New PunktGSys(v_loch1_MaxXY.X, v_loch1_MaxXY.Y) : v_loch.PunktD = New PunktGSys(v_loch1_MaxXY.X, v_loch1_MinXY.Y)

                                    Me.listeLoecher.RemoveAt(j)
                                    Me.listeLoecher(i) = v_loch
                                    v_bearbeitet = True
                                End If
                                If v_loch2_MinXY.X - v_loch1_MaxXY.X <= p_toleranzHorizontal_mm AndAlso _
                                    v_loch2_MinXY.X - v_loch1_MaxXY.X >= 0 AndAlso _
                                    v_loch2_MinXY.Y >= v_loch1_MinXY.Y AndAlso v_loch2_MaxXY.Y <= v_loch1_MaxXY.Y Then

                                    Dim v_loch As New RechteckGSys
                                    v_loch.PunktA = New PunktGSys(v_loch1_MinXY.X, v_loch1_MinXY.Y) : v_loch.PunktB = New PunktGSys(v_loch1_MinXY.X, v_loch1_MaxXY.Y)
                                    v_loch.PunktC = New PunktGSys(v_loch2_MaxXY.X, v_loch2_MaxXY.Y) : v_loch.PunktD = New PunktGSys(v_loch2_MaxXY.X, v_loch2_MinXY.Y)

                                    Me.listeLoecher.RemoveAt(j)
                                    Me.listeLoecher(i) = v_loch
                                    v_bearbeitet = True
                                End If
                            ElseIf (Me.ModuleHeight_mm <> Me.listeLoecher(i).Height AndAlso Me.ModuleWidth_mm = Me.listeLoecher(i).Width) OrElse _
                               (Me.ModuleHeight_mm <> Me.listeLoecher(i).Width AndAlso Me.ModuleWidth_mm = Me.listeLoecher(i).Height) Then
                                If v_loch2_MinXY.Y - v_loch1_MaxXY.Y <= p_toleranzVertikal_mm AndAlso v_loch2_MinXY.Y - v_loch1_MaxXY.Y >= 0 AndAlso _
                                    v_loch2_MinXY.X >= v_loch1_MinXY.X AndAlso v_loch2_MaxXY.X <= v_loch1_MaxXY.X Then

                                    Dim v_loch As New RechteckGSys 'v_modulSpalten(i-1) Maxx
                                    v_loch.PunktA = New PunktGSys(v_loch1_MinXY.X, v_loch1_MinXY.Y) : v_loch.PunktB = New PunktGSys(v_loch2_MinXY.X, v_loch2_MaxXY.Y)
                                    v_loch.PunktC = New PunktGSys(v_loch2_MaxXY.X, v_loch2_MaxXY.Y) : v_loch.PunktD = New PunktGSys(v_loch1_MaxXY.X, v_loch1_MinXY.Y)

                                    Me.listeLoecher.RemoveAt(j)
                                    Me.listeLoecher(i) = v_loch
                                    v_bearbeitet = True
                                End If
                                If v_loch1_MinXY.Y - v_loch2_MaxXY.Y <= p_toleranzVertikal_mm AndAlso v_loch1_MinXY.Y - v_loch2_MaxXY.Y >= 0 AndAlso _
                                    v_loch2_MinXY.X >= v_loch1_MinXY.X AndAlso v_loch2_MaxXY.X <= v_loch1_MaxXY.X Then

                                    Dim v_loch As New RechteckGSys 'v_modulSpalten(i-1) Maxx
                                    v_loch.PunktA = New PunktGSys(v_loch2_MinXY.X, v_loch2_MinXY.Y) : v_loch.PunktB = New PunktGSys(v_loch1_MinXY.X, v_loch1_MaxXY.Y)
                                    v_loch.PunktC = New PunktGSys(v_loch1_MaxXY.X, v_loch1_MaxXY.Y) : v_loch.PunktD = New PunktGSys(v_loch2_MaxXY.X, v_loch2_MinXY.Y)

                                    Me.listeLoecher.RemoveAt(j)
                                    Me.listeLoecher(i) = v_loch
                                    v_bearbeitet = True
                                End If
                            End If
                        Else
                            ' The two alternatives together reduce to the two holes having the
                            ' same width, whatever their heights. Only vertical merges are tried.
                            If (Me.listeLoecher(i).Height <> Me.listeLoecher(j).Height AndAlso Me.listeLoecher(i).Width = Me.listeLoecher(j).Width) OrElse _
                               (Me.listeLoecher(i).Height = Me.listeLoecher(j).Height AndAlso Me.listeLoecher(i).Width = Me.listeLoecher(j).Width) Then
                                If v_loch2_MinXY.Y - v_loch1_MaxXY.Y <= p_toleranzVertikal_mm AndAlso v_loch2_MinXY.Y - v_loch1_MaxXY.Y >= 0 AndAlso _
                                    v_loch2_MinXY.X >= v_loch1_MinXY.X AndAlso v_loch2_MaxXY.X <= v_loch1_MaxXY.X Then

                                    Dim v_loch As New RechteckGSys 'v_modulSpalten(i-1) Maxx
                                    v_loch.PunktA = New PunktGSys(v_loch1_MinXY.X, v_loch1_MinXY.Y) : v_loch.PunktB = New PunktGSys(v_loch2_MinXY.X, v_loch2_MaxXY.Y)
                                    v_loch.PunktC = New PunktGSys(v_loch2_MaxXY.X, v_loch2_MaxXY.Y) : v_loch.PunktD = New PunktGSys(v_loch1_MaxXY.X, v_loch1_MinXY.Y)

                                    Me.listeLoecher.RemoveAt(j)
                                    Me.listeLoecher(i) = v_loch
                                    v_bearbeitet = True
                                End If
                                If v_loch1_MinXY.Y - v_loch2_MaxXY.Y <= p_toleranzVertikal_mm AndAlso v_loch1_MinXY.Y - v_loch2_MaxXY.Y >= 0 AndAlso _
                                    v_loch2_MinXY.X >= v_loch1_MinXY.X AndAlso v_loch2_MaxXY.X <= v_loch1_MaxXY.X Then

                                    Dim v_loch As New RechteckGSys 'v_modulSpalten(i-1) Maxx
                                    v_loch.PunktA = New PunktGSys(v_loch2_MinXY.X, v_loch2_MinXY.Y) : v_loch.PunktB = New PunktGSys(v_loch1_MinXY.X, v_loch1_MaxXY.Y)
                                    v_loch.PunktC = New PunktGSys(v_loch1_MaxXY.X, v_loch1_MaxXY.Y) : v_loch.PunktD = New PunktGSys(v_loch2_MaxXY.X, v_loch2_MinXY.Y)

                                    Me.listeLoecher.RemoveAt(j)
                                    Me.listeLoecher(i) = v_loch
                                    v_bearbeitet = True
                                End If
                            End If
                        End If

                        ' After a merge, the list has changed under the j loop. Setting i to −1
                        ' makes the increment below restart the sweep at 0 with fresh bounds.
                        If v_bearbeitet Then
                            i = -1
                            Exit For
                        End If
                    Next
                    i += 1
                End While
                ' The inner loop can only end after a sweep in which its last i merged nothing, so
                ' the outer loop finishes after that sweep.
                If Not v_bearbeitet Then
                    v_done = True
                End If
            End While
            v_done = False
        End Sub
        ''' <summary>
        ''' Converts the field box to a rectangle with corners in the order A bottom-left, B
        ''' top-left, C top-right, D bottom-right. The corner points are new objects, so changing
        ''' the rectangle does not move the field.
        ''' </summary>
        Public Function toRechteckGSys() As RechteckGSys
            Dim v_rechteck As RechteckGSys = New RechteckGSys
            v_rechteck.PunktA = New PunktGSys(Me.MinPoint_mm) : v_rechteck.PunktB = New PunktGSys(Me.MinPoint_mm.X, Me.MaxPoint_mm.Y)
            v_rechteck.PunktC = New PunktGSys(Me.MaxPoint_mm) : v_rechteck.PunktD = New PunktGSys(Me.MaxPoint_mm.X, Me.MinPoint_mm.Y)
            Return v_rechteck
        End Function
        ''' <summary>
        ''' Classifies a hole by the field corner it touches, using exact equality of its boundary
        ''' values with the field box. The checks run in the order top-left, top-right, bottom-left,
        ''' bottom-right, and the first match wins. A hole spanning the full height along the left
        ''' edge is therefore reported as TopLeft, and one touching only an edge's middle gives
        ''' None.
        ''' </summary>
        Public Function istLochAnKanteOderEcke(ByVal pHole As RechteckGSys) As enumAtEdge
            Dim v_minXY As PunktGSys = pHole.getBoundaryPoint(True)
            Dim v_maxXY As PunktGSys = pHole.getBoundaryPoint(False)
            If v_minXY.X = Me.MinPoint_mm.X AndAlso v_maxXY.Y = Me.MaxPoint_mm.Y Then
                Return enumAtEdge.TopLeft
            End If
            If v_maxXY.X = Me.MaxPoint_mm.X AndAlso v_maxXY.Y = Me.MaxPoint_mm.Y Then
                Return enumAtEdge.TopRight
            End If
            If v_minXY.X = Me.MinPoint_mm.X AndAlso v_minXY.Y = Me.MinPoint_mm.Y Then
                Return enumAtEdge.BottomLeft
            End If
            If v_maxXY.X = Me.MaxPoint_mm.X AndAlso v_minXY.Y = Me.MinPoint_mm.Y Then
                Return enumAtEdge.BottomRight
            End If
            Return enumAtEdge.None
        End Function
        ''' <summary>
        ''' Recomputes the box from the modules' own min and max points, replacing both corner
        ''' objects. References to the old corner points held elsewhere therefore keep the old
        ''' values. With no modules the box stays at the inverted sentinels; findeLoecher calls this
        ''' only after its empty check.
        ''' </summary>
        Public Sub setMinMaxPunkte()
            Me.MinPoint_mm = New PunktGSys(Decimal.MaxValue, Decimal.MaxValue)
            Me.MaxPoint_mm = New PunktGSys(Decimal.MinValue, Decimal.MinValue)
            For Each module_pv As PVmodulGSys In Me.ListePVModule
                Me.MinPoint_mm.X = Math.Min(Me.MinPoint_mm.X, module_pv.getMinPoint_mm.X)
                Me.MinPoint_mm.Y = Math.Min(Me.MinPoint_mm.Y, module_pv.getMinPoint_mm.Y)
                Me.MaxPoint_mm.X = Math.Max(Me.MaxPoint_mm.X, module_pv.getMaxPoint_mm.X)
                Me.MaxPoint_mm.Y = Math.Max(Me.MaxPoint_mm.Y, module_pv.getMaxPoint_mm.Y)
            Next
        End Sub
        ''' <summary>
        ''' Splits the field into vertical strips. Modules are first grouped by the exact left X of
        ''' their graphics-path bounds, then sorted by bottom Y within each group. Each group is
        ''' then cut into contiguous fields with buildModulfeldInEinerReihe. A field with at most
        ''' one column is returned as a one-element list holding this field itself. Keys are Single
        ''' values compared exactly, so left edges of 1000.0 and 1000.01 form two columns. Two
        ''' modules with the same bounds X and Y make SortedDictionary.Add throw.
        ''' </summary>
        Public Function getModulSpaltenSortiert(ByVal p_toleranzHorizontal As Decimal, ByVal p_toleranzVertikal As Decimal) As List(Of Modulfeld)
            Dim v_ModulFeldSpalten As List(Of Modulfeld) = New List(Of Modulfeld)
            Dim v_modulSpalten As SortedDictionary(Of Single, SortedDictionary(Of Single, PVmodulGSys)) = New SortedDictionary(Of Single, SortedDictionary(Of Single, PVmodulGSys))

            If Me.AnzahlSpalten <= 1 Then 'nur eine Spalte
                v_ModulFeldSpalten.Add(Me)
            Else
                For Each Modul As PVmodulGSys In Me.ListePVModule
                    ' GetBounds is recomputed on every access, and the Single key it yields
                    ' decides column membership.
                    If v_modulSpalten.ContainsKey(Modul.GetGraphicsPath_mm.GetBounds.X) Then
                        Dim v_DictionaryModul_Spalte = v_modulSpalten.Item(Modul.GetGraphicsPath_mm.GetBounds.X)
                        v_DictionaryModul_Spalte.Add(Modul.GetGraphicsPath_mm.GetBounds.Y, Modul)
                        v_modulSpalten.Item(Modul.GetGraphicsPath_mm.GetBounds.X) = v_DictionaryModul_Spalte
                    Else
                        Dim v_DictModulSpalte As SortedDictionary(Of Single, PVmodulGSys) = New SortedDictionary(Of Single, PVmodulGSys)
                        v_DictModulSpalte.Add(Modul.GetGraphicsPath_mm.GetBounds.Y, Modul)
                        v_modulSpalten.Add(Modul.GetGraphicsPath_mm.GetBounds.X, v_DictModulSpalte)
                    End If
                Next
                For Each spaltenModule As KeyValuePair(Of Single, SortedDictionary(Of Single, PVmodulGSys)) In v_modulSpalten
                    'Neues Modulfeld für Spalte erstellen (es könnten sich mehr als ein spaltig ergeben -> dy kann sich überschneiden)
                    Dim v_ListeSpaltenModule As List(Of PVmodulGSys) = New List(Of PVmodulGSys)
                    'liste mit Modulen in Spalte, bis alle Module in der Liste verwendet wurden
                    For Each spaltenModulSingle As KeyValuePair(Of Single, PVmodulGSys) In spaltenModule.Value
                        v_ListeSpaltenModule.Add(spaltenModulSingle.Value)
                    Next
                    ' Each iteration seeds a new field with the lowest remaining module, which
                    ' buildModulfeldInEinerReihe always accepts. The list therefore shrinks on
                    ' every pass, and the loop ends once all modules of the column are placed in
                    ' some field.
                    While v_ListeSpaltenModule.Count > 0
                        Dim v_ModulFeld As Modulfeld = New Modulfeld
                        v_ModulFeld.buildModulfeldInEinerReihe(v_ListeSpaltenModule, p_toleranzHorizontal, p_toleranzVertikal)

                        v_ModulFeldSpalten.Add(v_ModulFeld)

                        ' If the new field took every remaining module, the column is finished.
                        ' Otherwise the taken modules are removed by matching their bounds.
                        If v_ModulFeld.ListePVModule.Count = v_ListeSpaltenModule.Count Then
                            v_ListeSpaltenModule.Clear()
                        Else
                            Dim v_gefundenesModul As PVmodulGSys = Nothing
                            For Each v_feldModul As PVmodulGSys In v_ModulFeld.ListePVModule
                                For Each v_restModul As PVmodulGSys In v_ListeSpaltenModule
                                    ' RectangleF equality compares position and size by value, so
                                    ' a module is matched by its geometry rather than by
                                    ' reference.
                                    If v_feldModul.GetGraphicsPath_mm.GetBounds = v_restModul.GetGraphicsPath_mm.GetBounds Then
                                        v_gefundenesModul = v_restModul
                                        Exit For
                                    End If
                                Next
                                ' Removal waits until the inner For Each has ended, because
                                ' changing a list during its enumeration raises an exception.
                                If v_gefundenesModul IsNot Nothing Then
                                    v_ListeSpaltenModule.Remove(v_gefundenesModul)
                                    v_gefundenesModul = Nothing
                                End If
                            Next
                        End If
                    End While
                Next
            End If

            getModulSpaltenSortiert = v_ModulFeldSpalten
        End Function
        ''' <summary>
        ''' Row counterpart of getModulSpaltenSortiert. Modules are grouped by the exact bottom Y of
        ''' their bounds, ordered by left X within each row, and each row is cut into contiguous
        ''' segments. The returned list is ordered by ascending Y, and within one Y value by the
        ''' seed's X, which findeLoecher relies on. A field with at most one row returns a list
        ''' containing only this field.
        ''' </summary>
        Public Function getModulReihenSortiert(ByVal p_toleranzHorizontal As Decimal, ByVal p_toleranzVertikal As Decimal) As List(Of Modulfeld)
            Dim v_ModulFeldReihen As List(Of Modulfeld) = New List(Of Modulfeld)
            Dim v_modulReihen As SortedDictionary(Of Single, SortedDictionary(Of Single, PVmodulGSys)) = New SortedDictionary(Of Single, SortedDictionary(Of Single, PVmodulGSys))

            If Me.AnzahlModulreihen <= 1 Then 'nur eine Reihe
                v_ModulFeldReihen.Add(Me)
            Else
                Dim v_reihenKey As Single
                For Each Modul As PVmodulGSys In Me.ListePVModule
                    ' The Single bottom Y of the bounds is the row key. Modules that differ by any
                    ' fraction of a millimetre fall into separate rows.
                    v_reihenKey = Modul.GetGraphicsPath_mm.GetBounds.Y
                    If v_modulReihen.ContainsKey(v_reihenKey) Then
                        Dim v_DictionaryModul_Reihe = v_modulReihen.Item(Modul.GetGraphicsPath_mm.GetBounds.Y)
                        v_DictionaryModul_Reihe.Add(Modul.GetGraphicsPath_mm.GetBounds.X, Modul)
                        v_modulReihen.Item(v_reihenKey) = v_DictionaryModul_Reihe
                    Else
                        Dim v_DictModulReihe As SortedDictionary(Of Single, PVmodulGSys) = New SortedDictionary(Of Single, PVmodulGSys)
                        v_DictModulReihe.Add(Modul.GetGraphicsPath_mm.GetBounds.X, Modul)
                        v_modulReihen.Add(v_reihenKey, v_DictModulReihe)
                    End If
                Next
                For Each reihenModule As KeyValuePair(Of Single, SortedDictionary(Of Single, PVmodulGSys)) In v_modulReihen
                    'Neues Modulfeld für Spalte erstellen (es könnten sich mehr als ein spaltig ergeben -> dy kann sich überschneiden)
                    Dim v_ListeReihenModule As List(Of PVmodulGSys) = New List(Of PVmodulGSys)
                    'liste mit Modulen in Spalte, bis alle Module in der Liste verwendet wurden
                    For Each reihenModulSingle As KeyValuePair(Of Single, PVmodulGSys) In reihenModule.Value
                        v_ListeReihenModule.Add(reihenModulSingle.Value)
                    Next
                    ' The same peel-off loop as in the column split: each pass builds one
                    ' contiguous row segment seeded by the leftmost remaining module and removes
                    ' what it took.
                    While v_ListeReihenModule.Count > 0
                        Dim v_ModulFeld As Modulfeld = New Modulfeld
                        v_ModulFeld.buildModulfeldInEinerReihe(v_ListeReihenModule, p_toleranzHorizontal, p_toleranzVertikal)

                        v_ModulFeldReihen.Add(v_ModulFeld)

                        If v_ModulFeld.ListePVModule.Count = v_ListeReihenModule.Count Then
                            v_ListeReihenModule.Clear()
                        Else
                            Dim v_gefundenesModul As PVmodulGSys = Nothing
                            For Each v_feldModul As PVmodulGSys In v_ModulFeld.ListePVModule
                                For Each v_restModul As PVmodulGSys In v_ListeReihenModule
                                    If v_feldModul.GetGraphicsPath_mm.GetBounds = v_restModul.GetGraphicsPath_mm.GetBounds Then
                                        v_gefundenesModul = v_restModul
                                        Exit For
                                    End If
                                Next
                                If v_gefundenesModul IsNot Nothing Then
                                    v_ListeReihenModule.Remove(v_gefundenesModul)
                                    v_gefundenesModul = Nothing
                                End If
                            Next
                        End If
                    End While
                Next
            End If

            getModulReihenSortiert = v_ModulFeldReihen
        End Function
        ''' <summary>
        ''' Returns the modules in a nested dictionary, outer key the bounds' bottom Y and inner key
        ''' the bounds' left X, both ascending. Rows are not cut into segments here. Two modules
        ''' with the same bounds position make the inner Add throw.
        ''' </summary>
        Public Function getModulInReihenSortiert(ByVal p_toleranzHorizontal As Decimal, ByVal p_toleranzVertikal As Decimal) As SortedDictionary(Of Single, SortedDictionary(Of Single, PVmodulGSys))
            Dim v_DictDictReihenSpalten As SortedDictionary(Of Single, SortedDictionary(Of Single, PVmodulGSys)) = New SortedDictionary(Of Single, SortedDictionary(Of Single, PVmodulGSys))
            For Each module_pv As PVmodulGSys In Me.ListePVModule
                'exist the Spalte in dictionary?

                If v_DictDictReihenSpalten.ContainsKey(module_pv.GetGraphicsPath_mm.GetBounds.Y) Then 'Reihe exists in dictionary -> find column
                    Dim v_DictSpaltenModule As SortedDictionary(Of Single, PVmodulGSys) = v_DictDictReihenSpalten.Item(module_pv.GetGraphicsPath_mm.GetBounds.Y)
                    v_DictSpaltenModule.Add(module_pv.GetGraphicsPath_mm.GetBounds.X, module_pv)
                    v_DictDictReihenSpalten.Item(module_pv.GetGraphicsPath_mm.GetBounds.Y) = v_DictSpaltenModule
                Else 'Reihe does not exist in dictionary -> add reihe and spalte
                    Dim v_DictSpaltenModule As SortedDictionary(Of Single, PVmodulGSys) = New SortedDictionary(Of Single, PVmodulGSys)
                    v_DictSpaltenModule.Add(module_pv.GetGraphicsPath_mm.GetBounds.X, module_pv)
                    v_DictDictReihenSpalten.Add(module_pv.GetGraphicsPath_mm.GetBounds.Y, v_DictSpaltenModule)
                End If
            Next
            getModulInReihenSortiert = v_DictDictReihenSpalten
        End Function
        ''' <summary>
        ''' Builds a closed rectangle path around the field box, widened on each side by the clamp
        ''' distances. Example: a box (0,0)-(5000,3400) with horizontal 20 and vertical 30 gives
        ''' (−20,−30)-(5020,3430). Coordinates are converted from Decimal to Single, so very large
        ''' values lose precision.
        ''' </summary>
        Public Function GetGraphicsPath_mm(ByVal p_vertikalerKlemmabstand As Decimal, ByVal p_horizontalerKlemmabstand As Decimal) As GraphicsPath
            Dim v_graphicpath As New GraphicsPath(FillMode.Winding)

            'MinY
            Dim v_points As List(Of System.Drawing.PointF) = New List(Of System.Drawing.PointF)
            ' Points go bottom-left, top-left, top-right, bottom-right, the same order
            ' toRechteckGSys uses.
            v_points.Add(New System.Drawing.PointF(CType((Me.MinPoint_mm.X - p_horizontalerKlemmabstand), Single), CType((Me.m_MinPoint_mm.Y - p_vertikalerKlemmabstand), Single)))
            v_points.Add(New System.Drawing.PointF(CType((Me.MinPoint_mm.X - p_horizontalerKlemmabstand), Single), CType((Me.m_MaxPoint_mm.Y + p_vertikalerKlemmabstand), Single)))
            v_points.Add(New System.Drawing.PointF(CType((Me.MaxPoint_mm.X + p_horizontalerKlemmabstand), Single), CType((Me.m_MaxPoint_mm.Y + p_vertikalerKlemmabstand), Single)))
            v_points.Add(New System.Drawing.PointF(CType((Me.MaxPoint_mm.X + p_horizontalerKlemmabstand), Single), CType((Me.m_MinPoint_mm.Y - p_vertikalerKlemmabstand), Single)))
            v_graphicpath.AddPolygon(v_points.ToArray)
            v_graphicpath.AddPolygon(v_points.ToArray)
            Return v_graphicpath
        End Function
    End Class
End Namespace
