' Defines the article versions an Obrotor part can come in as five shared instances built once in
' the shared constructor. Each instance pairs a text key with an integer version number. The
' getArtikelVersion overloads hand out these same instances, either all of them or the subset
' allowed for a given ArtikelVersion_Typ. getVersionFromVersionNummer searches the full list by
' number. ReadXml and WriteXml persist only the text key and the number, so a read fills the
' object being read rather than returning one of the shared instances.
Imports Galnelio.Typ
Imports System.Xml


Public Class ArtikelVersion
    Inherits Base

    ''' <summary>
    ''' Shared instances with the numbers 13, 14, 141, 142 and 132; these are all distinct, so
    ''' getVersionFromVersionNummer finds at most one match.
    ''' </summary>
    Public Shared OBROTOR_ARTIKELOPTION_VERSION13 As ArtikelVersion
    Public Shared OBROTOR_ARTIKELOPTION_VERSION14 As ArtikelVersion

    Public Shared OBROTOR_ARTIKELOPTION_VERSION14_einteilig As ArtikelVersion
    Public Shared OBROTOR_ARTIKELOPTION_VERSION14_zweiteilig As ArtikelVersion

    Public Shared OBROTOR_ARTIKELOPTION_VERSION13_zweiteilig As ArtikelVersion


    ''' <summary>
    ''' Stays 0 after the parameterless or text-key-only constructor until ReadXml or the property
    ''' sets it.
    ''' </summary>
    Private m_VersionsNummer As Integer

    ''' <summary>
    ''' Runs once, before any shared member is first used, so the five fields are set before the
    ''' lookup functions read them.
    ''' </summary>
    Shared Sub New()

        OBROTOR_ARTIKELOPTION_VERSION13 = New ArtikelVersion(My.Resources.Typ_Text_ArtikelVersionOBROTOR_VERSION13, 13)
        OBROTOR_ARTIKELOPTION_VERSION14 = New ArtikelVersion(My.Resources.Typ_Text_ArtikelVersionOBROTOR_VERSION14, 14)

        OBROTOR_ARTIKELOPTION_VERSION14_einteilig = New ArtikelVersion(My.Resources.Schluessel_Ausgabe_Version14EinteiligCShort, 141)
        OBROTOR_ARTIKELOPTION_VERSION14_zweiteilig = New ArtikelVersion(My.Resources.Schluessel_Ausgabe_Version14ZweiteiligCShort, 142)

        OBROTOR_ARTIKELOPTION_VERSION13_zweiteilig = New ArtikelVersion(My.Resources.Schluessel_Ausgabe_Version13CZweiteilig, 132)

    End Sub

#Region "XML Read/Write"

    ''' <summary>
    ''' liest die Versionsinformation
    ''' </summary>
    ''' <param name="reader"><see cref="XmlReader"/></param>
    Public Overrides Sub ReadXml(ByVal reader As XmlReader)
        Try
            ' An empty element has no children; ReadElementString consumes it and the object keeps
            ' its current values.
            Dim wasEmpty As Boolean = reader.IsEmptyElement ' Check if element is empty

            If wasEmpty Then
                reader.ReadElementString()
                Return
            End If

            Dim startElement As String = reader.LocalName
            ' Keeps the wrapper's name so the loop can recognise its end tag; children are matched
            ' by local name only.
            reader.ReadStartElement(startElement)

            ' ReadElementString and Skip each move past a whole child element, so only other nodes
            ' such as whitespace need the explicit Read below.
            While Not (reader.LocalName = startElement And reader.NodeType = XmlNodeType.EndElement)

                If reader.NodeType = XmlNodeType.Element Then

                    Dim reader_Inhalt As String = reader.LocalName

                    If reader_Inhalt = My.Resources.Resource_EigenschaftName_TextKey Then

                        'Auslesen des passenden Textkeys
                        Me.TextKey = reader.ReadElementString()

                    ElseIf reader_Inhalt = My.Resources.Resource_EigenschaftName_ArtikelVersionsNummer Then

                        'auslesen der Versionsnummer
                        m_VersionsNummer = XmlConvert.ToInt32(reader.ReadElementString())

                    Else

                        'unbekanntes Element überspringen
                        reader.Skip()

                    End If

                Else

                    ' At the end of the input the method returns without reading the end tag.
                    If Not reader.Read() Then
                        Return
                    End If

                End If

            End While

            ' Consumes the closing tag, so the caller's reader then sits on the next sibling.
            reader.ReadEndElement()

        Catch ex As Exception
            ' Rethrows unchanged, including the FormatException or OverflowException that
            ' XmlConvert.ToInt32 raises on a bad number.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Schreibt die Daten in den <see cref="XmlWriter"/>.
    ''' </summary>
    ''' <param name="writer"><see cref="XmlWriter"/></param>
    Public Overrides Sub WriteXml(ByVal writer As XmlWriter)


        ' Writes only the two child elements and leaves the enclosing element to the caller, while
        ' ReadXml consumes that element itself.
        writer.WriteElementString(My.Resources.Resource_EigenschaftName_TextKey, Me.TextKey)

        writer.WriteElementString(My.Resources.Resource_EigenschaftName_ArtikelVersionsNummer, XmlConvert.ToString(m_VersionsNummer))


    End Sub
#End Region

    Public Sub New()
        MyBase.New()
    End Sub

    Sub New(ByVal p_TextKey As String)

        MyBase.New()
        Me.TextKey = p_TextKey

    End Sub

    Sub New(ByVal p_TextKey As String, p_VersionNummer As Integer)

        MyBase.New()
        Me.TextKey = p_TextKey
        Me.m_VersionsNummer = p_VersionNummer
    End Sub

    ''' <summary>
    ''' The lists below hand out the shared instances directly, so setting this on one of them
    ''' changes it for every holder.
    ''' </summary>
    Public Property VersionsNUmmer As Integer
        Get
            Return Me.m_VersionsNummer
        End Get
        Set(value As Integer)
            Me.m_VersionsNummer = value
        End Set
    End Property

    ''' <summary>
    ''' Shadows rather than overrides, so a call through a Base reference reaches the base Copy;
    ''' only the overridden Clone below leads here.
    ''' </summary>
    Public Shadows Function Copy() As ArtikelVersion
        ' Erzeuge eine neue instanz
        Dim VersionCopy As New ArtikelVersion(Me.TextKey, Me.m_VersionsNummer)

        ' Return the instance
        Return VersionCopy
    End Function

    Public Overrides Function Clone() As Object
        ' Delegiere die Anfrage
        Return Me.Copy
    End Function

    ''' <summary>
    ''' Returns a new array on each call, but its elements are the shared instances; their order
    ''' decides which match the number search meets first.
    ''' </summary>
    Public Shared Function getArtikelVersion() As ArtikelVersion()

        Dim Version() As ArtikelVersion
        Version = {OBROTOR_ARTIKELOPTION_VERSION13, OBROTOR_ARTIKELOPTION_VERSION14, OBROTOR_ARTIKELOPTION_VERSION14_einteilig, _
                   OBROTOR_ARTIKELOPTION_VERSION14_zweiteilig, OBROTOR_ARTIKELOPTION_VERSION13_zweiteilig}
        Return Version
    End Function


    ''' <summary>
    ''' For example, Reihenverbinder with VERSION14 gives 13 and 14, and with VERSION13 or Nothing
    ''' it gives only 13. Blechaufhaengung gives 13 and 14 whatever the second argument is.
    ''' Rueckwandblech gives the 14 one-part, 14 two-part and 13 two-part entries. Any other type
    ''' gives Nothing, which callers must check for.
    ''' </summary>
    Public Shared Function getArtikelVersion(ByVal p_obj As ArtikelVersion_Typ, ByVal p_versionBlechaufhaengung As ArtikelVersion) As ArtikelVersion()


        Dim Version() As ArtikelVersion
        Dim der_Aufhaenger_ist_ein_Rueckwandblech As Boolean
        Dim der_Aufhaenger_ist_ein_Reihenverbinder As Boolean
        Dim der_Aufhaenger_ist_eine_Blechaufhaengung As Boolean


        'abfrage ob es ein Rückwandblech ist
        der_Aufhaenger_ist_ein_Rueckwandblech = p_obj = ArtikelVersion_Typ.OBROTOR_ARTIKELOPTION_TYP_RUECKWANDBLECH

        If der_Aufhaenger_ist_ein_Rueckwandblech Then

            'Ein Rückwandblech kann mit SW14 ein- oder zweiteilig oder mit SW13 zweiteilig kombiniert werden
            Version = {OBROTOR_ARTIKELOPTION_VERSION14_einteilig, OBROTOR_ARTIKELOPTION_VERSION14_zweiteilig, _
                       OBROTOR_ARTIKELOPTION_VERSION13_zweiteilig}

        ElseIf p_obj = ArtikelVersion_Typ.OBROTOR_ARTIKELOPTION_TYP_REIHENVERBINDER AndAlso _
               p_versionBlechaufhaengung IsNot Nothing AndAlso _
               p_versionBlechaufhaengung = OBROTOR_ARTIKELOPTION_VERSION14 Then

            'Ist die Blechaufhängung in SW14, kann der R Verbinder mit 13 oder 14 kombiniert werden
            Version = {OBROTOR_ARTIKELOPTION_VERSION13, OBROTOR_ARTIKELOPTION_VERSION14}

        Else

            'ist es ein  R Verbinder
            der_Aufhaenger_ist_ein_Reihenverbinder = p_obj = ArtikelVersion_Typ.OBROTOR_ARTIKELOPTION_TYP_REIHENVERBINDER

            If der_Aufhaenger_ist_ein_Reihenverbinder Then

                Version = {OBROTOR_ARTIKELOPTION_VERSION13}

            Else

                'ist es ein Blechaufhängung
                der_Aufhaenger_ist_eine_Blechaufhaengung = p_obj = ArtikelVersion_Typ.OBROTOR_ARTIKELOPTION_TYP_BLECHAUFHAENGUNG

                If der_Aufhaenger_ist_eine_Blechaufhaengung Then

                    Version = {OBROTOR_ARTIKELOPTION_VERSION13, OBROTOR_ARTIKELOPTION_VERSION14}

                Else

                    'Wenn es keine Artikel version gibt, dann wird Ergebnis=nichts zurückgegeben
                    Version = Nothing

                End If

            End If

        End If

        Return Version

    End Function

    ''' <summary>
    ''' For example, "142" passes both checks, CInt gives 142, and the fourth entry is returned;
    ''' "15" matches no entry and yields Nothing.
    ''' </summary>
    Public Shared Function getVersionFromVersionNummer(ByVal p_string As String) As ArtikelVersion

        'Wenn es keine Artikel version gibt, dann wird Ergebnis=nichts zurückgegeben
        Dim Version() As ArtikelVersion
        Dim Counter As Integer

        'finde alle Versions und teste ob deren versionsNummer 
        'dem Eingabetext p_string entspricht.
        Dim Versionskandidat As ArtikelVersion

        If String.IsNullOrEmpty(p_string) Then

            Return Nothing

        End If

        ' IsNumeric also accepts text such as "13.5" or very large numbers; CInt then rounds the
        ' first, and for the second it throws OverflowException when the value is beyond Integer
        ' range.
        If Not IsNumeric(p_string) Then

            Return Nothing

        End If

        Version = getArtikelVersion()

        Counter = 0

        While Counter < Version.Length

            Versionskandidat = Version(Counter)

            ' abfrage, ob die Versionsnummer p_string mit der Nummer dieses Kandidaten übereinstimmt
            If Versionskandidat.VersionsNUmmer = CInt(p_string) Then

                Return Versionskandidat

            End If

            Counter = Counter + 1
        End While

        Return Nothing

    End Function

End Class
