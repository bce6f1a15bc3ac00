Namespace Galnelio.Auslegung

    ''' <summary>A combination of the design: the data of one (Data) and the list of those found (DataList).</summary>
    Public Class Kombination

        Public Class Data
        End Class

        Public Class DataList
            Inherits List(Of Data)
        End Class

    End Class

End Namespace
