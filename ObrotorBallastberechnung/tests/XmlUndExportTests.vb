Imports System.IO
Imports System.Linq
Imports System.Xml
Imports Galnelio.Typ
Imports Obrotor.Ballastberechnung
Imports Xunit

Public Class XmlUndExportTests

    ''' <summary>
    ''' The writer is disposed at End Using, which flushes it before ToString reads the buffer;
    ''' reading inside the Using could miss buffered output.
    ''' </summary>
    Private Shared Function Schreiben(p_Schreiben As Action(Of XmlWriter)) As String
        Dim text As New StringWriter()
        Using writer As XmlWriter = XmlWriter.Create(text)
            p_Schreiben(writer)
        End Using
        Return text.ToString()
    End Function

    Private Shared Sub Lesen(p_Xml As String, p_Lesen As Action(Of XmlReader))
        Using reader As XmlReader = XmlReader.Create(New StringReader(p_Xml))
            ' XmlWriter.Create writes an XML declaration by default. MoveToContent skips it, so
            ' ReadXml starts on the root element.
            reader.MoveToContent()
            p_Lesen(reader)
        End Using
    End Sub

    <Fact>
    Public Sub ArtikelOption_Xml_hin_und_zurueck()
        Dim optionen As New ArtikelOption(ArtikelVersion.OBROTOR_ARTIKELOPTION_VERSION14, ArtikelVersion.OBROTOR_ARTIKELOPTION_VERSION14,
                                          ArtikelVersion.OBROTOR_ARTIKELOPTION_VERSION13_zweiteilig, Entscheidung.JA)
        Dim gelesen As New ArtikelOption()
        Lesen(Schreiben(AddressOf optionen.WriteXml), AddressOf gelesen.ReadXml)

        Assert.Equal(14, gelesen.Version_Reihenverbinder.VersionsNUmmer)
        Assert.Equal(14, gelesen.Version_Blechaufhaengung.VersionsNUmmer)
        ' The two-part back-panel version reports VersionsNUmmer 132, which tells it apart from
        ' plain 13.
        Assert.Equal(132, gelesen.Version_Rueckwandblech.VersionsNUmmer)
        Assert.True(gelesen.Version_Rueckwandblech = ArtikelVersion.OBROTOR_ARTIKELOPTION_VERSION13_zweiteilig)
        Assert.True(gelesen.Version_Aktivieren = Entscheidung.JA)
    End Sub

    <Fact>
    Public Sub Kabelzubehoer_Xml_hin_und_zurueck()
        Dim zubehoer As New Kabelzubehoer(1, 2, 3, 4, 5, True)
        Dim gelesen As New Kabelzubehoer()
        Lesen(Schreiben(AddressOf zubehoer.WriteXml), AddressOf gelesen.ReadXml)

        Assert.Equal({1, 2, 3, 4, 5}, {gelesen.AnzahlDeckel, gelesen.AnzahlKabelklemmen, gelesen.AnzahlReihenverbinder380, gelesen.AnzahlReihenverbinder680, gelesen.AnzahlReihenverbinder1020})
        Assert.True(gelesen.VerwendeWerte)
    End Sub

    ''' <summary>
    ''' Jedes Feld _NNN_... steht in der Ausgabe an Position NNN; Nummern ohne Feld bleiben leer,
    ''' ebenso die Felder 078 und 125, die in der Ausgabe entfallen.
    ''' </summary>
    <Fact>
    Public Sub ImportExport_150_Zeilen_nach_Feldnummer()
        Dim export As New ImportExport()
        Dim felder = GetType(ImportExport).GetProperties().Where(Function(p) p.Name.StartsWith("_")).ToList()
        For Each feld In felder
            ' Each underscore property gets its own three-digit number, e.g. "042", so every
            ' output line shows which field filled it. The properties must accept a String, or
            ' SetValue throws.
            feld.SetValue(export, feld.Name.Substring(1, 3))
        Next

        Dim zeilen = export.getZeilen()

        Assert.Equal(150, zeilen.Count)
        For Each feld In felder
            Dim nummer As Integer = Integer.Parse(feld.Name.Substring(1, 3))
            ' The line list is zero-based, so field number n lands at index n − 1.
            Assert.Equal(If(nummer = 78 OrElse nummer = 125, "", feld.Name.Substring(1, 3)), zeilen(nummer - 1))
        Next
        ' Empty lines are the numbers with no field plus the two blanked fields. This count
        ' assumes no two fields share a number.
        Assert.Equal(150 - felder.Count + 2, zeilen.Where(Function(z) z = "").Count())
    End Sub

End Class
