Namespace Controls
    ''' <summary>
    ''' Row of generator units: a unit and all units joined to it on the left and right, as the
    ''' mounting system's erweitereReihe walks them.
    ''' </summary>
    Public MustInherit Class PvGeneratorEinheitReihe

        Public Function getReihe(ByVal p_Einheit As IGeneratorEinheit) As List(Of IGeneratorEinheit)
            Return erweitereReihe(p_Einheit, Nothing)
        End Function

        Protected MustOverride Function erweitereReihe(ByVal p_Einheit As IGeneratorEinheit, ByVal p_Einheiten As List(Of IGeneratorEinheit)) As List(Of IGeneratorEinheit)

    End Class

    ''' <summary>
    ''' Column of generator units: a unit and all units joined to it above and below, as the
    ''' mounting system's erweitereSpalte walks them.
    ''' </summary>
    Public MustInherit Class PvGeneratorEinheitSpalte

        Public Function getSpalte(ByVal p_Einheit As IGeneratorEinheit) As List(Of IGeneratorEinheit)
            Return erweitereSpalte(p_Einheit, Nothing)
        End Function

        Protected MustOverride Function erweitereSpalte(ByVal p_Einheit As IGeneratorEinheit, ByVal p_Einheiten As List(Of IGeneratorEinheit)) As List(Of IGeneratorEinheit)

    End Class
End Namespace
