Namespace WelroNo.Gestellsystem.Zenlalio

    ''' <summary>
    ''' The zones of a TRICF field by place (1-based row and column): the two outer columns and
    ''' rows make the corners, the outer ring the edge, the ring inside it the disturbance zone.
    ''' </summary>
    Public Module ZenlalioBereiche

        ''' <summary>
        ''' Outer columns of the corner zone: the first and the last
        ''' </summary>
        Public Function getSpaltenLinkerUndRechterEckbereichAussen(ByVal p_Anzahl As Integer) As List(Of Integer)
            Return New List(Of Integer) From {1, p_Anzahl}.Distinct().ToList()
        End Function

        ''' <summary>
        ''' Inner columns of the corner zone: the second and the last but one, where they are not
        ''' outer columns
        ''' </summary>
        Public Function getSpaltenLinkerUndRechterEckbereichInnen(ByVal p_Anzahl As Integer) As List(Of Integer)
            Return New List(Of Integer) From {2, p_Anzahl - 1}.Where(Function(s) s > 1 AndAlso s < p_Anzahl).Distinct().ToList()
        End Function

        ''' <summary>
        ''' Columns of the edge zone: the two outer columns on each side
        ''' </summary>
        Public Function getSpaltenLinkerUndRechterRandbereich(ByVal p_Anzahl As Integer) As List(Of Integer)
            Return getSpaltenLinkerUndRechterEckbereichAussen(p_Anzahl).Union(getSpaltenLinkerUndRechterEckbereichInnen(p_Anzahl)).ToList()
        End Function

        ''' <summary>
        ''' Corner zone: the two outer rows of the two outer columns on each side, by row
        ''' </summary>
        Public Function getMatrixGelberEckbereich(ByVal p_Daten As BasisGestellZenlalio.Modulfelddaten) As Dictionary(Of Integer, List(Of Integer))
            Dim matrix As New Dictionary(Of Integer, List(Of Integer))
            For Each reihe As Integer In getSpaltenLinkerUndRechterRandbereich(p_Daten.AnzahlModuleSenkrecht)
                matrix(reihe) = getSpaltenLinkerUndRechterRandbereich(p_Daten.AnzahlModuleWaagrecht)
            Next
            Return matrix
        End Function

        ''' <summary>
        ''' Edge zone: the outer ring of the field without the corners
        ''' </summary>
        Public Function getMatrixBlauerRandbereich(ByVal p_Daten As BasisGestellZenlalio.Modulfelddaten, ByVal p_Eckbereich As Dictionary(Of Integer, List(Of Integer))) As Dictionary(Of Integer, List(Of Integer))
            Return ring(p_Daten, 1, p_Eckbereich, Nothing)
        End Function

        ''' <summary>
        ''' Disturbance zone: the second ring of the field without corners and edge
        ''' </summary>
        Public Function getMatrixRoterRandbereich(ByVal p_Daten As BasisGestellZenlalio.Modulfelddaten, ByVal p_Eckbereich As Dictionary(Of Integer, List(Of Integer)), ByVal p_Randbereich As Dictionary(Of Integer, List(Of Integer))) As Dictionary(Of Integer, List(Of Integer))
            Return ring(p_Daten, 2, p_Eckbereich, p_Randbereich)
        End Function

        Private Function ring(ByVal p_Daten As BasisGestellZenlalio.Modulfelddaten, ByVal p_Abstand As Integer, ByVal p_Ohne1 As Dictionary(Of Integer, List(Of Integer)), ByVal p_Ohne2 As Dictionary(Of Integer, List(Of Integer))) As Dictionary(Of Integer, List(Of Integer))
            Dim matrix As New Dictionary(Of Integer, List(Of Integer))
            Dim zeilen As Integer = p_Daten.AnzahlModuleSenkrecht
            Dim spalten As Integer = p_Daten.AnzahlModuleWaagrecht
            For reihe As Integer = p_Abstand To zeilen - p_Abstand + 1
                For spalte As Integer = p_Abstand To spalten - p_Abstand + 1
                    Dim aufRing As Boolean = reihe = p_Abstand OrElse reihe = zeilen - p_Abstand + 1 OrElse spalte = p_Abstand OrElse spalte = spalten - p_Abstand + 1
                    If Not aufRing OrElse enthaelt(p_Ohne1, reihe, spalte) OrElse enthaelt(p_Ohne2, reihe, spalte) Then Continue For
                    If Not matrix.ContainsKey(reihe) Then matrix(reihe) = New List(Of Integer)
                    matrix(reihe).Add(spalte)
                Next
            Next
            Return matrix
        End Function

        Private Function enthaelt(ByVal p_Matrix As Dictionary(Of Integer, List(Of Integer)), ByVal p_Reihe As Integer, ByVal p_Spalte As Integer) As Boolean
            Return p_Matrix IsNot Nothing AndAlso p_Matrix.ContainsKey(p_Reihe) AndAlso p_Matrix(p_Reihe).Contains(p_Spalte)
        End Function

    End Module

End Namespace
