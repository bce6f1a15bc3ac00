Namespace Galnelio.Helper

    Public Module Compare

        ''' <summary>
        ''' Point lists are equal when both are Nothing, or when they hold the same points in the
        ''' same order.
        ''' </summary>
        Public Function Equals(ByVal p_list1 As List(Of PointF), ByVal p_list2 As List(Of PointF)) As Boolean
            If p_list1 Is Nothing OrElse p_list2 Is Nothing Then Return p_list1 Is p_list2
            If p_list1.Count <> p_list2.Count Then Return False
            For i As Integer = 0 To p_list1.Count - 1
                If p_list1(i) <> p_list2(i) Then Return False
            Next
            Return True
        End Function

    End Module

End Namespace
