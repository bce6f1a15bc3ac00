Option Strict On

Imports Galnelio.Dachzeichnung
Imports Galnelio.Dachzeichnung.Controls
Imports Galnelio.Typ

Namespace RALLATIX.Modulfeld

    Partial Public Class KlemmenZweilagig

        Public Sub New(ByVal p_RoofElemente As RoofElemente, ByVal p_Gestellsystem As WelroNo.Dachzeichnung.BaseGestellsystem)
            MyBase.New(p_RoofElemente, p_Gestellsystem)
        End Sub

        ''' <summary>
        ''' Lays the base rails band by band, one module length wide, from the field's left
        ''' (upright modules) or upper edge on.
        ''' </summary>
        Public Overrides Sub setzeGestellsystem()
            If PvModule.Count = 0 Then Return
            Dim pos As Single = If(ModulausrichtungHochkant, PvModule.Min(Function(m) m.Left_cm), PvModule.Min(Function(m) m.Top_cm))
            Dim ende As Single = If(ModulausrichtungHochkant, PvModule.Max(Function(m) m.Right_cm), PvModule.Max(Function(m) m.Bottom_cm))
            While pos < ende
                setzeGrundSchienenFrei(pos, PvModule)
                pos += Galnelio.Konstanten_Statik.LaengeEinesPVModuls
            End While
        End Sub

        ''' <summary>
        ''' Lengthens the rails under the module's row or column in direction p_Richtung to the
        ''' nearest beam.
        ''' </summary>
        Public Sub schienenVerlaengern(ByVal p_Modul As PVModul, ByVal p_Richtung As Richtung)
            UeberkragungKoriegieren(New List(Of PVModul) From {p_Modul}, p_Richtung)
        End Sub

    End Class

End Namespace
