Imports System.IO
Imports System.Xml.Serialization
Imports Galnelio.Dachzeichnung.BedarfsListe
Imports Xunit

''' <summary>
''' Checks that Copy gives lists independent of the original, and that an XML round trip keeps every
''' rail list and all nine counters.
''' </summary>
Public Class BedarfsListeTests

    <Fact>
    Public Sub XmlRoundTripKeepsRailListsAndCounters()
        ' End clamps come before middle clamps in the constructor.
        Dim liste As New BedarfsListe(New List(Of BedarfslisteItem) From {New BedarfslisteItem(11, 4, 2.5D), New BedarfslisteItem(12, 1, 1D)},
                                      New List(Of BedarfslisteItem) From {New BedarfslisteItem(21, 6, 1D)},
                                      New List(Of BedarfslisteItem), 3, 2, 5, 40, 6, 7, 8, 14, 1)
        ' The copy must hold its own lists: removing from one list of the copy and adding to
        ' another must leave the original's counts at 2 and 0.
        Dim kopie As BedarfsListe = liste.Copy()
        Assert.True(BedarfsListe.Equals(liste, kopie))
        kopie.ListeQuerMontageSchienen.RemoveAt(0)
        kopie.ListeMittelQuerSchienen.Add(New BedarfslisteItem(31, 2, 1D))
        Assert.Equal(2, liste.ListeQuerMontageSchienen.Count)
        Assert.Empty(liste.ListeMittelQuerSchienen)

        Dim serializer As New XmlSerializer(GetType(BedarfsListe))
        Dim text As New StringWriter()
        serializer.Serialize(text, liste)
        Dim gelesen As BedarfsListe = CType(serializer.Deserialize(New StringReader(text.ToString())), BedarfsListe)

        Assert.Equal(2, gelesen.ListeQuerMontageSchienen.Count)
        ' The = operator compares items by value, so an item read back must equal one newly built
        ' from 11, 4 and 2.5.
        Assert.True(gelesen.ListeQuerMontageSchienen(0) = New BedarfslisteItem(11, 4, 2.5D))
        Assert.True(gelesen.ListeQuerMontageSchienen(1) = liste.ListeQuerMontageSchienen(1))
        Assert.True(gelesen.ListeGrundMontageSchienen(0) = liste.ListeGrundMontageSchienen(0))
        ' Changing only the middle value from 6 to 5 must make the items unequal.
        Assert.False(gelesen.ListeGrundMontageSchienen(0) = New BedarfslisteItem(21, 5, 1D))
        ' A list that was empty must come back empty.
        Assert.Empty(gelesen.ListeMittelQuerSchienen)
        ' The nine counters must come back in the order the constructor took them.
        Assert.Equal({3, 2, 5, 40, 6, 7, 8, 14, 1}, {gelesen.AnzahlDerSchnittpunkteDerSchienen, gelesen.AnzahlDerSchnittpunkteMittelschieneGrundschiene,
                                                     gelesen.AnzahlAufstaenderungsStuetzen_St, gelesen.AnzahlBefestigungsmittel_St, gelesen.AnzahlConsolenElemente_St,
                                                     gelesen.AnzahlIndachElemente_St, gelesen.AnzahlEndklemmen_St, gelesen.AnzahlMittelklemmen_St, gelesen.AnzahlDialogVertrebungAufstaenderung_St})
    End Sub

End Class
