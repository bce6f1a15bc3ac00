Imports System.IO
Imports System.Xml.Serialization
Imports Xunit

Public Class ProjektTests

    Private Shared Function Lesen(Of T)(ByVal p_Xml As String) As T
        Return CType(New XmlSerializer(GetType(T)).Deserialize(New StringReader(p_Xml)), T)
    End Function

    Private Shared Function Schreiben(Of T)(ByVal p_Obj As T) As String
        Dim writer As New StringWriter()
        Call New XmlSerializer(GetType(T)).Serialize(writer, p_Obj)
        Return writer.ToString()
    End Function

    ''' <summary>
    ''' A location read from XML keeps its snow-load zone and writes it again.
    ''' </summary>
    <Fact>
    Public Sub StandortXmlRoundTrip()
        Dim xml As String = "<Standort><Unbekannt a=""1""><x/></Unbekannt><Regelschneelast_Zone>2a</Regelschneelast_Zone></Standort>"
        Dim standort As Galnelio.Standort.Standort = Lesen(Of Galnelio.Standort.Standort)(xml)
        Assert.Equal("2a", standort.Regelschneelast_Zone)
        Assert.Contains("<Regelschneelast_Zone>2a</Regelschneelast_Zone>", Schreiben(standort))
    End Sub

    ''' <summary>
    ''' A project read from XML keeps its combinations and writes them again.
    ''' </summary>
    <Fact>
    Public Sub ProjektXmlRoundTrip()
        Dim xml As String = "<Projekt><Unbekannt/><Kombination><Data/><Data/></Kombination></Projekt>"
        Dim projekt As Projekt = Lesen(Of Projekt)(xml)
        Assert.Equal(2, projekt.Kombination.Count)
        Assert.Equal(2, Lesen(Of Projekt)(Schreiben(projekt)).Kombination.Count)
    End Sub

    ''' <summary>
    ''' The navigation's roof drawing page is the page of the PV generator, with its menu over the drawing of GalnelioDachzeichnung.
    ''' </summary>
    <Fact>
    Public Sub DachzeichnungPageShowsTheRoofDrawingUnderItsMenu()
        Using frm As New FrmMain()
            frm.Show()
            Dim rahmen As System.Windows.Forms.Control = ScreensTests.ZeigeSeite(frm, "Dachzeichnung")
            System.Windows.Forms.Application.DoEvents()
            Assert.Single(rahmen.Controls.OfType(Of GUI.PVGenerator.UserMenuDachzeichnung)())
            Dim seite = rahmen.Controls.OfType(Of GUI.PVGenerator.UserDachZeichnung)().Single()
            Dim dach = seite.Controls.OfType(Of Galnelio.Dachzeichnung.UserRoofComplete)().Single()
            Assert.True(dach.Visible)
            Assert.Equal(seite.ClientSize, dach.Size)
        End Using
    End Sub

    ''' <summary>
    ''' The registration with the Bundesnetzagentur carries its content to the printing base and, unlike the
    ''' base, always prints the lower-left information block, with nothing added to it.
    ''' </summary>
    <Fact>
    Public Sub AnmeldungBundesnetzagenturPrintsTheLowerLeftBlockAlways()
        Dim punkte As New Dictionary(Of Integer, List(Of List(Of String)))
        Dim anmeldung As Galnelio.Druck.PrintRangeAnmeldungBundesnetzagentur2011 = New Galnelio.Sprache.EEG_Abwicklung2.PrintRangeAnmeldungBundesnetzagentur(True, New List(Of String) From {"Anmeldung"}, "a", "b", punkte, "Weg 1", "12/3", "12345", "Ort", 9.5D, "r", "e", "t", "8-16", "f", "0", "s")
        Assert.Equal(9.5D, anmeldung.NennleistungModule)
        Assert.Same(punkte, anmeldung.NummeriertePunkte)
        Assert.Equal("s", anmeldung.Schriftlich)
        Assert.True(anmeldung.shouldPrintInformationOnTheLeftBottom())
        Assert.False(anmeldung.addInformationOnTheLeftBottom())
    End Sub

End Class
