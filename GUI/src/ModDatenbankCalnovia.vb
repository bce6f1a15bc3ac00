' Holds module-level caches of Calnovia article lists and can clear and reload them all in one
' pass. It writes substructure and clamp lists to semicolon-separated UTF-8 files that the user
' picks in a save dialog. It also builds rail and screw lists by splitting lines of embedded
' resource text on ";". In both the exports and the parsers, columns 0 to 15 share one order:
' article number, availability, five Beschreibung1 texts, five Beschreibung2 texts, unit,
' manufacturer, packaging unit and update date, so an exported row lines up with what the parsers
' read.
Imports Calnovia.Artikel
Imports Galnelio.Interface.Artikel
Imports Galnelio.Datentypen
Imports System.IO
Imports Galnelio.Interface.Zeichnung.Dachform
Imports Galnelio.Interface.Zeichnung.Flaeche
Imports System.Text

Partial Module ModDatenbankCalnovia

    ''' <summary>
    ''' Per-group caches, one list per article kind; DatenbankenNeuImportieren clears each one to
    ''' Nothing right before calling its getter.
    ''' </summary>
    Private Database_CalnoviaSchrauben As List(Of Schraube)
    Private Database_CalnoviaSchienen As List(Of Schiene)
    Private Database_CalnoviaArtikel As List(Of Calnovia.Artikel.Artikel)
    Private Database_CalnoviaStuetzen As List(Of Stuetze)
    Private Database_HakenCalnovia As List(Of Haken)
    Private Database_UnterkonstruktionCalnovia As List(Of Unterkonstruktion)
    Private DatabaseCalnovia_Klemmen As List(Of Klemme)
    Private Database_CalnoviaDKArtikel As List(Of DKArtikel)
    Private DB_SCHIENEN_TYP As List(Of Calnovia.Typ.Schienentyp)

    ''' <summary>
    ''' Set to True only for the span of DatenbankenNeuImportieren and reset to False at its end.
    ''' </summary>
    Private DbErzeuge As Boolean

    ''' <summary>
    ''' Reloads the caches in a fixed order: general articles first, then screws, rails, supports,
    ''' substructure, clamps, DK articles, rail types and hooks last.
    ''' </summary>
    Public Sub DatenbankenNeuImportieren()

        DbErzeuge = True

        ' Each cache is set to Nothing immediately before its getter runs, so that getter finds it
        ' empty when called.
        Database_CalnoviaArtikel = Nothing
        getDatabaseArtikelCalnovia()

        Database_CalnoviaSchrauben = Nothing
        getDatabaseSchraubenCalnovia()

        Database_CalnoviaSchienen = Nothing
        getDatabaseSchieneCalnovia()

        Database_CalnoviaStuetzen = Nothing
        getDatabaseStuetzenCalnovia()

        Database_UnterkonstruktionCalnovia = Nothing
        getDatabaseUnterkonstruktionCalnovia()

        DatabaseCalnovia_Klemmen = Nothing
        getDatabaseKlemmenCalnovia()

        Database_CalnoviaDKArtikel = Nothing
        getDatabaseDKArtikelCalnovia()

        DB_SCHIENEN_TYP = Nothing
        getDatabase_CalnoviaSchienentyp()

        Database_HakenCalnovia = Nothing
        getDatabaseHakenCalnovia()

        ' Reached only if no getter throws; an exception leaves the flag True.
        DbErzeuge = False
    End Sub

    ''' <summary>
    ''' Writes one CSV line per substructure item: 16 fields in the shared column order, each
    ''' followed by ";", so every row ends with a trailing separator.
    ''' </summary>
    Private Sub exportCalnoviaUnterkonstruktion(p_Artikelgruppe As String, p_List As List(Of Unterkonstruktion))

        ' The file name is pre-filled with the article group and the filter comes from resources;
        ' OverwritePrompt asks before an existing file is replaced.
        Dim sfd As SaveFileDialog = New SaveFileDialog()
        sfd.FileName = p_Artikelgruppe
        sfd.Filter = My.Resources.Resources.CSV_File_CSVNCsv_CSVNCsv
        sfd.InitialDirectory = 0
        sfd.FilterIndex = 0
        sfd.OverwritePrompt = True

        ' Cancelling the dialog writes nothing and leaves the list untouched.
        If sfd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim p_result As String
            ' Append is False, so an existing file is truncated; Encoding.UTF8 makes StreamWriter
            ' write a byte order mark at the start.
            Dim datei As StreamWriter = New StreamWriter(sfd.FileName(), False, Encoding.UTF8)
            p_result = My.Resources.Resources.Artikelnummer
            p_result += My.Resources.Resources.Verfuegbar_Ja_Nein
            p_result += My.Resources.Resources.Beschreibung1_Deutsch_Beschreibung1_Enlish_Beschreibung_Spanisch_Beschre
            p_result += My.Resources.Resources.Beschreibung2_Deutsch_Beschreibung2_Enlish_Beschreibung_Spanisch_Beschr
            ' The header is the four resource strings concatenated as they are, with nothing added
            ' between them.
            datei.WriteLine(p_result)

            Dim zeile As String
            For Each m_input As Unterkonstruktion In p_List

                ' Items without a second description get an empty ArtikelText assigned on the item
                ' itself, so the caller's list is changed and the Beschreibung2 reads below find
                ' an object to read from.
                If m_input.Beschreibung2 Is Nothing Then
                    m_input.Beschreibung2 = New ArtikelText
                End If

                ' Boolean and numeric values are appended with &, which turns them into their
                ' default string form.
                zeile = m_input.Artikelnummer()
                zeile += ";"
                zeile &= m_input.ArtikelIstVerfuegbar
                zeile += ";"

                'Beschreibung1
                zeile += m_input.Beschreibung1.Beschreibung_de_DE()
                zeile += ";"
                zeile += m_input.Beschreibung1.Beschreibung_en_GB()
                zeile += ";"
                zeile += m_input.Beschreibung1.Beschreibung_es_ES()
                zeile += ";"
                zeile += m_input.Beschreibung1.Beschreibung_fr_FR()
                zeile += ";"
                zeile += m_input.Beschreibung1.Beschreibung_it_IT()
                zeile += ";"

                'Beschreibung2
                zeile += m_input.Beschreibung2.Beschreibung_de_DE()
                zeile += ";"
                zeile += m_input.Beschreibung2.Beschreibung_en_GB()
                zeile += ";"
                zeile += m_input.Beschreibung2.Beschreibung_es_ES()
                zeile += ";"
                zeile += m_input.Beschreibung2.Beschreibung_fr_FR()
                zeile += ";"
                zeile += m_input.Beschreibung2.Beschreibung_it_IT()
                zeile += ";"

                ' Einheit is written through ToString, giving the enum member's name.
                zeile += m_input.Einheit.ToString()
                zeile += ";"
                zeile += m_input.Hersteller()
                zeile += ";"
                zeile &= m_input.Verpackungseinheit()
                zeile += ";"
                zeile &= m_input.UpdateDatum()
                zeile += ";"

                datei.WriteLine(zeile)

            Next
            ' The writer is closed only after the last row has been written.
            datei.Close()
            datei.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Uses the same dialog, header and first 16 columns as the substructure export, then appends
    ''' nine clamp-specific fields, for 25 fields and a trailing ";" per row.
    ''' </summary>
    Private Sub exportCalnoviaKlemmen(p_Artikelgruppe As String, p_List As List(Of Klemme))

        Dim sfd As SaveFileDialog = New SaveFileDialog()
        sfd.FileName = p_Artikelgruppe
        sfd.Filter = My.Resources.Resources.CSV_File_CSVNCsv_CSVNCsv
        sfd.InitialDirectory = 0
        sfd.FilterIndex = 0
        sfd.OverwritePrompt = True

        If sfd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim p_result As String
            Dim datei As StreamWriter = New StreamWriter(sfd.FileName(), False, Encoding.UTF8)
            p_result = My.Resources.Resources.Artikelnummer
            p_result += My.Resources.Resources.Verfuegbar_Ja_Nein
            p_result += My.Resources.Resources.Beschreibung1_Deutsch_Beschreibung1_Enlish_Beschreibung_Spanisch_Beschre
            p_result += My.Resources.Resources.Beschreibung2_Deutsch_Beschreibung2_Enlish_Beschreibung_Spanisch_Beschr
            datei.WriteLine(p_result)

            Dim zeile As String
            For Each m_input As Klemme In p_List

                ' Assigned on the caller's item, as in the substructure export.
                If m_input.Beschreibung2 Is Nothing Then
                    m_input.Beschreibung2 = New ArtikelText
                End If

                ' KlemmenArt, RahmenArt and KlemmSystem are checked with IsNothing and become an
                ' empty field when unset, so ToString is never called on them when they are
                ' Nothing.
                zeile = m_input.Artikelnummer() &
                    ";" & m_input.ArtikelIstVerfuegbar &
                    ";" & m_input.Beschreibung1.Beschreibung_de_DE &
                    ";" & m_input.Beschreibung1.Beschreibung_en_GB &
                    ";" & m_input.Beschreibung1.Beschreibung_es_ES &
                    ";" & m_input.Beschreibung1.Beschreibung_fr_FR &
                    ";" & m_input.Beschreibung1.Beschreibung_it_IT &
                    ";" & m_input.Beschreibung2.Beschreibung_de_DE &
                    ";" & m_input.Beschreibung2.Beschreibung_en_GB &
                    ";" & m_input.Beschreibung2.Beschreibung_es_ES &
                    ";" & m_input.Beschreibung2.Beschreibung_fr_FR &
                    ";" & m_input.Beschreibung2.Beschreibung_it_IT &
                    ";" & m_input.Einheit.ToString &
                    ";" & m_input.Hersteller &
                    ";" & m_input.Verpackungseinheit &
                    ";" & m_input.UpdateDatum &
                    ";" & m_input.AbstandPVModule_mm &
                    ";" & m_input.Eloxiert &
                    ";" & If(IsNothing(m_input.KlemmenArt), "", m_input.KlemmenArt.ToString) &
                    ";" & m_input.MaxModulDicke_mm &
                    ";" & m_input.MinModulDicke_mm &
                    ";" & m_input.MitErdung &
                    ";" & If(IsNothing(m_input.RahmenArt), "", m_input.RahmenArt.ToString) &
                    ";" & m_input.ModulUeberlapung_mm &
                    ";" & If(IsNothing(m_input.KlemmSystem), "", m_input.KlemmSystem.ToString) & ";"

                datei.WriteLine(zeile)

            Next
            datei.Close()
            datei.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Builds the rail list from the embedded Calnovia_Schiene data. Columns: 0 article number, 1
    ''' availability, 2-6 Beschreibung1 de/en/es/fr/it, 7-11 Beschreibung2, 12 unit, 13
    ''' manufacturer, 14 packaging unit, 15 update date, 16 rail type, 17 length in mm, 18
    ''' IstStange, 19 istEinSet.
    ''' </summary>
    Public Function erzeugeSchienen() As List(Of Schiene)

        ' Rows are parsed in resource order and each valid row yields a new Schiene.
        Dim p_list_schiene As New List(Of Schiene)
        Dim list_schiene As List(Of String)
        Dim p_spalten() As String

        ' Works on the embedded Calnovia_Schiene resource, not on a file on disk.
        list_schiene = getAlleZeileEinerResourceDatei(My.Resources.Calnovia_Schiene)
        Dim p_schiene As Schiene
        For Each schiene As String In list_schiene

            ' Split(";") splits on the semicolon character, so a row "A;ja" gives two fields and a
            ' row with a trailing ";" gives one extra empty field.
            p_spalten = schiene.Split(";")
            ' Rows with fewer than 20 fields, such as blank or header-less fragments, are skipped
            ' without notice; extra fields beyond index 19 are ignored.
            If p_spalten.GetLength(0) >= 20 Then

                p_schiene = New Schiene

                ' Only the article number is trimmed; the other fields are compared and stored
                ' exactly as split.
                p_schiene.Artikelnummer = p_spalten(0).Trim

                ' Availability is True only on an exact match with the resource text; any other
                ' value, including differing case or spaces, gives False.
                If p_spalten(1) = My.Resources.ja Then
                    p_schiene.ArtikelIstVerfuegbar = True
                Else
                    p_schiene.ArtikelIstVerfuegbar = False
                End If

                'Beschreibung 1
                p_schiene.Beschreibung1 = New ArtikelText(p_spalten(2), p_spalten(3), p_spalten(4), p_spalten(5), p_spalten(6), String.Empty)
                'Beschreibung 2
                p_schiene.Beschreibung2 = New ArtikelText(p_spalten(7), p_spalten(8), p_spalten(9), p_spalten(10), p_spalten(11), String.Empty)

                'Bestellnummer
                p_schiene.BestellNummer = p_schiene.Artikelnummer()

                'Einheit
                If p_spalten(12) = My.Resources.Einheit_Schraube_St Then
                    ' Column 12 sets the unit only when it matches the piece or metre resource
                    ' text; otherwise Einheit is left as the new Schiene has it.
                    p_schiene.Einheit = Galnelio.Typ.Unit.STUECK
                ElseIf p_spalten(12) = My.Resources.Einheit_Schraube_m Then
                    p_schiene.Einheit = Galnelio.Typ.Unit.METER_DREI_NKST
                End If

                'Hersteller
                p_schiene.Hersteller = p_spalten(13)

                'Ist eigener Artikel
                p_schiene.IstEigenerArtikel = False


                'Verpackungseinheit
                p_schiene.Verpackungseinheit = p_spalten(14)

                'Update Datum
                p_schiene.UpdateDatum = p_spalten(15)


                'Schienentyp
                If getDatabase_CalnoviaSchienentyp(p_spalten(16)) Is Nothing Then
                    p_schiene.UpdateDatum = p_spalten(15)
                End If
                System.Console.WriteLine(p_spalten(16))
                ' An empty column 16 stores Nothing without a lookup; a non-empty one stores
                ' whatever the rail-type lookup returns for that text.
                If Not p_spalten(16) = "" Then
                    p_schiene.Schienentyp = getDatabase_CalnoviaSchienentyp(p_spalten(16))
                Else
                    p_schiene.Schienentyp = Nothing
                End If

                'Schienenlaenge
                p_schiene.SchienenLaenge_mm = p_spalten(17)

                'IstStange
                If p_spalten(18) = My.Resources.ja Then
                    p_schiene.IstStange = True
                Else
                    p_schiene.IstStange = False
                End If
                'istEinSet
                If p_spalten(19) = My.Resources.ja Then
                    p_schiene.istEinSet = True
                Else
                    p_schiene.istEinSet = False
                End If

                ' Only rows that passed the field-count check reach the list, so the result can be
                ' empty but is never Nothing.
                p_list_schiene.Add(p_schiene)
            End If
        Next

        Return p_list_schiene
    End Function

    ''' <summary>
    ''' Builds the screw list from Calnovia_Schrauben. It uses the same layout as the rails for
    ''' columns 0-15, with column 16 holding the screw type.
    ''' </summary>
    Public Function erzeugeSchraube() As List(Of Schraube)


        ' Follows the rail parser's structure for columns 0 to 15, but needs only 17 fields.
        Dim p_list_schraube As New List(Of Schraube)
        Dim list_schraube As List(Of String)
        Dim p_spalten() As String

        ' Reads the embedded Calnovia_Schrauben resource.
        list_schraube = getAlleZeileEinerResourceDatei(My.Resources.Calnovia_Schrauben)
        Dim p_schraube As Schraube
        For Each schraubeZeile As String In list_schraube

            p_spalten = schraubeZeile.Split(";")
            ' Rows with fewer than 17 fields are skipped; column 12 is never read, because every
            ' screw gets the unit STUECK.
            If p_spalten.GetLength(0) >= 17 Then
                p_schraube = New Schraube

                p_schraube.Artikelnummer = p_spalten(0).Trim

                If p_spalten(1) = My.Resources.ja Then
                    p_schraube.ArtikelIstVerfuegbar = True
                Else
                    p_schraube.ArtikelIstVerfuegbar = False
                End If

                'Beschreibung 1
                p_schraube.Beschreibung1 = New ArtikelText(p_spalten(2), p_spalten(3), p_spalten(4), p_spalten(5), p_spalten(6), String.Empty)

                'Beschreibung 2
                p_schraube.Beschreibung2 = New ArtikelText(p_spalten(7), p_spalten(8), p_spalten(9), p_spalten(10), p_spalten(11), String.Empty)

                'Bestellnummer
                p_schraube.BestellNummer = p_schraube.Artikelnummer()

                'Einheit
                p_schraube.Einheit = Galnelio.Typ.Unit.STUECK

                'Hersteller
                p_schraube.Hersteller = p_spalten(13)


                'Ist eigener Artikel
                p_schraube.IstEigenerArtikel = False

                'Verpackungseinheit
                p_schraube.Verpackungseinheit = p_spalten(14)

                'Update Datum
                p_schraube.UpdateDatum = p_spalten(15)

                'Schraubentyp
                Select Case p_spalten(16)
                    ' The type text must match exactly, including case; for example "holzschraube"
                    ' falls through to Unbekannt.
                    Case "Holzschraube"
                        p_schraube.Schraubentyp = Schraube.enumSchraubenTyp.HolzSchraube
                    Case "Inbusschraube"
                        p_schraube.Schraubentyp = Schraube.enumSchraubenTyp.InbusSchraube
                    ' Unknown or empty type text still produces a screw, tagged Unbekannt, rather
                    ' than dropping the row.
                    Case Else
                        p_schraube.Schraubentyp = Schraube.enumSchraubenTyp.Unbekannt
                End Select

                p_list_schraube.Add(p_schraube)
            End If
        Next

        Return p_list_schraube
    End Function

End Module
