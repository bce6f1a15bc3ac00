Imports System.Globalization
Imports Galnelio.Controls

Partial Public Class UserStandort

    ''' <summary>The program's location, which the page shows and into which it writes what the user enters.</summary>
    Private ReadOnly m_Standort As Galnelio.Standort.Standort

    ''' <summary>
    ''' The page lays out latitude and longitude, and the snow-load zone, wind-load zone and
    ''' terrain category of DIN EN 1991-1-3/-4 with their national annexes, and shows p_Standort.
    ''' </summary>
    Public Sub New(ByVal p_Standort As Galnelio.Standort.Standort)
        ' Stored first because ReloadMe, at the end of the constructor, reads from m_Standort, and
        ' SaveMe later writes into this same object.
        m_Standort = p_Standort
        ' Child positions such as (10, 22) below are relative to their group box, not to the page.
        grpLocationAuswahl = New GroupBoxLanguage() With {.Name = "grpLocationAuswahl", .TextKey = "grpLocationAuswahl", .Text = "Standort", .Location = New Point(10, 10), .Size = New Size(330, 85)}
        ' The two coordinate rows sit 30 apart, at 22 and 52, inside the location group.
        labBreitengrad = Koordinate("labBreitengrad", "Breitengrad", 22)
        labLaengengrad = Koordinate("labLaengengrad", "Längengrad", 52)
        grpLocationAuswahl.Controls.AddRange({labBreitengrad, labLaengengrad})

        grpStandortParameter = New GroupBoxLanguage() With {.Name = "grpStandortParameter", .TextKey = "grpStandortParameter", .Text = "Lasten", .Location = New Point(10, 105), .Size = New Size(330, 115)}
        ' Each label sits 3 lower than its combo (25 against 22, 55 against 52, 85 against 82).
        labAuswahlSLZSmall = Beschriftung("labAuswahlSLZSmall", "Schneelastzone", 25)
        ' Snow zones are strings because of the lettered zones "1a" and "2a". The wind and terrain
        ' lists hold integers, which the casts in SaveMe rely on.
        comboSchneelastzoneSmall = Auswahl("comboSchneelastzoneSmall", 22, {"1", "1a", "2", "2a", "3"})
        labAuswahlWLZSmall = Beschriftung("labAuswahlWLZSmall", "Windlastzone", 55)
        comboWindlastzoneSmall = Auswahl("comboWindlastzoneSmall", 52, {1, 2, 3, 4})
        labAuswahlGelaendekategorieSmall = Beschriftung("labAuswahlGelaendekategorieSmall", "Geländekategorie", 85)
        comboGelaendekategorieSmall = Auswahl("comboGelaendekategorieSmall", 82, {1, 2, 3, 4})
        grpStandortParameter.Controls.AddRange({labAuswahlSLZSmall, comboSchneelastzoneSmall, labAuswahlWLZSmall, comboWindlastzoneSmall, labAuswahlGelaendekategorieSmall, comboGelaendekategorieSmall})

        ' The second group ends at 105 + 115 = 220, and the groups end at X 340, so the 350×230
        ' page leaves a 10 margin on every side.
        Controls.AddRange({grpLocationAuswahl, grpStandortParameter})
        Size = New Size(350, 230)
        ' Fills the fields from m_Standort as soon as the page is built.
        ReloadMe()
    End Sub

    Private Shared Function Koordinate(ByVal p_Name As String, ByVal p_Text As String, ByVal p_Oben As Integer) As LabelDescriptionValueUnitLanguage
        ' Of the row's 300 width, 150 goes to the description and 30 to the unit.
        Dim zeile As New LabelDescriptionValueUnitLanguage() With {.Name = p_Name, .Location = New Point(10, p_Oben), .Size = New Size(300, 22), .DescriptionWidth = 150, .UnitWidth = 30}
        ' The control's name doubles as its translation key.
        zeile.DescriptionKeyText = p_Name
        zeile.TextDescription = p_Text
        zeile.UnitText = "°"
        zeile.ValueEditable = True
        zeile.NurZahlen = True
        Return zeile
    End Function

    Private Shared Function Beschriftung(ByVal p_Name As String, ByVal p_Text As String, ByVal p_Oben As Integer) As LabelLanguage
        Return New LabelLanguage() With {.Name = p_Name, .TextKey = p_Name, .Text = p_Text, .Location = New Point(10, p_Oben), .Size = New Size(150, 20)}
    End Function

    Private Shared Function Auswahl(ByVal p_Name As String, ByVal p_Oben As Integer, ByVal p_Zonen As Object()) As ComboBoxLanguageSelfTranslatedClass
        ' DropDownList lets the user only pick one of the given zones and never type one.
        Dim combo As New ComboBoxLanguageSelfTranslatedClass() With {.Name = p_Name, .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(163, p_Oben), .Size = New Size(80, 21)}
        combo.Items.AddRange(p_Zonen)
        Return combo
    End Function

    ''' <summary>Shows the location's values; what it does not hold yet stays empty.</summary>
    Public Overrides Sub ReloadMe()
        ' Formatted with the current culture, the same one Zahl parses with, so a value such as
        ' 52,5 under a German culture comes back unchanged after a save and reload.
        labBreitengrad.Value = If(m_Standort.Breitengrad_grad.HasValue, m_Standort.Breitengrad_grad.Value.ToString(CultureInfo.CurrentCulture), Nothing)
        labLaengengrad.Value = If(m_Standort.Laengengrad_grad.HasValue, m_Standort.Laengengrad_grad.Value.ToString(CultureInfo.CurrentCulture), Nothing)
        comboSchneelastzoneSmall.Value = m_Standort.Regelschneelast_Zone
        comboWindlastzoneSmall.Value = m_Standort.Windlastzone
        comboGelaendekategorieSmall.Value = m_Standort.Gelaendekategorie
    End Sub

    ''' <summary>Writes what the user entered into the location; an empty field leaves its value Nothing.</summary>
    Public Overrides Sub SaveMe()
        ' Zahl gives Nothing for empty or unparsable text, so a typo clears the stored coordinate
        ' rather than keeping the old one.
        m_Standort.Breitengrad_grad = Zahl(labBreitengrad.Value)
        m_Standort.Laengengrad_grad = Zahl(labLaengengrad.Value)
        m_Standort.Regelschneelast_Zone = CStr(comboSchneelastzoneSmall.Value)
        ' The items are Integers, so the cast unboxes the chosen one, and a Nothing value stays
        ' Nothing.
        m_Standort.Windlastzone = CType(comboWindlastzoneSmall.Value, Integer?)
        m_Standort.Gelaendekategorie = CType(comboGelaendekategorieSmall.Value, Integer?)
    End Sub

    Private Shared Function Zahl(ByVal p_Text As String) As Decimal?
        Dim wert As Decimal
        ' NumberStyles.Number accepts a sign, thousands separators and a decimal separator, so
        ' "1.234,5" under a German culture gives 1234.5. Anything else, including an empty field,
        ' falls through to Nothing.
        If Decimal.TryParse(p_Text, NumberStyles.Number, CultureInfo.CurrentCulture, wert) Then Return wert
        Return Nothing
    End Function

    ''' <summary>Leaving the page keeps what the user entered.</summary>
    Public Overrides Sub setDeaktiv()
        ' Saves before the base class deactivates the page, so the entries are already in
        ' m_Standort whatever the base does next.
        SaveMe()
        MyBase.setDeaktiv()
    End Sub

End Class
