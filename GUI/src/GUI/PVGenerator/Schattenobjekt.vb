Imports Galnelio.Verschattung

Namespace GUI.PVGenerator

    ''' <summary>
    ''' An obstacle of the roof drawing as GalnelioVerschattung's shadow object: the upright body over the
    ''' obstacle's outline on the roof, as high as the obstacle stands above the roof.
    ''' </summary>
    Public Class Schattenobjekt
        Inherits IShady

        Private ReadOnly m_Dachobjekt As Galnelio.Dachzeichnung.Data.Dachobjekt
        Private ReadOnly m_Hoehe_m As Decimal

        Public Sub New(ByVal p_Dachobjekt As Galnelio.Dachzeichnung.Data.Dachobjekt, ByVal p_Hoehe_m As Decimal)
            m_Dachobjekt = p_Dachobjekt
            m_Hoehe_m = p_Hoehe_m
        End Sub

        Public Overrides Function getShadyID() As String
            Return CStr(m_Dachobjekt.ID)
        End Function

        ''' <summary>
        ''' The corners of the obstacle's outline, in metres from the roof's lower left corner, at
        ''' its height above the roof, clockwise from its first corner. An upright obstacle stands
        ''' the same on any roof, so the roof's measures do not enter.
        ''' </summary>
        Public Overrides Function getPoints3DClockwise_m(ByVal p_HauptDachFirstHoehe_m As Double, ByVal p_HauptDachBreite_m As Double, ByVal p_HauptDachTiefe_m As Double, ByVal p_Neigung_bogenmass As Double) As Point3D()
            Dim ecken As List(Of PointF) = m_Dachobjekt.ListeEckpunkteVonLinksUnten_m.ToList()
            ' The outline ends on its first corner again.
            If ecken.Count > 1 AndAlso ecken(0) = ecken(ecken.Count - 1) Then ecken.RemoveAt(ecken.Count - 1)
            Dim flaeche As Double = 0
            For i As Integer = 0 To ecken.Count - 1
                Dim naechste As PointF = ecken((i + 1) Mod ecken.Count)
                flaeche += ecken(i).X * naechste.Y - naechste.X * ecken(i).Y
            Next
            Dim punkte As Point3D() = ecken.Select(Function(p) New Point3D(CDec(p.X), CDec(p.Y), m_Hoehe_m)).ToArray()
            ' With y upwards a positive area runs anticlockwise; reversed, it keeps its first corner.
            If flaeche > 0 Then Array.Reverse(punkte, 1, punkte.Length - 1)
            Return punkte
        End Function

    End Class

End Namespace
