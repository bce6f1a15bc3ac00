' Flags PV modules that have an edge lying too far from the rails assigned to that module. For
' each module, the corner points are joined into a closed ring of numbered edges. Each edge is
' matched with the module's rails that run parallel to it. The shortest distance from the edge
' midpoint to those rails is then compared with the selected rack system type's max_Kragarm_mm. A
' module with any edge over that limit is added once to ListeModuleFehlerhafterKragarm on the
' shared data object, which this code only appends to.
Imports Galnelio.Gestellsystem.GSysDatas

Namespace FunktionsModule
Public Module ModulfeldFunktionen

    ''' <summary>
    ''' Only edges with at least one parallel rail are checked, so a module whose edges have no
    ''' parallel rail is never flagged.
    ''' </summary>
    Sub bestimmeFehlerhafteModule(ByRef p_GSysData As GSysData)

        For Each pvMG As PVmodulGSys In p_GSysData.ListeAllerPVmodule
            Dim listeAllerLinien As New List(Of UniqueLine)
            listeAllerLinien.AddRange(getLines(pvMG.ListeEckpunkteModul_mm))

            For Each areaEcke As UniqueLine In listeAllerLinien
                ' ParallelRails is Nothing after construction, so it is given a fresh list here
                ' before the filter below reads its Count.
                areaEcke.ParallelRails = New List(Of Line)
                For Each rail As SchienenteilGSys In pvMG.ListeZugehoerigerSchienen
                    Dim railLine = New Line(rail.Startpunkt, rail.Endpunkt)
                    If areaEcke.isParallel(railLine) Then
                        areaEcke.ParallelRails.Add(railLine)
                    End If
                Next
            Next

            Dim listeAllerParallelenLinien As New List(Of UniqueLine)


            For Each areaEcke As UniqueLine In listeAllerLinien
                If areaEcke.ParallelRails.Count = 0 Then Continue For
                listeAllerParallelenLinien.Add(areaEcke)
            Next

            Dim dic_pvM_parallelerLinie_rail_distance As New Dictionary(Of Integer, Dictionary(Of Integer, Decimal))


            For Each parallelLine As UniqueLine In listeAllerParallelenLinien
                ' Edge IDs come from getLines and are unique within one module, so this check only
                ' guards the Add.
                If Not dic_pvM_parallelerLinie_rail_distance.ContainsKey(parallelLine.ID) Then
                    dic_pvM_parallelerLinie_rail_distance.Add(parallelLine.ID, New Dictionary(Of Integer, Decimal))
                End If
                ' Distances are taken only to the rails parallel to this edge.
                For Each rail As SchienenteilGSys In pvMG.ListeZugehoerigerSchienen
                    Dim railLine = New Line(rail.Startpunkt, rail.Endpunkt)
                    If Not parallelLine.isParallel(railLine) Then Continue For
                    ' The distance runs perpendicular from the edge midpoint to the rail line.
                    ' Rail IDs must be distinct within a module, or Add throws.
                    dic_pvM_parallelerLinie_rail_distance(parallelLine.ID).Add(rail.ID, rail.getAbstandVonPunkt_mm(parallelLine.getMidpoint))
                Next
            Next

            Dim kuerzesteAbstaende As New Dictionary(Of Integer, Decimal)

            For Each parallelLine As UniqueLine In listeAllerParallelenLinien
                ' Each entry starts at Decimal.MaxValue and drops to the smallest distance found.
                ' For example, distances of 120 and 300 leave 120.
                kuerzesteAbstaende.Add(parallelLine.ID, Decimal.MaxValue)
                For Each railID As Integer In dic_pvM_parallelerLinie_rail_distance(parallelLine.ID).Keys
                    If dic_pvM_parallelerLinie_rail_distance(parallelLine.ID)(railID) < kuerzesteAbstaende(parallelLine.ID) Then kuerzesteAbstaende(parallelLine.ID) = dic_pvM_parallelerLinie_rail_distance(parallelLine.ID)(railID)
                Next
            Next


            For Each parallelLine As UniqueLine In listeAllerParallelenLinien
                ' With max_Kragarm_mm = 100, a nearest distance of 120 flags the module, while
                ' exactly 100 passes.
                If kuerzesteAbstaende(parallelLine.ID) <= p_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Kragarm_mm Then Continue For
                ' The Contains check keeps a module in the list at most once, even when several of
                ' its edges exceed the limit.
                If p_GSysData.ListeModuleFehlerhafterKragarm.Contains(pvMG) Then Continue For
                p_GSysData.ListeModuleFehlerhafterKragarm.Add(pvMG)
            Next


        Next
    End Sub


    ''' <summary>
    ''' Returns True only when ParallelRails has been set and holds at least one rail line.
    ''' </summary>
    Private Function HasParallelLines(ul As UniqueLine) As Boolean
        If ul.ParallelRails Is Nothing Then Return False
        If ul.ParallelRails.Count = 0 Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Holds one numbered edge of a module outline, its two end points, and the rail lines found
    ''' parallel to it.
    ''' </summary>
    Private Class UniqueLine

        Private mID As Integer

        Public Property ID() As Integer
            Get
                Return Me.mID
            End Get
            Set(ByVal value As Integer)
                Me.mID = value
            End Set
        End Property

        Private mStartpunkt As PunktGSys
        Private mEndpunkt As PunktGSys

        Public Property Startpunkt() As PunktGSys
            Get
                Return Me.mStartpunkt
            End Get
            Set(ByVal value As PunktGSys)
                Me.mStartpunkt = value
            End Set
        End Property

        Public Property Endpunkt() As PunktGSys
            Get
                Return Me.mEndpunkt
            End Get
            Set(ByVal value As PunktGSys)
                Me.mEndpunkt = value
            End Set
        End Property

        Private m_ParallelRails As List(Of Line)

        Public Property ParallelRails() As List(Of Line)
            Get
                Return Me.m_ParallelRails
            End Get
            Set(ByVal value As List(Of Line))
                Me.m_ParallelRails = value
            End Set
        End Property

        ''' <summary>
        ''' The constructors chain from simplest to fullest. The default gives ID 0 and two new
        ''' points, and each richer overload overwrites those values.
        ''' </summary>
        Public Sub New()
            Me.ID = 0
            Me.Startpunkt = New PunktGSys()
            Me.Endpunkt = New PunktGSys()
        End Sub

        Public Sub New(pID As Integer)
            Me.New()
            Me.ID = pID
        End Sub

        Public Sub New(pID As Integer, pStartpunkt As PunktGSys, pEndpunkt As PunktGSys)
            Me.New(pID)
            Me.Startpunkt = pStartpunkt
            Me.Endpunkt = pEndpunkt
        End Sub

        Public Sub New(pUniqueLine As UniqueLine)
            Me.New(pUniqueLine.ID, pUniqueLine.Startpunkt, pUniqueLine.Endpunkt)
        End Sub

        ''' <summary>
        ''' Two vertical lines, or two horizontal ones, count as parallel. A mix of vertical or
        ''' horizontal with any other direction does not. Only once both lines are known to be
        ''' neither vertical nor horizontal are their slopes divided out, which avoids dividing by
        ''' zero.
        ''' </summary>
        Public Function isParallel(line As Line) As Boolean

            If Me.Startpunkt.X = Me.Endpunkt.X AndAlso line.StartPunkt.X = line.EndPunkt.X Then Return True
            If Me.Startpunkt.Y = Me.Endpunkt.Y AndAlso line.StartPunkt.Y = line.EndPunkt.Y Then Return True

            If Me.Startpunkt.X = Me.Endpunkt.X AndAlso line.StartPunkt.X <> line.EndPunkt.X Then Return False
            If Me.Startpunkt.X <> Me.Endpunkt.X AndAlso line.StartPunkt.X = line.EndPunkt.X Then Return False
            If Me.Startpunkt.Y = Me.Endpunkt.Y AndAlso line.StartPunkt.Y <> line.EndPunkt.Y Then Return False
            If Me.Startpunkt.Y <> Me.Endpunkt.Y AndAlso line.StartPunkt.Y = line.EndPunkt.Y Then Return False

            Dim m As Decimal = (Me.Startpunkt.Y - Me.Endpunkt.Y) / (Me.Startpunkt.X - Me.Endpunkt.X)
            Dim mT As Decimal = (line.StartPunkt.Y - line.EndPunkt.Y) / (line.StartPunkt.X - line.EndPunkt.X)

            ' The slopes are compared exactly, with no tolerance. For example, (0,0)-(2,1) and
            ' (0,5)-(4,7) both give 0.5 and so match.
            If m = mT Then Return True
            Return False
        End Function

        Public Function getMidpoint() As PunktGSys
            ' Half the start-minus-end difference is added to the end point. For example, a start
            ' of (4,2) and an end of (0,0) give (2,1).
            Dim midX = (Me.Startpunkt.X - Me.Endpunkt.X) / 2
            Dim midY = (Me.Startpunkt.Y - Me.Endpunkt.Y) / 2
            Return New PunktGSys(Me.Endpunkt.X + midX, Me.Endpunkt.Y + midY)
        End Function

    End Class

    ''' <summary>
    ''' Joins consecutive points into edges numbered from 1 and closes the ring from the last point
    ''' back to the first. Four points give edges 1 to 4, where edge 4 runs from the fourth point
    ''' back to the first.
    ''' </summary>
    Private Function getLines(points As List(Of PunktGSys)) As List(Of UniqueLine)
        Dim lines As New List(Of UniqueLine)
        Dim lineID As Integer = 1

        For i As Integer = 0 To points.Count
            ' At the last point, the closing edge is added and the loop ends, so the loop's upper
            ' bound points.Count is never reached. A single point yields one edge from that point
            ' to itself.
            If i = points.Count - 1 Then
                lines.Add(New UniqueLine(lineID, points(i), points(0)))
                Exit For
            End If
            lines.Add(New UniqueLine(lineID, points(i), points(i + 1)))
            lineID += 1
        Next

        Return lines
    End Function


End Module
End Namespace
