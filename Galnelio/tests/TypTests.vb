Imports System.IO
Imports System.Xml
Imports Galnelio.Typ
Imports Xunit

Public Class TypTests

    ''' <summary>
    ''' Schreibe wraps the value in a Wert element inside Liste and puts a Danach element after it.
    ''' This lets tests check where ReadXml leaves the reader.
    ''' </summary>
    Private Shared Function Schreibe(ByVal p_Typ As Base) As String
        Dim text As New StringWriter()
        Using writer As XmlWriter = XmlWriter.Create(text)
            writer.WriteStartElement("Liste")
            writer.WriteStartElement("Wert")
            p_Typ.WriteXml(writer)
            writer.WriteEndElement()
            writer.WriteElementString("Danach", "x")
            writer.WriteEndElement()
        End Using
        Return text.ToString()
    End Function

    <Fact>
    Public Sub ValuesAreEqualByTextKey()
        Assert.True(New Base("Typ.A") = New Base("Typ.A"))
        Assert.True(New Base("Typ.A") <> New Base("Typ.B"))
        ' Comparing with Nothing is false one-sided and true when both sides are Nothing.
        Assert.False(New Base("Typ.A") = Nothing)
        Assert.True(CType(Nothing, Base) = Nothing)
        ' Contains finds a new instance with JA's key, so the lookup goes by equality and not by
        ' reference.
        Assert.Contains(New Entscheidung(Entscheidung.JA.TextKey), New List(Of Base) From {Entscheidung.NEIN, Entscheidung.JA})
        Assert.Equal(New Base("Typ.A").GetHashCode(), New Base("Typ.A").GetHashCode())
        ' Copy gives a different object that still compares equal.
        Dim kopie As Entscheidung = Entscheidung.NEIN.Copy()
        Assert.NotSame(Entscheidung.NEIN, kopie)
        Assert.True(kopie = Entscheidung.NEIN)
    End Sub

    <Fact>
    Public Sub XmlRoundTripKeepsTheTextKeyAndLeavesTheReaderAfterTheElement()
        Using reader As XmlReader = XmlReader.Create(New StringReader(Schreibe(Entscheidung.JA)))
            reader.ReadStartElement("Liste")
            Dim gelesen As New Entscheidung()
            ' ReadXml starts on the Wert element and must leave the reader on the element after
            ' it, Danach.
            gelesen.ReadXml(reader)
            Assert.True(gelesen = Entscheidung.JA)
            Assert.Equal("Danach", reader.LocalName)
        End Using
    End Sub

    <Fact>
    Public Sub AnEmptyElementIsConsumed()
        Using reader As XmlReader = XmlReader.Create(New StringReader("<Liste><Wert /><Wert><Unbekannt><a /></Unbekannt></Wert><Danach /></Liste>"))
            reader.ReadStartElement("Liste")
            Dim gelesen As New Entscheidung()
            ' The first Wert is empty. Reading it must move the reader on to the second Wert, not
            ' stick on the self-closed tag.
            gelesen.ReadXml(reader)
            Assert.Equal("Wert", reader.LocalName)
            ' The second Wert holds only an unknown child. It is skipped whole, and TextKey stays
            ' empty.
            gelesen.ReadXml(reader)
            Assert.Equal("Danach", reader.LocalName)
            Assert.Equal(String.Empty, gelesen.TextKey)
        End Using
    End Sub

End Class
