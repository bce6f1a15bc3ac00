Namespace GUI.Auslegung

    Partial Public Class UserAuslegung

        ''' <summary>
        ''' Only InitializeComponent runs here, and the panels, labels and buttons below are Nothing
        ''' until it returns.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

        ' The controls that InitializeComponent creates.
        Friend WithEvents GroupBoxLanguage_Auslegung As Galnelio.Controls.GroupBoxLanguage
        ''' <summary>
        ''' Four panels are declared, all Galnelio panels. Being WithEvents, each field may be named
        ''' in a Handles clause, and reassigning it moves such handlers to the new control.
        ''' </summary>
        Friend WithEvents Panel_Details As Galnelio.Controls.Panel
        ''' <summary>
        ''' Detail value labels come as Links, Rechts and Zeile pairs, each numbered 1 and 2.
        ''' </summary>
        Friend WithEvents LabelDescriptionValueUnitLanguage_DetailLinks2 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage_DetailRechts2 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage_DetailLinks1 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage_DetailZeile1 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage_DetailZeile2 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage_DetailRechts1 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents Panel_Auswahl As Galnelio.Controls.Panel
        ''' <summary>
        ''' Two numbered Auswahl buttons and a Details button are declared together, while the Oben,
        ''' Mitte and Unten buttons are declared at the end.
        ''' </summary>
        Friend WithEvents ButtonLanguage_Auswahl2 As Galnelio.Controls.ButtonLanguage
        Friend WithEvents ButtonLanguage_Auswahl1 As Galnelio.Controls.ButtonLanguage
        Friend WithEvents ButtonLanguage_Details As Galnelio.Controls.ButtonLanguage
        ''' <summary>
        ''' Outside the details, value labels run Links1 to Links5 and Rechts1 to Rechts5, declared
        ''' in mixed order.
        ''' </summary>
        Friend WithEvents LabelDescriptionValueUnitLanguage_Links3 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage_Rechts4 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage_Rechts3 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage_Rechts5 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage_Links5 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage_Links2 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage_Links1 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage_Rechts1 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents Panel_Liste As Galnelio.Controls.Panel
        ''' <summary>
        ''' LabelLanguage_Liste is the only LabelLanguage here, and every other label is a
        ''' LabelDescriptionValueUnitLanguage.
        ''' </summary>
        Friend WithEvents LabelLanguage_Liste As Galnelio.Controls.LabelLanguage
        Friend WithEvents Panel_ListeInhalt As Galnelio.Controls.Panel
        Friend WithEvents LabelDescriptionValueUnitLanguage_Rechts2 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        ''' <summary>
        ''' ButtonLanguage_Oben, _Mitte and _Unten are declared apart from the other buttons, among
        ''' the value labels.
        ''' </summary>
        Friend WithEvents ButtonLanguage_Oben As Galnelio.Controls.ButtonLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage_Links4 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents ButtonLanguage_Mitte As Galnelio.Controls.ButtonLanguage
        Friend WithEvents ButtonLanguage_Unten As Galnelio.Controls.ButtonLanguage

    End Class

End Namespace
