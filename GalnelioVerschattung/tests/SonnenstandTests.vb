Imports System.IO
Imports System.Xml
Imports Galnelio.Verschattung.Sonnenstandsalgorithmus
Imports Xunit

Public Class SonnenstandTests

    ''' <summary>
    ''' Maps a test name to one of the algorithm instances. Any name other than the first two, not
    ''' just "SOLPOS", yields SOLPOS.
    ''' </summary>
    Private Shared Function Algorithmus(ByVal p_Name As String) As Sonnenstandsalgorithmus
        Select Case p_Name
            Case "DIN5034TEIL2" : Return SonnenstandsalgorithmusEnum.DIN5034TEIL2
            Case "SUNAE" : Return SonnenstandsalgorithmusEnum.SUNAE
            Case Else : Return SonnenstandsalgorithmusEnum.SOLPOS
        End Select
    End Function

    ' Munich, 21 June 2020, 13:00 summer time: azimuth about 171.5°, elevation about 65.2°.
    <Theory>
    <InlineData("DIN5034TEIL2")>
    <InlineData("SUNAE")>
    <InlineData("SOLPOS")>
    Public Sub SunPositionOfMunichAtMidsummer(ByVal p_Name As String)
        Dim az As Double
        Dim h As Double
        ' SunPosition returns azimuth and elevation through its first two arguments. The last
        ' argument is the zone offset in hours, 2 for summer time here, and the narrow ranges must
        ' hold for all three algorithms.
        Algorithmus(p_Name).SunPosition(az, h, New Date(2020, 6, 21, 13, 0, 0), 48.1, 11.6, 2)
        Assert.InRange(az, 171.2, 171.9)
        Assert.InRange(h, 65.0, 65.4)
    End Sub

    ' Sydney, 21 December 2021, 12:00 summer time: the sun stands north-east (about 51.5°), high up.
    ' SUNAE turns its azimuth into the right half-circle by the sign of the latitude.
    <Fact>
    Public Sub SunaeSouthOfTheEquator()
        Dim az As Double
        Dim h As Double
        ' Latitude is negative south of the equator, and 11 is the summer-time zone offset.
        SonnenstandsalgorithmusEnum.SUNAE.SunPosition(az, h, New Date(2021, 12, 21, 12, 0, 0), -33.87, 151.21, 11)
        Assert.InRange(az, 51.0, 52.2)
        Assert.InRange(h, 74.0, 74.7)
    End Sub

    ' Auckland, 15 January 2020, 12:00 summer time (zone +13, 23:00 UT the day before): the sun
    ' stands north-east, about 57.6° and 65.0°.
    <Fact>
    Public Sub SolPosInAZoneBeyondTwelveHours()
        Dim az As Double
        Dim h As Double
        SonnenstandsalgorithmusEnum.SOLPOS.SunPosition(az, h, New Date(2020, 1, 15, 12, 0, 0), -36.85, 174.76, 13)
        Assert.InRange(az, 57.5, 57.8)
        Assert.InRange(h, 64.95, 65.1)
    End Sub

    <Fact>
    Public Sub SunlitWindowOfAFlatRoof()
        Dim aufgang As Date
        Dim untergang As Date
        ' The arguments after the coordinates include the roof's azimuth 180 and tilt 0. The first
        ' and last sunlit moments come back through the two final arguments and must fall within
        ' 12-minute windows.
        SonnenstandsalgorithmusEnum.DIN5034TEIL2.calcSunRiseSetAndSunSet(New Date(2020, 6, 21), 2, 48.1, 11.6, 180, 0, 0D, 0D, aufgang, untergang)
        Assert.InRange(aufgang, New Date(2020, 6, 21, 5, 10, 0), New Date(2020, 6, 21, 5, 22, 0))
        Assert.InRange(untergang, New Date(2020, 6, 21, 21, 10, 0), New Date(2020, 6, 21, 21, 22, 0))
    End Sub

    ' A steep roof facing north gets no sun at midwinter: both times keep their incoming values.
    <Fact>
    Public Sub SunlitWindowOfANorthRoofInWinterStaysEmpty()
        ' Both start at Date.MinValue, so the asserts can tell that the method wrote nothing.
        Dim aufgang As Date = Date.MinValue
        Dim untergang As Date = Date.MinValue
        SonnenstandsalgorithmusEnum.SOLPOS.calcSunRiseSetAndSunSet(New Date(2020, 12, 21), 1, 48.1, 11.6, 0, 45, 0D, 0D, aufgang, untergang)
        Assert.Equal(Date.MinValue, aufgang)
        Assert.Equal(Date.MinValue, untergang)
    End Sub

    <Theory>
    <InlineData("DIN5034TEIL2")>
    <InlineData("SUNAE")>
    <InlineData("SOLPOS")>
    Public Sub AlgorithmRoundTripsThroughXml(ByVal p_Name As String)
        Dim original As Sonnenstandsalgorithmus = Algorithmus(p_Name)
        Dim text As New StringWriter()
        ' The writer has to be disposed before text.ToString() is read, because XmlWriter buffers
        ' its output until it is closed.
        Using writer As XmlWriter = XmlWriter.Create(text)
            writer.WriteStartElement("Projekt")
            Sonnenstandsalgorithmus.addSonnenstandsalgorithmusToXML(writer, original)
            writer.WriteEndElement()
        End Using
        Using reader As XmlReader = XmlReader.Create(New StringReader(text.ToString()))
            ' MoveToContent places the reader on the Projekt start element before
            ' CreateInstanceFromXML reads from it.
            reader.MoveToContent()
            Dim gelesen As Sonnenstandsalgorithmus = Sonnenstandsalgorithmus.CreateInstanceFromXML(reader)
            ' The object read back must have the same runtime type and must also compare equal
            ' through the = operator.
            Assert.IsType(original.GetType(), gelesen)
            Assert.True(gelesen = original)
        End Using
    End Sub

    <Fact>
    Public Sub AlgorithmsEqualOnlyThemselves()
        Assert.True(SonnenstandsalgorithmusEnum.SUNAE = SonnenstandsalgorithmusEnum.SUNAE)
        Assert.True(SonnenstandsalgorithmusEnum.DIN5034TEIL2 <> SonnenstandsalgorithmusEnum.SUNAE)
        Assert.True(SonnenstandsalgorithmusEnum.SOLPOS <> SonnenstandsalgorithmusEnum.DIN5034TEIL2)
        ' Equals with Nothing returns False instead of throwing. ToString gives the display name,
        ' not the upper-case member name.
        Assert.False(SonnenstandsalgorithmusEnum.SOLPOS.Equals(Nothing))
        Assert.Equal("SolPos", SonnenstandsalgorithmusEnum.SOLPOS.ToString())
    End Sub

End Class
