Imports Galnelio.Dachzeichnung
Imports Galnelio.Dachzeichnung.Controls
Imports Zenlalio.Dachzeichnung.Controls
Imports WelroNo.Gestellsystem.Zenlalio

Namespace Zenlalio.Modulfeld
Partial Public Class TRICFduoOstWestAufstaenderung

    Public Sub New(ByVal p_RoofElemente As RoofElemente, ByVal p_Gestellsystem As BasisGestellZenlalio)
        MyBase.New(p_RoofElemente, p_Gestellsystem)
    End Sub

    ''' <summary>
    ''' Zone of every module by place (column, row), with the module's number
    ''' </summary>
    Public Property UebersichtBereiche As New Dictionary(Of Point, Tuple(Of BasisGestellZenlalio.Bereich, Integer))

    ''' <summary>
    ''' The zones of the modules.
    ''' </summary>
    Public Overrides Sub setzeGestellsystem()
        setzeBereicheDerModule()
    End Sub

    Private Sub setzeBereichInMatrix(ByVal p_Index As Point, ByVal p_Bereich As BasisGestellZenlalio.Bereich, ByVal p_ModulNummer As Integer)
        UebersichtBereiche(p_Index) = Tuple.Create(p_Bereich, p_ModulNummer)
    End Sub

    ''' <summary>
    ''' The module whose upper left corner lies at the position [cm], or Nothing
    ''' </summary>
    Private Function gibModulAnPosition(ByVal p_PosX As Single, ByVal p_PosY As Single) As PVModul
        Return PvModule.FirstOrDefault(Function(m) m.PosX = p_PosX AndAlso m.PosY = p_PosY)
    End Function

End Class
End Namespace
