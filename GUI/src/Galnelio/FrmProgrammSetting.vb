Imports System.Globalization

Namespace Galnelio

    Partial Public Class FrmProgrammSetting

        ''' <summary>
        ''' The dialog lays out the shading values: the interval at which the sun is followed
        ''' through the day, and the least sun angle above the horizon and above the building. It
        ''' shows the program's settings, and OK keeps what the user entered.
        ''' </summary>
        Public Sub New()
            Text = "Programmeinstellungen"
            ClientSize = New Size(460, 150)
            pVerschattung = New Controls.Panel() With {.Name = "pVerschattung", .Location = New Point(10, 10), .Size = New Size(440, 95)}
            tbBerechnungsintervall_minuten = Wert("tbBerechnungsintervall_minuten", "Berechnungsintervall", "min", 0, My.Settings.VerschattungBerechnungsintervall_minuten)
            tbMinimalerSonnenwinkelUeberHorizont_grad = Wert("tbMinimalerSonnenwinkelUeberHorizont_grad", "Minimaler Sonnenwinkel über Horizont", "°", 30, My.Settings.VerschattungMinimalerSonnenwinkelUeberHorizont_grad)
            tbMinimalerSonnenwinkelUeberGebaeude_grad = Wert("tbMinimalerSonnenwinkelUeberGebaeude_grad", "Minimaler Sonnenwinkel über Gebäude", "°", 60, My.Settings.VerschattungMinimalerSonnenwinkelUeberGebaeude_grad)
            pVerschattung.Controls.AddRange({tbBerechnungsintervall_minuten, tbMinimalerSonnenwinkelUeberHorizont_grad, tbMinimalerSonnenwinkelUeberGebaeude_grad})
            Controls.Add(pVerschattung)
        End Sub

        Private Shared Function Wert(ByVal p_Name As String, ByVal p_Text As String, ByVal p_Einheit As String, ByVal p_Oben As Integer, ByVal p_Einstellung As String) As Controls.TextBoxDescValueUnitLanguage
            Dim zeile As New Controls.TextBoxDescValueUnitLanguage() With {.Name = p_Name, .Location = New Point(0, p_Oben), .Size = New Size(420, 22), .DescriptionWidth = 250, .UnitWidth = 40}
            zeile.DescriptionText = p_Text
            zeile.UnitText = p_Einheit
            zeile.NurZahlen = True
            Dim zahl As Decimal? = Einstellung(p_Einstellung)
            If zahl.HasValue Then zeile.ValueText = zahl.Value.ToString(CultureInfo.CurrentCulture)
            Return zeile
        End Function

        ''' <summary>A shading value of the settings; Nothing where the user has entered none.</summary>
        Friend Shared Function Einstellung(ByVal p_Einstellung As String) As Decimal?
            Dim zahl As Decimal
            If Decimal.TryParse(p_Einstellung, NumberStyles.Number, CultureInfo.InvariantCulture, zahl) Then Return zahl
            Return Nothing
        End Function

        ''' <summary>OK keeps the shading values; an empty field leaves its value unset.</summary>
        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            If DialogResult = DialogResult.OK Then
                My.Settings.VerschattungBerechnungsintervall_minuten = Eingabe(tbBerechnungsintervall_minuten)
                My.Settings.VerschattungMinimalerSonnenwinkelUeberHorizont_grad = Eingabe(tbMinimalerSonnenwinkelUeberHorizont_grad)
                My.Settings.VerschattungMinimalerSonnenwinkelUeberGebaeude_grad = Eingabe(tbMinimalerSonnenwinkelUeberGebaeude_grad)
                My.Settings.Save()
            End If
            MyBase.OnFormClosed(e)
        End Sub

        Private Shared Function Eingabe(ByVal p_Zeile As Controls.TextBoxDescValueUnitLanguage) As String
            Dim zahl As Decimal
            If Decimal.TryParse(p_Zeile.ValueText, NumberStyles.Number, CultureInfo.CurrentCulture, zahl) Then Return zahl.ToString(CultureInfo.InvariantCulture)
            Return String.Empty
        End Function

    End Class

End Namespace
