Imports System.Drawing
Imports System.IO
Imports System.Xml
Imports Galnelio.Helper
Imports Galnelio.Typ
Imports Xunit

Public Class HelperTests

    <Fact>
    Public Sub DegreesAndRadiansConvertBothWays()
        ' Compared to 12 decimal places: rad(90) should give π/2.
        Assert.Equal(System.Math.PI / 2, Galnelio.Helper.Math.rad(90), 12)
        Assert.Equal(180.0, Galnelio.Helper.Math.grad(System.Math.PI), 12)
        ' The round trip of a negative angle must come back to -37.5.
        Assert.Equal(-37.5, Galnelio.Helper.Math.grad(Galnelio.Helper.Math.rad(-37.5)), 12)
    End Sub

    <Fact>
    Public Sub XmlStringsGiveTheirValueOrTheDefault()
        ' The dot is read as the decimal separator.
        Assert.Equal(12.5D, XML.XMLStringToDecimal("12.5", 0D))
        ' "1,5" is not accepted as a number, so the given default -3 comes back.
        Assert.Equal(-3D, XML.XMLStringToDecimal("1,5", -3D))
        ' Exponent notation is read: 2.5E-1 is 0.25.
        Assert.Equal(0.25, "2.5E-1".XMLStringToDouble(0))
        Assert.Equal(7.0, "".XMLStringToDouble(7))
        ' Surrounding spaces are tolerated, but a fraction ("4.2") or Nothing gives the default.
        Assert.Equal(42, XML.XMLStringToInt32(" 42 ", 0))
        Assert.Equal(9, XML.XMLStringToInt32("4.2", 9))
        Assert.Equal(9, XML.XMLStringToInt32(Nothing, 9))
        ' Boolean.ToString writes "True"; XmlConvert writes "true" and also reads "1".
        Assert.True(XML.XMLStringToBoolean("True"))
        Assert.True(XML.XMLStringToBoolean("1", False))
        Assert.False(XML.XMLStringToBoolean("false", True))
        ' "ja" is unreadable, so the default True is returned.
        Assert.True(XML.XMLStringToBoolean("ja", True))
    End Sub

    <Fact>
    Public Sub EnumsAreReadByNameAndUnknownNamesRefused()
        Assert.Equal(DayOfWeek.Friday, Galnelio.Helper.Enum.getEnumFromName(GetType(DayOfWeek), "Friday"))
        Assert.Equal("Monday", Galnelio.Helper.Enum.getEnumName(GetType(DayOfWeek), DayOfWeek.Monday))
        ' Nothing is expected to give Sunday, DayOfWeek's zero value. A name that isn't in the
        ' enum throws.
        Assert.Equal(DayOfWeek.Sunday, Galnelio.Helper.Enum.getEnumFromName(GetType(DayOfWeek), Nothing))
        Assert.Throws(Of ArgumentException)(Function() Galnelio.Helper.Enum.getEnumFromName(GetType(DayOfWeek), "Feiertag"))
    End Sub

    <Fact>
    Public Sub PointListsAreEqualOnlyInTheSameOrder()
        Dim a As New List(Of PointF) From {New PointF(0, 0), New PointF(1, 2)}
        Assert.True(Compare.Equals(a, New List(Of PointF) From {New PointF(0, 0), New PointF(1, 2)}))
        ' Equality is order-sensitive: the same points in swapped order differ.
        Assert.False(Compare.Equals(a, New List(Of PointF) From {New PointF(1, 2), New PointF(0, 0)}))
        Assert.False(Compare.Equals(a, Nothing))
        ' Two Nothing lists count as equal, but a list and Nothing do not.
        Assert.True(Compare.Equals(Nothing, Nothing))
    End Sub

    <Fact>
    Public Sub ListsAndPointsRoundTripAndTheReaderStandsAfterThem()
        Dim text As New StringWriter()
        Using writer As XmlWriter = XmlWriter.Create(text)
            writer.WriteStartElement("Daten")
            XML.WriteListToXML(Of Base)(writer, New List(Of Base) From {New Base("a"), New Base("b")})
            writer.WriteStartElement("Punkte")
            XML.AddPointFArrayToXML(writer, {New PointF(1.5F, -2.0F)})
            writer.WriteEndElement()
            writer.WriteStartElement("LeerePunkte")
            writer.WriteEndElement()
            writer.WriteElementString("Danach", "x")
            writer.WriteEndElement()
        End Using

        Using reader As XmlReader = XmlReader.Create(New StringReader(text.ToString()))
            reader.ReadStartElement("Daten")
            ' After the outer start tag, the reader stands on the list element written by
            ' WriteListToXML.
            Assert.Equal("ArrayOfBase", reader.LocalName)
            Assert.Equal({"a", "b"}, XML.ReadListFromXML(Of Base)(reader).Select(Function(b) b.TextKey))
            ' Each read is expected to leave the reader on the next element. The empty LeerePunkte
            ' then gives an empty array, and the reader ends on Danach.
            Assert.Equal({New PointF(1.5F, -2.0F)}, XML.XMLtoPointFArray(reader))
            Assert.Empty(XML.XMLtoPointFArray(reader))
            Assert.Equal("Danach", reader.LocalName)
        End Using
    End Sub

    <Fact>
    Public Sub TwelveMonthsCountTheLeapDayTheyHold()
        ' From March 2024 on, twelve months hold no leap day of 2024, giving 365. From November
        ' 2023 on, they include it, giving 366.
        Assert.Equal(365, EndOfYearWorker.GetTwelweWithAdditionalDaysDay(New With {.Year = 2024, .Month = 3}))
        Assert.Equal(366, EndOfYearWorker.GetTwelweWithAdditionalDaysDay(New With {.Year = 2023, .Month = 11}))
    End Sub

End Class
