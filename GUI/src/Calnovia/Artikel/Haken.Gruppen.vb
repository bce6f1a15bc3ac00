Namespace Calnovia.Artikel

    Partial Public Class Haken

        ''' <summary>
        ''' The hook groups by article number, as the hook rows of the article file name them in
        ''' column 17.
        ''' </summary>
        Shared Sub New()
            Dim haken As IEnumerable(Of String()) = getAlleZeileEinerResourceDatei(My.Resources.Calnovia_Artikel).Select(Function(z) z.Split(";"c)).Where(Function(s) s.Length >= 18 AndAlso s(16) = "Haken")
            RapidHakenVertikal = haken.Where(Function(s) s(17) = "RapidHakenVertikal").Select(Function(s) s(0).Trim).ToList()
            SingleFix = haken.Where(Function(s) s(17) = "SingleFix").Select(Function(s) s(0).Trim).ToList()
            SingleFixMitSchiene = haken.Where(Function(s) s(17) = "SingleFixMitSchiene").Select(Function(s) s(0).Trim).ToList()
        End Sub

        Public Function istRapidHakenVertikal() As Boolean
            Return RapidHakenVertikal.Contains(Artikelnummer)
        End Function

        ''' <summary>
        ''' A SingleFix hook without a rail of its own
        ''' </summary>
        Public Function istSingleFixH() As Boolean
            Return SingleFix.Contains(Artikelnummer)
        End Function

        Public Function istSingleFixMitSchiene() As Boolean
            Return SingleFixMitSchiene.Contains(Artikelnummer)
        End Function

    End Class

End Namespace
