Namespace Galnelio.Helper

    ''' <summary>
    ''' Order-insensitive equality of point lists, with the rules of Galnelio.Zeichnung.Helper.Compare:
    ''' two missing lists are equal, one missing list is unequal, and otherwise each point must pair
    ''' with its own equal point in the other list.
    ''' </summary>
    Public Module Compare

        Public Function Equals(ByVal p_list1 As List(Of PointF), ByVal p_list2 As List(Of PointF)) As Boolean
            If p_list1 Is Nothing OrElse p_list2 Is Nothing Then
                Return p_list1 Is p_list2
            End If

            If p_list1.Count <> p_list2.Count Then
                Return False
            End If

            Dim Rest As New List(Of PointF)(p_list2)
            For Each Punkt As PointF In p_list1
                If Not Rest.Remove(Punkt) Then
                    Return False
                End If
            Next

            Return True
        End Function

    End Module

End Namespace
