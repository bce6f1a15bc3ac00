Option Strict On

Namespace Data
    ''' <summary>
    ''' Shadow cast onto the roof, held as its outline.
    ''' </summary>
    Public Class Shadow
        Inherits Item

        Public Overloads Shared Function Equals(ByVal p_ObjA As Shadow, ByVal p_ObjB As Shadow) As Boolean
            Return Item.Equals(p_ObjA, p_ObjB)
        End Function

    End Class
End Namespace
