Imports Calnovia.Artikel

Partial Module ModDatenbankCalnovia

    Public Function getDatabaseArtikelCalnovia() As List(Of Calnovia.Artikel.Artikel)
        ' Lazy cache: the first call parses the Calnovia file for group "Artikel", and later calls
        ' hand back the same list instance, so a caller that changes the list changes it for
        ' everyone. An empty group gives an empty list, not Nothing, so it is still cached.
        If Database_CalnoviaArtikel Is Nothing Then Database_CalnoviaArtikel = leseArtikel(Of Calnovia.Artikel.Artikel)(My.Resources.Calnovia_Artikel, "Artikel")
        Return Database_CalnoviaArtikel
    End Function

    Public Function getDatabaseSchraubenCalnovia() As List(Of Schraube)
        ' Built by erzeugeSchraube instead of from the article file; the caching is the same, but
        ' if that call returns Nothing the build repeats on every call.
        If Database_CalnoviaSchrauben Is Nothing Then Database_CalnoviaSchrauben = erzeugeSchraube()
        Return Database_CalnoviaSchrauben
    End Function

    Public Function getDatabaseSchieneCalnovia() As List(Of Schiene)
        If Database_CalnoviaSchienen Is Nothing Then Database_CalnoviaSchienen = erzeugeSchienen()
        Return Database_CalnoviaSchienen
    End Function

    Public Function getDatabaseStuetzenCalnovia() As List(Of Stuetze)
        ' Stuetzen, Unterkonstruktion, Klemmen, DKArtikel and Haken all come from the one Calnovia
        ' file, each group cached in its own field, so that file is split once per group on first
        ' use.
        If Database_CalnoviaStuetzen Is Nothing Then Database_CalnoviaStuetzen = leseArtikel(Of Stuetze)(My.Resources.Calnovia_Artikel, "Stuetze")
        Return Database_CalnoviaStuetzen
    End Function

    Public Function getDatabaseUnterkonstruktionCalnovia() As List(Of Unterkonstruktion)
        If Database_UnterkonstruktionCalnovia Is Nothing Then Database_UnterkonstruktionCalnovia = leseArtikel(Of Unterkonstruktion)(My.Resources.Calnovia_Artikel, "Unterkonstruktion")
        Return Database_UnterkonstruktionCalnovia
    End Function

    Public Function getDatabaseKlemmenCalnovia() As List(Of Klemme)
        If DatabaseCalnovia_Klemmen Is Nothing Then DatabaseCalnovia_Klemmen = leseArtikel(Of Klemme)(My.Resources.Calnovia_Artikel, "Klemme")
        Return DatabaseCalnovia_Klemmen
    End Function

    Public Function getDatabaseDKArtikelCalnovia() As List(Of DKArtikel)
        If Database_CalnoviaDKArtikel Is Nothing Then Database_CalnoviaDKArtikel = leseArtikel(Of DKArtikel)(My.Resources.Calnovia_Artikel, "DKArtikel")
        Return Database_CalnoviaDKArtikel
    End Function

    Public Function getDatabaseHakenCalnovia() As List(Of Haken)
        If Database_HakenCalnovia Is Nothing Then Database_HakenCalnovia = leseArtikel(Of Haken)(My.Resources.Calnovia_Artikel, "Haken")
        Return Database_HakenCalnovia
    End Function

    ''' <summary>
    ''' The rail profiles: those that the rail file names in its type column (16).
    ''' </summary>
    Public Function getDatabase_CalnoviaSchienentyp() As List(Of Calnovia.Typ.Schienentyp)
        If DB_SCHIENEN_TYP Is Nothing Then
            ' Only lines with at least 20 fields and a non-empty column 16 count; Distinct keeps
            ' first-seen order, so column 16 values "A", "B", "A" give two profiles, A then B.
            DB_SCHIENEN_TYP = getAlleZeileEinerResourceDatei(My.Resources.Calnovia_Schiene).Select(Function(z) z.Split(";"c)).Where(Function(s) s.Length >= 20 AndAlso s(16) <> "").Select(Function(s) s(16)).Distinct().Select(Function(name) New Calnovia.Typ.Schienentyp(name)).ToList()
        End If
        Return DB_SCHIENEN_TYP
    End Function

    ''' <summary>
    ''' The rail profile of that name, or Nothing.
    ''' </summary>
    Public Function getDatabase_CalnoviaSchienentyp(ByVal p_Name As String) As Calnovia.Typ.Schienentyp
        ' Searches the cached list, loading it on first use; returns the first profile whose
        ' TextKey equals p_Name.
        Return getDatabase_CalnoviaSchienentyp().FirstOrDefault(Function(t) t.TextKey = p_Name)
    End Function

End Module
