Imports Galnelio.Dachzeichnung

Namespace Zenlalio.Dachzeichnung.Controls

    ''' <summary>
    ''' PV module of a Zenlalio TRICF field, with its roof zone and the supports it rests on.
    ''' </summary>
    Public Class PVModulTRICF
        Inherits Galnelio.Dachzeichnung.Controls.PVModul

        Public Sub New(ByVal p_PositionInCM As PointF, ByVal p_ScaleFactor As Single, ByVal p_RoofElemente As RoofElemente, ByVal p_Groesse_cm As SizeF)
            MyBase.New(p_PositionInCM, p_ScaleFactor, p_RoofElemente, p_Groesse_cm)
        End Sub

        Public Property Bereich As WelroNo.Gestellsystem.Zenlalio.BasisGestellZenlalio.Bereich
        ''' <summary>
        ''' Side the module faces in an east-west field: 0 east, 1 west
        ''' </summary>
        Public Property Ausrichtung As Integer
        Public ReadOnly Property Stuetzen As New List(Of Galnelio.Dachzeichnung.Controls.Rail)

        ''' <summary>
        ''' Centre [cm], and in mm
        ''' </summary>
        Public ReadOnly Property Mittelpunkt As PointF
            Get
                Return M2
            End Get
        End Property

        Public ReadOnly Property Mittelpunkt_mm As PointF
            Get
                Return New PointF(M2.X * 10, M2.Y * 10)
            End Get
        End Property

        ''' <summary>
        ''' Key of the line of landscape modules the module lies in: the Y of its centre [cm]
        ''' </summary>
        Public ReadOnly Property istInSpalte As Single
            Get
                Return M2.Y
            End Get
        End Property

        Public Sub StuetzeZuordnen(ByVal p_Stuetze As Galnelio.Dachzeichnung.Controls.Rail)
            Stuetzen.Add(p_Stuetze)
        End Sub

    End Class

End Namespace
