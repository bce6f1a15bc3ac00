' Loads a semicolon-separated parts list from a UTF-8 text file and turns each data row into a
' StuecklistenZuordnung object. getZuordnung chains three steps: read the lines, drop the first
' line as a header, then parse each remaining row. Rows that name an article version and an option
' type are kept only when that version equals the one chosen in the passed ArtikelOption for that
' type. Rows without version data are always kept.
Namespace Hilfsklasse

    ''' <summary>
    ''' Holds one parsed row. The count fields are quantities per module, per row, per row
    ''' connector, per safety clip and per reinforced module, in the column order of the file.
    ''' </summary>
    Public Class StuecklistenZuordnung
        Private m_Artikelnummer As String
        Private m_ArtikelNameAllgemein As String
        Private m_AnzProModul As Double
        Private m_AnzProReihe As Double
        Private m_AnzProReihenVerbinder As Integer
        Private m_AnzProSicherungsClip As Integer
        Private m_AnzVerstaerkteModule As Integer
        ''' <summary>
        ''' Holds at most one entry after parsing, because the parser's If/ElseIf chain adds only
        ''' the first matching type. It stays Nothing for rows with seven or fewer fields.
        ''' </summary>
        Private m_ArtikelversionTyp As List(Of ArtikelVersion_Typ)
        Private m_Artikelversion As ArtikelVersion

        Public Property Artikelnummer As String
            Get
                Return m_Artikelnummer
            End Get
            Set(ByVal value As String)
                m_Artikelnummer = value
            End Set
        End Property

        Public Property ArtikelNameAllgemein As String
            Get
                Return m_ArtikelNameAllgemein
            End Get
            Set(ByVal value As String)
                m_ArtikelNameAllgemein = value
            End Set
        End Property

        Public Property AnzProModul As Double
            Get
                Return m_AnzProModul
            End Get
            Set(ByVal value As Double)
                m_AnzProModul = value
            End Set
        End Property

        Public Property AnzProReihe As Double
            Get
                Return m_AnzProReihe
            End Get
            Set(ByVal value As Double)
                m_AnzProReihe = value
            End Set
        End Property

        Public Property AnzProReihenVerbinder As Integer
            Get
                Return m_AnzProReihenVerbinder
            End Get
            Set(ByVal value As Integer)
                m_AnzProReihenVerbinder = value
            End Set
        End Property

        Public Property AnzProSicherungsClip As Integer
            Get
                Return m_AnzProSicherungsClip
            End Get
            Set(ByVal value As Integer)
                m_AnzProSicherungsClip = value
            End Set
        End Property

        Public Property AnzVerstaerkteModule As Integer
            Get
                Return m_AnzVerstaerkteModule
            End Get
            Set(ByVal value As Integer)
                m_AnzVerstaerkteModule = value
            End Set
        End Property

        Public Property ArtikelversionTyp As List(Of ArtikelVersion_Typ)
            Get
                Return m_ArtikelversionTyp
            End Get
            Set(ByVal value As List(Of ArtikelVersion_Typ))
                m_ArtikelversionTyp = value
            End Set
        End Property

        Public Property ArtikelVersion As ArtikelVersion
            Get
                Return m_Artikelversion
            End Get
            Set(ByVal value As ArtikelVersion)
                m_Artikelversion = value
            End Set
        End Property

        ''' <summary>
        ''' The path must point to a readable file, because read errors propagate from
        ''' get_alle_Zeilen. The option decides which versioned rows survive.
        ''' </summary>
        Public Shared Function getZuordnung(ByVal p_Pfad As String, ByVal p_artikelOption As ArtikelOption) As List(Of StuecklistenZuordnung)
            Dim alleZeilen As List(Of String) = get_alle_Zeilen(p_Pfad)
            Dim alleZeilenOhneKopfzeile = get_Zeilen_ohne_Kopfzeile(alleZeilen)
            Dim stueckliste As List(Of StuecklistenZuordnung) = getStuecklistenZuordnung(alleZeilenOhneKopfzeile, p_artikelOption)
            Return stueckliste

        End Function

        ''' <summary>
        ''' Returns the lines in file order. Closing in Finally releases the file even when ReadLine
        ''' throws.
        ''' </summary>
        Private Shared Function get_alle_Zeilen(ByVal dateiname As String) As List(Of String)

            Dim alleZeilen As New List(Of String)
            Dim objReader As System.IO.StreamReader = Nothing
            ' Any exception ends reading and is passed on to the caller once the reader has been
            ' closed.
            Try
                objReader = New System.IO.StreamReader(dateiname, System.Text.Encoding.UTF8)
                Dim sLine As String = ""
                sLine = objReader.ReadLine
                ' Reading stops at the first empty line or at end of file, so any rows after a
                ' blank line are never returned.
                While Not (String.IsNullOrEmpty(sLine))
                    alleZeilen.Add(sLine)
                    sLine = objReader.ReadLine
                End While

            Finally
                If Not objReader Is Nothing Then
                    objReader.Close()
                    objReader.Dispose()
                    objReader = Nothing
                End If
            End Try

            Return alleZeilen
        End Function

        Private Shared Function get_Zeilen_ohne_Kopfzeile(ByVal inhalt As List(Of String)) As List(Of String)
            Dim result As New List(Of String)
            ' Starts at index 1 to skip the header. An empty or header-only input gives an empty
            ' list because the loop does not run.
            For i As Integer = 1 To inhalt.Count - 1
                result.Add(inhalt(i))
            Next
            Return result
        End Function

        ''' <summary>
        ''' Filtered rows come back as Nothing from the single-row overload and are left out, so the
        ''' result can be shorter than the input.
        ''' </summary>
        Private Shared Function getStuecklistenZuordnung(ByVal ArtikelZuordnung As List(Of String), p_artikelOption As ArtikelOption) As List(Of StuecklistenZuordnung)
            Dim result As New List(Of StuecklistenZuordnung)
            For Each zeile In ArtikelZuordnung
                Dim item = getStuecklistenZuordnung(zeile, p_artikelOption)
                If item IsNot Nothing Then
                    result.Add(item)
                End If
            Next
            Return result
        End Function

        ''' <summary>
        ''' Returns the row, or Nothing when its version does not match the selected option. Rows
        ''' must have at least seven fields for the fixed columns.
        ''' </summary>
        Private Shared Function getStuecklistenZuordnung(ByVal s As String, p_artikelOption As ArtikelOption) As StuecklistenZuordnung
            Dim sz As New StuecklistenZuordnung
            Dim daten() As String = s.Split(";"c)
            sz.Artikelnummer = daten(0)
            sz.ArtikelNameAllgemein = daten(1)
            ' A non-numeric column, including an empty one, becomes 0. For example,
            ' "A;B;2;x;1;0;0" gives AnzProModul 2 and AnzProReihe 0. Numeric text is converted
            ' implicitly to the property's type.
            sz.AnzProModul = IIf(IsNumeric(daten(2)), daten(2), 0)
            sz.AnzProReihe = IIf(IsNumeric(daten(3)), daten(3), 0)
            sz.AnzProReihenVerbinder = IIf(IsNumeric(daten(4)), daten(4), 0)
            sz.AnzProSicherungsClip = IIf(IsNumeric(daten(5)), daten(5), 0)
            sz.AnzVerstaerkteModule = IIf(IsNumeric(daten(6)), daten(6), 0)

            ' With seven fields or fewer, the row has no version columns and is kept without any
            ' filtering.
            Dim nurEineVersion As Boolean = daten.Count <= 7
            If nurEineVersion Then
                Return sz
            End If

            ' Field 7 is the version number and field 8 the option type text. Field 8 is searched
            ' for each type's TextKey as a substring.
            sz.ArtikelVersion = Obrotor.Ballastberechnung.ArtikelVersion.getVersionFromVersionNummer(daten(7))

            Dim versionenListe As List(Of ArtikelVersion_Typ) = Nothing
            ' The checks run in a fixed order: Blechaufhaengung, then Reihenverbinder, then
            ' Rueckwandblech. If field 8 contains several keys, only the first match is recorded.
            If Not (daten(8).IndexOf(ArtikelVersion_Typ.OBROTOR_ARTIKELOPTION_TYP_BLECHAUFHAENGUNG.TextKey) = -1) Then
                versionenListe = New List(Of ArtikelVersion_Typ)
                versionenListe.Add(ArtikelVersion_Typ.OBROTOR_ARTIKELOPTION_TYP_BLECHAUFHAENGUNG)
            ElseIf Not (daten(8).IndexOf(ArtikelVersion_Typ.OBROTOR_ARTIKELOPTION_TYP_REIHENVERBINDER.TextKey) = -1) Then
                If versionenListe Is Nothing Then
                    versionenListe = New List(Of ArtikelVersion_Typ)
                End If
                versionenListe.Add(ArtikelVersion_Typ.OBROTOR_ARTIKELOPTION_TYP_REIHENVERBINDER)
            ElseIf Not (daten(8).IndexOf(ArtikelVersion_Typ.OBROTOR_ARTIKELOPTION_TYP_RUECKWANDBLECH.TextKey) = -1) Then
                If versionenListe Is Nothing Then
                    versionenListe = New List(Of ArtikelVersion_Typ)
                End If
                versionenListe.Add(ArtikelVersion_Typ.OBROTOR_ARTIKELOPTION_TYP_RUECKWANDBLECH)
            End If
            sz.ArtikelversionTyp = versionenListe

            ' If the version number or the type text is not recognised, the row is kept like an
            ' unversioned one instead of being filtered.
            If sz.ArtikelVersion Is Nothing OrElse sz.ArtikelversionTyp Is Nothing Then
                Return sz
            End If

            ' Each type is compared with its own version setting in p_artikelOption, so only rows
            ' for the selected variant pass.
            If sz.m_ArtikelversionTyp.Contains(ArtikelVersion_Typ.OBROTOR_ARTIKELOPTION_TYP_RUECKWANDBLECH) Then
                If sz.ArtikelVersion = p_artikelOption.Version_Rueckwandblech Then
                    Return sz
                End If
            ElseIf sz.m_ArtikelversionTyp.Contains(ArtikelVersion_Typ.OBROTOR_ARTIKELOPTION_TYP_REIHENVERBINDER) Then
                If sz.ArtikelVersion = p_artikelOption.Version_Reihenverbinder Then
                    Return sz
                End If
            ElseIf sz.m_ArtikelversionTyp.Contains(ArtikelVersion_Typ.OBROTOR_ARTIKELOPTION_TYP_BLECHAUFHAENGUNG) Then
                If sz.ArtikelVersion = p_artikelOption.Version_Blechaufhaengung Then
                    Return sz
                End If
            End If

            ' This is reached only when a recognised type's version differs from the selected one,
            ' and it tells the caller to drop the row.
            Return Nothing
        End Function

    End Class

End Namespace
