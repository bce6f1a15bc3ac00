Namespace GUI.ACAnschlussplan

    Partial Public Class UserACAnschlussplan

        ''' <summary>
        ''' Only InitializeComponent runs here, and the fields below stay Nothing until it has
        ''' returned, so no code may read them earlier.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

        ' The controls that InitializeComponent creates.
        Friend WithEvents gbMain As Galnelio.Controls.GroupBoxLanguage
        ''' <summary>
        ''' Being WithEvents, any of these fields can be named in a Handles clause, and assigning a
        ''' field a new control moves such handlers from the old control to the new one.
        ''' </summary>
        Friend WithEvents chkOption As Galnelio.Controls.CheckBoxLanguage
        ''' <summary>
        ''' Row controls come in pairs of a label and a self-translating combo box, each with a Left
        ''' and a Right side, and rows 4 and 8 declare only a Left pair.
        ''' </summary>
        Friend WithEvents cbxRow5Right As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
        Friend WithEvents lblRow5Right As Galnelio.Controls.LabelLanguage
        ''' <summary>
        ''' There are five header labels, numbered 1 to 5 and declared out of order; the order of
        ''' field declarations does not decide where a control sits.
        ''' </summary>
        Friend WithEvents lblHeader4 As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblHeader3 As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblHeader1 As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblHeader2 As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblHeader5 As Galnelio.Controls.LabelLanguage
        ''' <summary>
        ''' Four left value labels and, further down, three right ones share the one type
        ''' LabelDescriptionValueUnitLanguage.
        ''' </summary>
        Friend WithEvents lblValueLeft4 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents lblValueLeft3 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents lblValueLeft2 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents lblValueLeft1 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        ''' <summary>
        ''' txtValue1 to txtValue3 are the only text entries declared here, and every other value
        ''' field is a label.
        ''' </summary>
        Friend WithEvents txtValue2 As Galnelio.Controls.TextBoxDescValueUnitLanguage
        Friend WithEvents lblValueRight3 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents lblValueRight2 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents lblValueRight1 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        ''' <summary>
        ''' Row 4's Left pair is declared combo box first and label second, which has no effect on
        ''' the form.
        ''' </summary>
        Friend WithEvents cbxRow4Left As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
        Friend WithEvents lblRow4Left As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblRow3Right As Galnelio.Controls.LabelLanguage
        Friend WithEvents cbxRow3Right As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
        Friend WithEvents cbxRow3Left As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
        Friend WithEvents lblRow3Left As Galnelio.Controls.LabelLanguage
        ''' <summary>
        ''' lvList1 and lvList2 are the only list controls declared.
        ''' </summary>
        Friend WithEvents lvList1 As Galnelio.Controls.ListView
        Friend WithEvents txtValue1 As Galnelio.Controls.TextBoxDescValueUnitLanguage
        Friend WithEvents cbxRow1Left As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
        Friend WithEvents lblRow1Left As Galnelio.Controls.LabelLanguage
        Friend WithEvents cbxRow1Right As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
        Friend WithEvents lblRow1Right As Galnelio.Controls.LabelLanguage
        Friend WithEvents lvList2 As Galnelio.Controls.ListView
        Friend WithEvents lblRow2Left As Galnelio.Controls.LabelLanguage
        Friend WithEvents cbxRow2Left As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
        Friend WithEvents lblRow2Right As Galnelio.Controls.LabelLanguage
        Friend WithEvents cbxRow2Right As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
        Friend WithEvents lblRow5Left As Galnelio.Controls.LabelLanguage
        Friend WithEvents cbxRow5Left As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
        Friend WithEvents cbxRow6Left As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
        Friend WithEvents lblRow6Left As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblRow6Right As Galnelio.Controls.LabelLanguage
        Friend WithEvents cbxRow6Right As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
        Friend WithEvents lblRow7Left As Galnelio.Controls.LabelLanguage
        Friend WithEvents cbxRow7Left As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
        ''' <summary>
        ''' Row 8 declares a Left pair only, as row 4 does.
        ''' </summary>
        Friend WithEvents lblRow8Left As Galnelio.Controls.LabelLanguage
        Friend WithEvents cbxRow8Left As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
        ''' <summary>
        ''' Row 9 has both sides, and its Right pair is declared after the Row7Right pair.
        ''' </summary>
        Friend WithEvents lblRow9Left As Galnelio.Controls.LabelLanguage
        Friend WithEvents cbxRow9Left As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
        Friend WithEvents lblRow7Right As Galnelio.Controls.LabelLanguage
        Friend WithEvents cbxRow7Right As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
        Friend WithEvents lblRow9Right As Galnelio.Controls.LabelLanguage
        Friend WithEvents cbxRow9Right As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
        Friend WithEvents txtValue3 As Galnelio.Controls.TextBoxDescValueUnitLanguage

    End Class

End Namespace
