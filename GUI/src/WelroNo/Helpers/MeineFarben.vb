Namespace WelroNo.Helpers

    ''' <summary>
    ''' Colours of the modules of a ballasted field by zone.
    ''' </summary>
    Public Module MeineFarben
        Public ReadOnly pvFeldNormal As Color = Color.SteelBlue
        Public ReadOnly pvFeldEck As Color = Color.Gold
        Public ReadOnly pvFeldRand As Color = Color.RoyalBlue
        Public ReadOnly pvFeldStoer As Color = Color.IndianRed

        ''' <summary>
        ''' The text of p_TextKey in the chosen language.
        ''' </summary>
        Public Function uebersetze(ByVal p_TextKey As String) As String
            Return Galnelio.Sprache.Sprache.getText(p_TextKey)
        End Function
    End Module

End Namespace
