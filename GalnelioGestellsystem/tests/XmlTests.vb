Imports System.Globalization
Imports System.Threading
Imports System.Xml
Imports Galnelio.Dachzeichnung
Imports Galnelio.Gestellsystem
Imports Galnelio.Gestellsystem.GSysDatas
Imports Xunit

Public Class XmlTests

    ''' <summary>
    ''' The text is read only after End Using, because disposing the writer flushes what it buffered
    ''' into the StringBuilder.
    ''' </summary>
    Private Shared Function schreibe(ByVal p_Schreiben As Action(Of XmlWriter)) As String
        Dim text As New Text.StringBuilder
        Using writer As XmlWriter = XmlWriter.Create(text)
            p_Schreiben(writer)
        End Using
        Return text.ToString
    End Function

    ''' <summary>
    ''' XmlWriter.Create puts an XML declaration first. MoveToContent skips it, so ReadXml starts on
    ''' the root element.
    ''' </summary>
    Private Shared Sub lese(ByVal p_Xml As String, ByVal p_Lesen As Action(Of XmlReader))
        Using reader As XmlReader = XmlReader.Create(New IO.StringReader(p_Xml))
            reader.MoveToContent()
            p_Lesen(reader)
        End Using
    End Sub

    ''' <summary>
    ''' The change and its module, with corners and a rail part, are read back, also where the
    ''' culture writes a decimal comma.
    ''' </summary>
    <Fact>
    Public Sub PVmodul_veraendert_GSys_liest_sein_Modul_zurueck()
        ' Saves the thread's culture and switches to de-DE, whose decimal separator is a comma.
        ' The Finally block puts the old culture back so that later tests on this thread are not
        ' affected.
        Dim kultur As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Try
            Dim modul As PVmodulGSys = TestDach.modul("M1", 2000, 1500, 1000, 1700)
            modul.ListeZugehoerigerSchienen.Add(New SchienenteilGSys(7, New PunktGSys(2000, 1840), New PunktGSys(3000, 1840), 50, 3, enumArtDerSchiene.Grundschiene))
            ' Call lets the statement begin with New, which Visual Basic does not otherwise allow.
            ' The value 12.5 has a fractional part, so a comma written in place of a point would
            ' show up when it is read back.
            Dim xml As String = schreibe(Sub(w) Call New PVmodul_veraendert_GSys(modul, 12.5D).WriteXml(w))

            Dim gelesen As New PVmodul_veraendert_GSys
            lese(xml, Sub(r) gelesen.ReadXml(r))

            Assert.Equal(12.5D, gelesen.X_oder_Y)
            Assert.Equal("M1", gelesen.PVmodul.ID)
            ' The module is 1700 high and 1000 wide, so the portrait flag set in TestDach.modul
            ' reads back as HOCHKANT.
            Assert.Equal(enumModulmontage.HOCHKANT, gelesen.PVmodul.Modulausrichtung)
            Assert.Equal("(2000/1500) (2000/3200) (3000/3200) (3000/1500)", String.Join(" ", gelesen.PVmodul.ListeEckpunkteModul_mm))
            Dim schiene As SchienenteilGSys = Assert.Single(gelesen.PVmodul.ListeZugehoerigerSchienen)
            Assert.True(SchienenteilGSys.Equals(modul.ListeZugehoerigerSchienen(0), schiene))
        Finally
            Thread.CurrentThread.CurrentCulture = kultur
        End Try
    End Sub

    ''' <summary>
    ''' The mounting-system type is read back by its text key, with the limits of that type.
    ''' </summary>
    <Fact>
    Public Sub BasisDatenGestellsystem_liest_die_Art_mit_ihren_Grenzwerten()
        Dim basis As New BasisDatenGestellsystem
        basis.Name = "Test"
        basis.GestellsystemTyp = Typ.ArtGSys.ZWEILAGIG_KLEMMSYSTEM
        basis.Endklemmabstand_mm = 50
        Dim xml As String = schreibe(Sub(w) basis.WriteXml(w))

        Dim gelesen As New BasisDatenGestellsystem
        lese(xml, Sub(r) gelesen.ReadXml(r))

        Assert.Equal("Test", gelesen.Name)
        Assert.Equal(50D, gelesen.Endklemmabstand_mm)
        ' The value read back is a different object from the shared field, so the type is compared
        ' with its = and <> operators, not by reference.
        Assert.NotSame(Typ.ArtGSys.ZWEILAGIG_KLEMMSYSTEM, gelesen.GestellsystemTyp)
        Assert.True(gelesen.GestellsystemTyp = Typ.ArtGSys.ZWEILAGIG_KLEMMSYSTEM)
        Assert.True(gelesen.GestellsystemTyp <> Typ.ArtGSys.EINLEGESYSTEM)
        Assert.Equal(400D, gelesen.GestellsystemTyp.max_Kragarm_mm)
        Assert.Equal(1200D, gelesen.GestellsystemTyp.max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm)
    End Sub

    <Fact>
    Public Sub DreieckGSys_liest_seine_Punkte_zurueck()
        Dim dreieck As New DreieckGSys(New PunktGSys(0, 0), New PunktGSys(1000, 0), New PunktGSys(0, 500.5D), 1.35D)
        ' The triangle writes only its inner content, so the test supplies the enclosing element
        ' that the reader is positioned on.
        Dim xml As String = schreibe(Sub(w)
                                         w.WriteStartElement("Form")
                                         dreieck.WriteXml(w)
                                         w.WriteEndElement()
                                     End Sub)

        Dim gelesen As New DreieckGSys
        lese(xml, Sub(r) gelesen.ReadXml(r))

        ' Equals is called both directly and through the base type, which checks that both calls
        ' agree on a triangle read back.
        Assert.True(dreieck.Equals(gelesen))
        Assert.True(CType(dreieck, GrafikElementGSys).Equals(gelesen))
        ' The legs are 1000 and 500.5 mm, so the area is 1000 · 500.5 / 2 = 250250 mm², which is
        ' 0.25025 m².
        Assert.Equal(0.25025D, gelesen.getFlaeche_qm)
    End Sub

    ''' <summary>
    ''' A module whose orientation or rail cannot be read is reported to the caller, not left
    ''' half read.
    ''' </summary>
    <Fact>
    Public Sub PVmodulGSys_meldet_was_es_nicht_lesen_kann()
        ' Two bad inputs are checked: an unknown orientation text raises ArgumentException, and an
        ' unknown rail kind inside the nested rail element raises InvalidOperationException.
        Assert.Throws(Of ArgumentException)(Sub() lese("<PVmodulGSys><ID>M1</ID><Modulausrichtung>SCHRAEG</Modulausrichtung></PVmodulGSys>", Sub(r) Call New PVmodulGSys().ReadXml(r)))
        Assert.Throws(Of InvalidOperationException)(Sub() lese("<PVmodulGSys><ArrayOfSchienenteilGSys><SchienenteilGSys><SchienenteilGSys><ArtDerSchiene>Holzlatte</ArtDerSchiene></SchienenteilGSys></SchienenteilGSys></ArrayOfSchienenteilGSys></PVmodulGSys>", Sub(r) Call New PVmodulGSys().ReadXml(r)))
    End Sub

End Class
