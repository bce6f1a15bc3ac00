Imports System.Collections.Generic
Imports System.IO
Imports Galnelio.Wirtschaftlichkeit

''' <summary>
''' The program's settings for the economics part: the feed-in tariff file that ships beside the
''' program, the text lookup and the text prefixes. The program creates it once at its start
''' (New WirtschaftlichkeitInit()); InitKlasse.Init then holds it.
''' </summary>
Public Class WirtschaftlichkeitInit
    Inherits InitKlasse

    ''' <summary>
    ''' Enters in the program's text table the texts that GalnelioWirtschaftlichkeit asks for by their own key: the depreciation
    ''' methods, yes and no, the liquidity plan's title, notes and caption row, and the titles and lines of
    ''' the tooltip that names a credit row's credit.
    ''' </summary>
    Public Sub New()
        Galnelio.Sprache.Sprache.setText("DSG003033", "Linear")
        Galnelio.Sprache.Sprache.setText("DSG003034", "Degressiv")
        Galnelio.Sprache.Sprache.setText("com.Auswahlmoeglichkeiten.Ja", "Ja")
        Galnelio.Sprache.Sprache.setText("com.Auswahlmoeglichkeiten.Nein", "Nein")
        Galnelio.Sprache.Sprache.setText("TableWorkingCapital", "Liquiditätsplan")
        Galnelio.Sprache.Sprache.setText("TableWorkingCapitalInfoHeader", "Die Zahlungen der Anlage je Jahr in Euro.")
        Galnelio.Sprache.Sprache.setText("TableWorkingCapitalInfo", "Schrittweite: {0} Jahr(e).")
        Galnelio.Sprache.Sprache.setText("RevenueDivergeFromEstimate", "Die Erlöse können von der Schätzung abweichen.")
        Galnelio.Sprache.Sprache.setText("EEGRatesRef", "Vergütung nach den Sätzen des EEG.")
        Galnelio.Sprache.Sprache.setText("ProjectIncome", "Projekterträge")
        Galnelio.Sprache.Sprache.setText("sTab_Credit", "Kreditkondition")
        Galnelio.Sprache.Sprache.setText("sTab_Credit_Payment_Variant", "Zahlungsvariante")
        Galnelio.Sprache.Sprache.setText("sTab_Credit_Interest", "Zinssatz")
        Galnelio.Sprache.Sprache.setText("sTab_Percent", "%")
        Galnelio.Sprache.Sprache.setText("sTab_Payment", "Auszahlung")
        Galnelio.Sprache.Sprache.setText("sTab_Credit_Amortisation", "Tilgungsart")
        Galnelio.Sprache.Sprache.setText("sTab_Credit_Year", "Kreditaufnahme im Jahr")
        Galnelio.Sprache.Sprache.setText("sTab_Year", "des Projekts")
        Galnelio.Sprache.Sprache.setText("sTab_Credit_Nominal", "Nominalbetrag")
        Galnelio.Sprache.Sprache.setText("sTab_Currency", "€")
        Galnelio.Sprache.Sprache.setText("sTab_Credit_Payment", "Auszahlungsbetrag")
        Galnelio.Sprache.Sprache.setText("sTab_Credit_Share", "Anteil an der Investition")
        Galnelio.Sprache.Sprache.setText("sTab_CreditInfo", "Angaben zum Kredit")
        Galnelio.Sprache.Sprache.setText("sTab_BausparerInfo", "Angaben zum Bausparvertrag")
        Galnelio.Sprache.Sprache.setText("sTab_LeasingHeader", "Angaben zum Leasing")
    End Sub

    Public Overrides Function GetPfadEinspeiseverguetungsdatei() As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Einspeiseverguetungsdaten.xml")
    End Function

    Public Overrides Function GetText() As delegateGetText
        Return AddressOf Galnelio.Sprache.Sprache.getText
    End Function

    Public Overrides Function GetPrefix() As List(Of String)
        Return New List(Of String)()
    End Function

End Class
