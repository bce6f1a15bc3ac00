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
    ''' The navigation's roof drawing page is the page of the PV generator, with its menu over the drawing of 001.
    ''' </summary>
    <Fact>
    Public Sub DachzeichnungPageShowsTheRoofDrawingUnderItsMenu()
        Using frm As New FrmMain()
            frm.Show()
            Dim seite = DirectCast(ScreensTests.ZeigeSeite(frm, "Dachzeichnung"), GUI.PVGenerator.UserDachZeichnung)
            System.Windows.Forms.Application.DoEvents()
            Dim menu = seite.Controls.OfType(Of GUI.PVGenerator.UserMenuDachzeichnung)().Single()
            Dim dach = seite.Controls.OfType(Of Galnelio.Dachzeichnung.UserRoofComplete)().Single()
            Assert.True(dach.Visible)
            Assert.Equal(menu.Bottom, dach.Top)
            Assert.Equal(seite.ClientSize.Height, dach.Bottom)
        End Using
    End Sub

End Class
