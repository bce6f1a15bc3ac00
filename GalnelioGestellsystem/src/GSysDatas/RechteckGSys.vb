Imports System.Xml
Imports System.Xml.Serialization
Imports System.Collections.Generic
Imports System.Drawing
Imports Galnelio.Gestellsystem.GSysMath
Imports Galnelio.Gestellsystem.GSysDatas
Imports System.Drawing.Drawing2D

Namespace GSysDatas
Partial Public Class RechteckGSys
    Inherits GrafikElementGSys

    ''' <summary>
    ''' Returning Nothing is the IXmlSerializable convention when no schema is supplied.
    ''' </summary>
    Public Overrides Function GetSchema() As System.Xml.Schema.XmlSchema
        Return Nothing
    End Function

    Public Overrides Sub ReadXml(ByVal reader As XmlReader)
        Try
            ' An empty element has no end tag, so it is consumed whole and the properties keep
            ' their current values.
            If reader.IsEmptyElement Then
                reader.ReadElementString()
                Return
            End If

            reader.MoveToContent()
            Dim elementName As String = reader.LocalName

            reader.ReadStartElement(elementName)

            ' The loop runs until the end tag of the element it started on. Children may come in
            ' any order, and absent ones keep their current value.
            While Not (reader.LocalName = elementName And reader.NodeType = XmlNodeType.EndElement)

                If reader.NodeType = XmlNodeType.Element Then
                    Select Case reader.LocalName
                        Case "PunktA"
                            PunktA = New PunktGSys
                            PunktA.ReadXml(reader)
                        Case "PunktB"
                            PunktB = New PunktGSys
                            PunktB.ReadXml(reader)
                        Case "PunktC"
                            PunktC = New PunktGSys
                            PunktC.ReadXml(reader)
                        Case "PunktD"
                            PunktD = New PunktGSys
                            PunktD.ReadXml(reader)
                        Case "Hacken_pro_qm"
                            Hacken_pro_qm = Helper.XML.XMLStringToDecimal(reader.ReadElementString(), 0)
                        Case Else 'ignoriere das
                            ' Read steps into an unknown element rather than skipping it, so its
                            ' children pass through this same loop.
                            reader.Read()
                    End Select
                Else
                    ' At the end of input the method returns without reading an end tag.
                    If Not reader.Read() Then Return
                End If
            End While
            ' The closing tag is consumed so the reader stands after this element.
            reader.ReadEndElement()

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The enclosing element is written by the caller, so only the children are written here. A
    ''' corner that is Nothing is left out.
    ''' </summary>
    Public Overrides Sub WriteXml(ByVal writer As XmlWriter)
        If PunktA IsNot Nothing Then
            writer.WriteStartElement("PunktA")
            PunktA.WriteXml(writer)
            writer.WriteEndElement()
        End If

        If PunktB IsNot Nothing Then
            writer.WriteStartElement("PunktB")
            PunktB.WriteXml(writer)
            writer.WriteEndElement()
        End If

        If PunktC IsNot Nothing Then
            writer.WriteStartElement("PunktC")
            PunktC.WriteXml(writer)
            writer.WriteEndElement()
        End If

        If PunktD IsNot Nothing Then
            writer.WriteStartElement("PunktD")
            PunktD.WriteXml(writer)
            writer.WriteEndElement()
        End If

        ' XmlConvert writes culture-invariant text, independent of the current locale. The element
        ' names must match the Case labels in ReadXml.
        writer.WriteElementString("Hacken_pro_qm", XmlConvert.ToString(Hacken_pro_qm))
    End Sub


    ' Höhe des Rechtecks (Y-Ausdehnung)
    Public ReadOnly Property Height() As Decimal
        Get
            ' The value comes from the bounds of the polygon, so for a rotated rectangle it is the
            ' bounding-box extent, not a side length. A unit square turned by 45° gives about
            ' 1.414. Coordinates pass through Single, so Decimal precision is lost.
            Using myGraphicsPath As GraphicsPath = GetGraphicsPath_mm()
                If myGraphicsPath Is Nothing Then Return 0
                Return New Decimal(myGraphicsPath.GetBounds.Height)
            End Using
        End Get
    End Property


    ' Breite des Rechtecks (X-Ausdehnung)
    Public ReadOnly Property Width() As Decimal
        Get
            ' The same bounding-box rule as Height applies, along X.
            Using myGraphicsPath As GraphicsPath = GetGraphicsPath_mm()
                If myGraphicsPath Is Nothing Then Return 0
                Return New Decimal(myGraphicsPath.GetBounds.Width)
            End Using
        End Get
    End Property

    Public Sub New()
        PunktA = New PunktGSys
        PunktB = New PunktGSys
        PunktC = New PunktGSys
        PunktD = New PunktGSys
        Hacken_pro_qm = 0
    End Sub


    Public Sub New(ByVal p_PunktA As PunktGSys, ByVal p_PunktB As PunktGSys, ByVal p_PunktC As PunktGSys, ByVal p_PunktD As PunktGSys, ByVal p_Hacken_pro_qm As Decimal)
        Me.New()
        ' Points are stored as passed, so the caller's objects become this rectangle's corners and
        ' replace the defaults from Me.New().
        PunktA = p_PunktA
        PunktB = p_PunktB
        PunktC = p_PunktC
        PunktD = p_PunktD
        Hacken_pro_qm = p_Hacken_pro_qm
    End Sub

    ' generates a new copy of this object and returns this as a reference.
    Public Function Copy() As RechteckGSys
        Dim myCopy As New RechteckGSys
        ' Corners are duplicated, so the copy owns its own PunktGSys objects. Changing a point's
        ' coordinates affects only one rectangle.
        myCopy.PunktA = If(PunktA IsNot Nothing, PunktA.Copy, Nothing)
        myCopy.PunktB = If(PunktB IsNot Nothing, PunktB.Copy, Nothing)
        myCopy.PunktC = If(PunktC IsNot Nothing, PunktC.Copy, Nothing)
        myCopy.PunktD = If(PunktD IsNot Nothing, PunktD.Copy, Nothing)
        myCopy.Hacken_pro_qm = Hacken_pro_qm
        Return myCopy
    End Function

    ' Compares the Coordinates of 2 Rectangels and gives back if they are equals.
    Public Shared Function EqualsCoordsOnly(ByVal rect1 As RechteckGSys, ByVal rect2 As RechteckGSys) As Boolean
        ' Check for coordinates
        If PunktGSys.Equals(rect1.PunktA, rect2.PunktA) = False Then Return False
        ' Hacken_pro_qm is ignored, corners are matched by label, and neither argument may be
        ' Nothing.
        If PunktGSys.Equals(rect1.PunktB, rect2.PunktB) = False Then Return False
        If PunktGSys.Equals(rect1.PunktC, rect2.PunktC) = False Then Return False
        If PunktGSys.Equals(rect1.PunktD, rect2.PunktD) = False Then Return False

        ' Otherwise give back "true"
        Return True
    End Function

    ' checks whether both handed Rectangles are equal or not
    Public Overloads Shared Function Equals(ByVal objA As RechteckGSys, ByVal objB As RechteckGSys) As Boolean
        ' Two Nothing values count as equal and a single Nothing as unequal, so the checks below
        ' always see two objects.
        If objA Is Nothing And objB Is Nothing Then Return True
        If objA IsNot Nothing And objB Is Nothing Then Return False
        If objA Is Nothing And objB IsNot Nothing Then Return False

        ' Corners are compared by label through the PunktGSys operator, so the same shape with its
        ' corners in another order is unequal. Hacken_pro_qm must match as well.
        If objA.PunktA <> objB.PunktA Then Return False
        If objA.PunktB <> objB.PunktB Then Return False
        If objA.PunktC <> objB.PunktC Then Return False
        If objA.PunktD <> objB.PunktD Then Return False
        If objA.Hacken_pro_qm <> objB.Hacken_pro_qm Then Return False

        Return True
    End Function

    ' checks whether this instance of a Rectangle <> p_objB or not
    ' result = true if equal, false if not equal
    ' --> is the same as the shared function Equals
    Public Overloads Shared Operator =(ByVal objA As RechteckGSys, ByVal objB As RechteckGSys) As Boolean
        If Equals(objA, objB) = True Then Return True Else Return False
    End Operator

    ' checks whether this instance of a Rectangle <> p_objB or not
    ' result = true if not equal, false if equal
    ' --> is the opposite of the shared function Equals
    Public Overloads Shared Operator <>(ByVal objA As RechteckGSys, ByVal objB As RechteckGSys) As Boolean
        If Equals(objA, objB) = True Then Return False Else Return True
    End Operator



    ' Sorts the Points of the Rectangle counter clockwise starting bottomleft
    Public Sub sortPointsCounterClockwiseStartingBottomLeft()
        Dim listOfPoints As New List(Of PunktGSys) From {PunktA, PunktB, PunktC, PunktD}
        Dim maxX As Decimal, maxY As Decimal, minX As Decimal, minY As Decimal
        minX = listOfPoints.Item(0).X
        minY = listOfPoints.Item(0).Y
        maxX = minX
        maxY = minY

        ' The loop leaves the largest X and Y in minX and minY, and the smallest in maxX and maxY.
        ' The corners below are built from those.
        For index = 1 To listOfPoints.Count - 1
            If listOfPoints(index).X > minX Then minX = listOfPoints(index).X
            If listOfPoints(index).Y > minY Then minY = listOfPoints(index).Y
            If listOfPoints(index).X < maxX Then maxX = listOfPoints(index).X
            If listOfPoints(index).Y < maxY Then maxY = listOfPoints(index).Y
        Next
        ' The corners become new points of the axis-aligned bounding box, so a rotated rectangle
        ' turns into its bounding box. For (0,0),(4,0),(4,2),(0,2) in any order this gives
        ' A=(0,0), B=(4,0), C=(4,2), D=(0,2).
        PunktA = New PunktGSys(maxX, maxY)
        PunktB = New PunktGSys(minX, maxY)
        PunktC = New PunktGSys(minX, minY)
        PunktD = New PunktGSys(maxX, minY)
    End Sub



    ' Sorts the Points of the Rectangle Clockwise starting bottom left
    Public Sub sortPointsClockwiseStartingBottomLeft()
        Dim listOfPoints As New List(Of PunktGSys) From {PunktA, PunktB, PunktC, PunktD}
        Dim maxX As Decimal, maxY As Decimal, minX As Decimal, minY As Decimal
        minX = listOfPoints.Item(0).X
        minY = listOfPoints.Item(0).Y
        maxX = minX
        maxY = minY

        For index = 1 To listOfPoints.Count - 1
            If listOfPoints(index).X > minX Then minX = listOfPoints(index).X
            If listOfPoints(index).Y > minY Then minY = listOfPoints(index).Y
            If listOfPoints(index).X < maxX Then maxX = listOfPoints(index).X
            If listOfPoints(index).Y < maxY Then maxY = listOfPoints(index).Y
        Next
        ' The bounds are the same as in the counterclockwise sort, and only B and D trade places:
        ' A=(0,0), B=(0,2), C=(4,2), D=(4,0).
        PunktA = New PunktGSys(maxX, maxY)
        PunktB = New PunktGSys(maxX, minY)
        PunktC = New PunktGSys(minX, minY)
        PunktD = New PunktGSys(minX, maxY)
    End Sub

    ' sorts the Points of a Rectangel in rightorder PunktA - PunktD
    ' PunktA = LoLe
    ' PunktB = LoRe
    ' PunktC = UpRe
    ' PunktD = UpLe
    Public Sub sortPoints()
        ' create a new list of points and add the corner points of the rectangle to it
        Dim myPunktList As New List(Of PunktGSys)
        myPunktList.Add(PunktA)
        myPunktList.Add(PunktB)
        myPunktList.Add(PunktC)
        myPunktList.Add(PunktD)

        ' create a sorteddictionary to order the points by their ascending x and Y values
        Dim SortedPointDictionary As New SortedDictionary(Of Decimal, SortedDictionary(Of Decimal, PunktGSys))

        ' combine the PunktList in the sorteddictionary
        For Each myPunkt As PunktGSys In myPunktList
            ' add a new SortedDictionary of PunktGSys to the SortedDictionary if not already
            ' existent. The Keys are the Y-values of the PunktGSys
            If SortedPointDictionary.ContainsKey(myPunkt.Y) = False Then
                ' Points are grouped by Y, then by X. Two corners with the same X and Y make the
                ' inner Add throw an ArgumentException.
                SortedPointDictionary.Add(myPunkt.Y, New SortedDictionary(Of Decimal, PunktGSys))
            End If

            ' add the Point to the sorted list of points with the same Y-value
            SortedPointDictionary(myPunkt.Y).Add(myPunkt.X, myPunkt)
        Next

        ' clear the PunktList and rearrange the Punktlist from top to down, left to right
        myPunktList.Clear()
        ' Walking the keys yields ascending Y, then ascending X within each Y. For
        ' (0,0),(4,0),(0,2),(4,2) the list keeps exactly that order.
        For Each myY As Decimal In SortedPointDictionary.Keys
            For Each myX As Decimal In SortedPointDictionary(myY).Keys
                myPunktList.Add(SortedPointDictionary(myY)(myX))
            Next
        Next

        ' aktualisiere PunktA 
        PunktA = myPunktList(0)
        ' Indices 3 and 2 are swapped so that A-B-C-D runs around the outline instead of
        ' zigzagging. The lower-left, lower-right, upper-right, upper-left labels hold only when
        ' each Y is shared by two corners. With four different Y values the order follows Y alone.
        PunktB = myPunktList(1)
        PunktC = myPunktList(3)
        PunktD = myPunktList(2)
    End Sub

    ' checks whether the Point is contained inside the viereck or not
    Public Overrides Function enthaeltPunkt(p_Punkt As PunktGSys) As Boolean
        ' Each value is the cross product (B−A)×(P−A) for one edge, so its sign tells which side
        ' of that edge the point lies on. With A(0,0), B(4,0) and P(1,1) it is 4·1 − 0·1 = 4.
        ' Accepting all-positive or all-negative allows either winding, but the corners must run
        ' around the outline.
        Dim myResultAB As Decimal = (PunktA.X * PunktB.Y) - (PunktA.Y * PunktB.X) - (PunktA.X * p_Punkt.Y) + (PunktA.Y * p_Punkt.X) + (PunktB.X * p_Punkt.Y) - (PunktB.Y * p_Punkt.X)
        Dim myResultBC As Decimal = (PunktB.X * PunktC.Y) - (PunktB.Y * PunktC.X) - (PunktB.X * p_Punkt.Y) + (PunktB.Y * p_Punkt.X) + (PunktC.X * p_Punkt.Y) - (PunktC.Y * p_Punkt.X)
        Dim myResultCD As Decimal = (PunktC.X * PunktD.Y) - (PunktC.Y * PunktD.X) - (PunktC.X * p_Punkt.Y) + (PunktC.Y * p_Punkt.X) + (PunktD.X * p_Punkt.Y) - (PunktD.Y * p_Punkt.X)
        Dim myResultDA As Decimal = (PunktD.X * PunktA.Y) - (PunktD.Y * PunktA.X) - (PunktD.X * p_Punkt.Y) + (PunktD.Y * p_Punkt.X) + (PunktA.X * p_Punkt.Y) - (PunktA.Y * p_Punkt.X)

        ' überprüfen, ob der Punkt im Rechteck liegt
        If myResultAB > 0 AndAlso myResultBC > 0 AndAlso myResultCD > 0 AndAlso myResultDA > 0 Then
            Return True
        ElseIf myResultAB < 0 AndAlso myResultBC < 0 AndAlso myResultCD < 0 AndAlso myResultDA < 0 Then
            Return True
        Else ' überprüfen, ob der Punkt auf einer Linie des Rechtecks liegt. Wenn ja gebe true zurück, ansonsten false
            ' Any value of exactly zero lands here, so a point on the outline is decided only by
            ' CheckIfOnLine.
            Dim myLine As New Line(PunktA, PunktB)
            If myLine.CheckIfOnLine(p_Punkt) = True Then Return True

            myLine = New Line(PunktB, PunktC)
            If myLine.CheckIfOnLine(p_Punkt) = True Then Return True

            myLine = New Line(PunktC, PunktD)
            If myLine.CheckIfOnLine(p_Punkt) = True Then Return True

            myLine = New Line(PunktD, PunktA)
            If myLine.CheckIfOnLine(p_Punkt) = True Then Return True

            Return False
        End If
    End Function

    ' berechnet die Fläche des Rechtecks
    Public Overrides Function getFlaeche_qm() As Decimal
        ' The rectangle is split along diagonal B–D into triangles ABD and BCD, which requires the
        ' corners in boundary order.
        Dim myDreieck1 As New DreieckGSys(PunktA, PunktB, PunktD, 0)
        Dim myDreieck2 As New DreieckGSys(PunktB, PunktC, PunktD, 0)

        Return myDreieck1.getFlaeche_qm + myDreieck2.getFlaeche_qm
    End Function


    Public Overrides Function getAnzahlEcken() As Integer
        Return 4
    End Function

    Public Overrides Function getSchwerpunkt() As PunktGSys
        ' The diagonals AC and BD meet at the centre of any parallelogram, so this also requires
        ' the corners in boundary order.
        Dim myLine1 As New Line(PunktA, PunktC)
        Dim myLine2 As New Line(PunktB, PunktD)

        Return myLine1.getSchnittpunkt(myLine2)
    End Function


    ''' --------------------------------------------------------------------
    ''' <summary>
    ''' berechnet die Schnittfläche zwischen diesem und einem zweiten Rechteck
    ''' </summary>
    ''' <param name="p_Rechteck"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getSchnittflaeche(p_Rechteck As RechteckGSys) As GrafikElementGSys
        ' Linien des zweiten Rechtecks bestimmen
        Dim myLineAB As New Line(p_Rechteck.PunktA, p_Rechteck.PunktB)
        Dim myLineBC As New Line(p_Rechteck.PunktB, p_Rechteck.PunktC)
        Dim myLineCD As New Line(p_Rechteck.PunktC, p_Rechteck.PunktD)
        Dim myLineDA As New Line(p_Rechteck.PunktD, p_Rechteck.PunktA)

        ' Linien dieses Rechtecks bestimmen Rechtecks bestimmen
        Dim myCmpLineAB As New Line(PunktA, PunktB)
        Dim myCmpLineBC As New Line(PunktB, PunktC)
        Dim myCmpLineCD As New Line(PunktC, PunktD)
        Dim myCmpLineDA As New Line(PunktD, PunktA)
        ' Schnittpunkte bestimmen
        Dim mySchnittpunkt As PunktGSys
        Dim myVielEck As New VielEckGSys

        ' Schnittpunkte berechnen
        mySchnittpunkt = New PunktGSys
        mySchnittpunkt = myLineAB.getSchnittpunkt(myCmpLineAB)
        If mySchnittpunkt Is Nothing = False Then myVielEck.PunkteListe.Add(mySchnittpunkt.Copy)
        mySchnittpunkt = myLineAB.getSchnittpunkt(myCmpLineBC)
        If mySchnittpunkt Is Nothing = False Then myVielEck.PunkteListe.Add(mySchnittpunkt.Copy)
        mySchnittpunkt = myLineAB.getSchnittpunkt(myCmpLineCD)
        If mySchnittpunkt Is Nothing = False Then myVielEck.PunkteListe.Add(mySchnittpunkt.Copy)
        mySchnittpunkt = myLineAB.getSchnittpunkt(myCmpLineDA)
        If mySchnittpunkt Is Nothing = False Then myVielEck.PunkteListe.Add(mySchnittpunkt.Copy)
        mySchnittpunkt = myLineBC.getSchnittpunkt(myCmpLineAB)
        If mySchnittpunkt Is Nothing = False Then myVielEck.PunkteListe.Add(mySchnittpunkt.Copy)
        mySchnittpunkt = myLineBC.getSchnittpunkt(myCmpLineBC)
        If mySchnittpunkt Is Nothing = False Then myVielEck.PunkteListe.Add(mySchnittpunkt.Copy)
        mySchnittpunkt = myLineBC.getSchnittpunkt(myCmpLineCD)
        If mySchnittpunkt Is Nothing = False Then myVielEck.PunkteListe.Add(mySchnittpunkt.Copy)
        mySchnittpunkt = myLineBC.getSchnittpunkt(myCmpLineDA)
        If mySchnittpunkt Is Nothing = False Then myVielEck.PunkteListe.Add(mySchnittpunkt.Copy)
        mySchnittpunkt = myLineCD.getSchnittpunkt(myCmpLineAB)
        If mySchnittpunkt Is Nothing = False Then myVielEck.PunkteListe.Add(mySchnittpunkt.Copy)
        mySchnittpunkt = myLineCD.getSchnittpunkt(myCmpLineBC)
        If mySchnittpunkt Is Nothing = False Then myVielEck.PunkteListe.Add(mySchnittpunkt.Copy)
        mySchnittpunkt = myLineCD.getSchnittpunkt(myCmpLineCD)
        If mySchnittpunkt Is Nothing = False Then myVielEck.PunkteListe.Add(mySchnittpunkt.Copy)
        mySchnittpunkt = myLineCD.getSchnittpunkt(myCmpLineDA)
        If mySchnittpunkt Is Nothing = False Then myVielEck.PunkteListe.Add(mySchnittpunkt.Copy)
        mySchnittpunkt = myLineDA.getSchnittpunkt(myCmpLineAB)
        If mySchnittpunkt Is Nothing = False Then myVielEck.PunkteListe.Add(mySchnittpunkt.Copy)
        mySchnittpunkt = myLineDA.getSchnittpunkt(myCmpLineBC)
        If mySchnittpunkt Is Nothing = False Then myVielEck.PunkteListe.Add(mySchnittpunkt.Copy)
        mySchnittpunkt = myLineDA.getSchnittpunkt(myCmpLineCD)
        If mySchnittpunkt Is Nothing = False Then myVielEck.PunkteListe.Add(mySchnittpunkt.Copy)
        mySchnittpunkt = myLineDA.getSchnittpunkt(myCmpLineDA)
        If mySchnittpunkt Is Nothing = False Then myVielEck.PunkteListe.Add(mySchnittpunkt.Copy)

        ' Punkte löschen, die doppelt auftauchen
        myVielEck.deleteDoppeltePunkte()

        ' Where two edges meet, a crossing is found once for each edge pair, so duplicates are
        ' removed before counting. Exactly four distinct points are taken as the overlap
        ' rectangle, with Hacken_pro_qm set to 0.
        If myVielEck.PunkteListe.Count = 4 Then
            ' Punkte ordnen
            myVielEck.PunkteImUhrzeigerSinnOrdnen(True)

            ' Rechteck zuweisen
            Return New RechteckGSys(myVielEck.PunkteListe.Item(0), myVielEck.PunkteListe.Item(1), myVielEck.PunkteListe.Item(2), myVielEck.PunkteListe.Item(3), 0)
        Else

            ' No crossing, or a single touching point, gives no overlap.
            If myVielEck.PunkteListe.Count = 0 Then Return Nothing
            If myVielEck.PunkteListe.Count = 1 Then Return Nothing

            ' wenn nicht 4 Punkte herauskommen, dann die Rechteckpunkte in eine Liste schreiben, welche innerhalb des jeweils anderen Rechtecks liegen
            ' Dann erneut Schnittpunkte berechnen

            ' myCmpLine, welche in p_Linie liegen, nur aufnehmen, falls noch nicht vorhanden
            ' myCmpLineA
            If p_Rechteck.enthaeltPunkt(PunktA) = True Then
                ' Corners of each rectangle that lie inside or on the outline of the other
                ' complete the overlap. This covers the case where a corner pokes into the other
                ' rectangle and only two edge crossings exist.
                myVielEck.PunkteListe.Add(PunktA)
            End If

            ' myCmpLineB
            If p_Rechteck.enthaeltPunkt(PunktB) = True Then
                myVielEck.PunkteListe.Add(PunktB)
            End If

            ' myCmpLineC
            If p_Rechteck.enthaeltPunkt(PunktC) = True Then
                myVielEck.PunkteListe.Add(PunktC)
            End If

            ' myCmpLineD
            If p_Rechteck.enthaeltPunkt(PunktD) = True Then
                myVielEck.PunkteListe.Add(PunktD)
            End If

            ' p_Rechtecklinien, welche in diesem Rechteck liegen, nur aufnehmen, falls noch nicht vorhanden
            ' myCmpLineA
            If Me.enthaeltPunkt(p_Rechteck.PunktA) = True Then
                myVielEck.PunkteListe.Add(p_Rechteck.PunktA)
            End If

            ' myCmpLineB
            If Me.enthaeltPunkt(p_Rechteck.PunktB) = True Then
                myVielEck.PunkteListe.Add(p_Rechteck.PunktB)
            End If

            ' myCmpLineC
            If Me.enthaeltPunkt(p_Rechteck.PunktC) = True Then
                myVielEck.PunkteListe.Add(p_Rechteck.PunktC)
            End If

            ' myCmpLineD
            If Me.enthaeltPunkt(p_Rechteck.PunktD) = True Then
                myVielEck.PunkteListe.Add(p_Rechteck.PunktD)
            End If
            ' Corners already found as crossings appear a second time here, so duplicates are
            ' removed again.
            myVielEck.deleteDoppeltePunkte()

            If myVielEck.PunkteListe.Count = 4 Then
                ' Punkte ordnen
                myVielEck.PunkteImUhrzeigerSinnOrdnen(True)

                ' Rechteck zuweisen
                Return New RechteckGSys(myVielEck.PunkteListe.Item(0), myVielEck.PunkteListe.Item(1), myVielEck.PunkteListe.Item(2), myVielEck.PunkteListe.Item(3), 0)
            End If
        End If

        ' Any other count, such as three points, returns Nothing. The result is therefore either a
        ' RechteckGSys or Nothing.
        Return Nothing
    End Function


    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' gibt den Punkt zurück mit den Minimalen bzw. Maximalen Werten des Reckteckes
    ''' </summary>
    ''' <param name="p_min">= True wenn der minimale Grenzpunkt zurückgegeben wird</param>
    ''' <returns>Punkt mit den minimalen bzw. maximalen Werten</returns>
    ''' <remarks></remarks>
    Public Function getBoundaryPoint(ByVal p_min As Boolean) As PunktGSys
        Dim myList As New List(Of PunktGSys)
        myList.Add(PunktA)
        myList.Add(PunktB)
        myList.Add(PunktC)
        myList.Add(PunktD)
        ' Seeding with the opposite extremes lets the first corner replace all four values. X and
        ' Y are taken independently, so the result need not be a corner: (1,3),(5,1),(7,4),(3,6)
        ' give min (1,1) and max (7,6).
        Dim maxX As Decimal = Decimal.MinValue, minX As Decimal = Decimal.MaxValue
        Dim maxY As Decimal = Decimal.MinValue, minY As Decimal = Decimal.MaxValue

        ' suche nach den min bzw max Werten für X und Y
        For Each myPunkt As PunktGSys In myList
            If myPunkt.X < minX Then minX = myPunkt.X
            If myPunkt.Y < minY Then minY = myPunkt.Y
            If myPunkt.X > maxX Then maxX = myPunkt.X
            If myPunkt.Y > maxY Then maxY = myPunkt.Y
        Next

        If p_min = True Then
            Return New PunktGSys(minX, minY)
        Else
            Return New PunktGSys(maxX, maxY)
        End If
    End Function


    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' überprüft, ob das Viereck durch p_Line geschnitten wird
    ''' </summary>
    ''' <param name="p_Line">Linie, welche das Viereck schneidet</param>
    ''' <param name="p_IncludeInside">true, wenn Schnitt auch gültig ist, wenn die Linie innerhalb des Vierecks liegt, false, wenn der Schnitt nur gezählt werden soll, wenn es durch die Linie hindurchgeht</param>
    ''' <returns>true wenn Rechteck von der Linie geschnitten wird, ansonsten false</returns>
    ''' <remarks></remarks>
    Public Function crossedByLine(p_Line As Line, Optional ByVal p_IncludeInside As Boolean = False) As Boolean
        ' Only the bounding box is tested, and only for vertical or horizontal lines. Any sloped
        ' line returns False.
        Dim myminPunkt As PunktGSys = getBoundaryPoint(True)
        Dim mymaxPunkt As PunktGSys = getBoundaryPoint(False)
        mymaxPunkt = New PunktGSys(mymaxPunkt.X, mymaxPunkt.Y)

        ' Vertikallinien überprüfen
        If p_Line.StartPunkt.X = p_Line.EndPunkt.X AndAlso p_Line.StartPunkt.X >= myminPunkt.X AndAlso p_Line.StartPunkt.X <= mymaxPunkt.X Then
            ' überprüfen, ob Punkt innerhalb der Grenzen des vierecks berechnet wird
            If p_Line.StartPunkt.Y <= myminPunkt.Y AndAlso p_Line.EndPunkt.Y >= mymaxPunkt.Y Then
                ' The start is compared with the minimum and the end with the maximum, so the
                ' direction of p_Line matters. A line running from at or below the box to at or
                ' above it counts, with equality at the box edges included.
                Return True
            Else
                ' überprüfen, ob die Linienpunkte oberhalb/unterhalb des Viereckes liegen
                If p_IncludeInside = True Then ' prüfe zusätzlich, ob die Linie angrenzt bzw. innerhalb des Vierecks liegt
                    If p_Line.StartPunkt.Y <= myminPunkt.Y AndAlso p_Line.EndPunkt.Y < mymaxPunkt.Y Then
                        Return True
                    ElseIf p_Line.StartPunkt.Y > myminPunkt.Y AndAlso p_Line.EndPunkt.Y >= mymaxPunkt.Y Then
                        Return True
                    ElseIf p_Line.StartPunkt.Y > myminPunkt.Y AndAlso p_Line.EndPunkt.Y < mymaxPunkt.Y Then
                        Return True
                    End If
                End If
            End If
        End If

        ' Horizontallinien überprüfen
        If p_Line.StartPunkt.Y = p_Line.EndPunkt.Y AndAlso p_Line.StartPunkt.Y >= myminPunkt.Y AndAlso p_Line.StartPunkt.Y <= mymaxPunkt.Y Then
            ' überprüfen, ob der Punkt innerhalb des Vierecks liegt
            If p_Line.StartPunkt.X <= myminPunkt.X AndAlso p_Line.EndPunkt.X >= mymaxPunkt.X Then
                ' The same rule applies along X: the start must be at or left of the box, and the
                ' end at or right of it.
                Return True
            Else
                ' überprüfen, ob die Linienpunkte links/rechts vom Viereck liegen
                If p_IncludeInside = True Then ' prüfe zusätzlich, ob die Linie vom Viereck eingeschlossen ist bzw. angrenzt
                    If p_Line.StartPunkt.X <= myminPunkt.X AndAlso p_Line.EndPunkt.X < mymaxPunkt.X Then
                        Return True
                    ElseIf p_Line.StartPunkt.X > myminPunkt.X AndAlso p_Line.EndPunkt.X >= mymaxPunkt.X Then
                        Return True
                    ElseIf p_Line.StartPunkt.X > myminPunkt.X AndAlso p_Line.EndPunkt.X < mymaxPunkt.X Then
                        Return True
                    End If
                End If
            End If
        End If


        Return False
    End Function

    Public Function toLine() As Line
        Dim myminPunkt As PunktGSys = getBoundaryPoint(True)
        Dim mymaxPunkt As PunktGSys = getBoundaryPoint(False)

        Return Nothing

    End Function

    Public Function GetGraphicsPath_mm(ByVal p_vertikalerOffset As Decimal, ByVal p_horizontalerOffset As Decimal) As GraphicsPath
        Dim myGraphicsPath As GraphicsPath = GetGraphicsPath_mm()
        Dim myBounds As RectangleF = myGraphicsPath.GetBounds
        ' The new rectangle is the bounds shrunk by the offset on each side; note the vertical
        ' offset is the first parameter. Bounds (0,0,100,50) with horizontal 10 and vertical 5
        ' give (10,5,80,40). The result is always axis-aligned, and an offset above half the size
        ' gives a negative width or height.
        Dim myRectangleF As New RectangleF(myBounds.X + CType(p_horizontalerOffset, Single),
                                           myGraphicsPath.GetBounds.Y + CType(p_vertikalerOffset, Single),
                                           myGraphicsPath.GetBounds.Width - CType(p_horizontalerOffset * 2, Single),
                                           myGraphicsPath.GetBounds.Height - CType(p_vertikalerOffset * 2, Single))
        myGraphicsPath.Dispose()

        ' lege einen neuen Grafikpfad an und füge diesem das Rechteck hinzu
        Dim myGraphics As New GraphicsPath
        myGraphics.AddRectangle(myRectangleF)

        ' Rückgabe des Grafikpfads
        Return myGraphics
    End Function

    ''' ---------------------------------------------------------------------------
    ''' <summary>
    ''' erzeugt einen Grafikpfad von diesem Rechteck und gibt dieses zurück
    ''' </summary>
    ''' <returns>GraphicsPath</returns>
    ''' <remarks></remarks>
    Public Function GetGraphicsPath_mm() As GraphicsPath
        ' Corners are added in A-B-C-D order, so they must already run around the outline. Decimal
        ' coordinates are narrowed to Single for drawing.
        Dim myGraphics As New GraphicsPath(FillMode.Winding)
        Dim myPointList As New List(Of Drawing.PointF)
        myPointList.Add(New Drawing.PointF(CType(PunktA.X, Single), CType(PunktA.Y, Single)))
        myPointList.Add(New Drawing.PointF(CType(PunktB.X, Single), CType(PunktB.Y, Single)))
        myPointList.Add(New Drawing.PointF(CType(PunktC.X, Single), CType(PunktC.Y, Single)))
        myPointList.Add(New Drawing.PointF(CType(PunktD.X, Single), CType(PunktD.Y, Single)))

        ' Füge das Rechteck dem GraphicsPath hinzu
        myGraphics.AddPolygon(myPointList.ToArray)

        Return myGraphics
    End Function

    Public Function getListeEckpunkte_mm() As List(Of PunktGSys)
        ' A new list is built on each call, so adding to it leaves the rectangle unchanged. The
        ' points in it are still the rectangle's own objects.
        Dim myPunktListe As New List(Of PunktGSys)
        myPunktListe.Add(PunktA)
        myPunktListe.Add(PunktB)
        myPunktListe.Add(PunktC)
        myPunktListe.Add(PunktD)
        Return myPunktListe
    End Function


End Class
End Namespace
