Namespace GUI.PVGenerator

    Partial Public Class FrmAuswahlModul

        ''' <summary>
        ''' InitializeComponent must come first, because the lines after it use ButtonLanguage1 and
        ''' UserFilterPVModule1, which are Nothing before it.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
            ' The text is set in code after InitializeComponent, so it replaces whatever the
            ' designer gave the button.
            ButtonLanguage1.Text = "Filter"
            ' The filter lies over OK and Abbrechen; its button shows and hides it, as on the page.
            UserFilterPVModule1.Visible = False
            ' Under Mono the empty label over the row of buttons (LabelDescriptionValueUnitLanguage11)
            ' covers the filter's button until it is brought to the front on the shown dialog.
            AddHandler Shown, Sub() ButtonLanguage1.BringToFront()
        End Sub

        ''' <summary>
        ''' Each click flips the filter's visibility, so two clicks restore the starting state, and
        ''' nothing else changes.
        ''' </summary>
        Private Sub ButtonLanguage1_Click(sender As Object, e As EventArgs) Handles ButtonLanguage1.Click
            UserFilterPVModule1.Visible = Not UserFilterPVModule1.Visible
        End Sub

        ' The controls that InitializeComponent creates.
        Friend WithEvents Label1 As Galnelio.Controls.Label
        ''' <summary>
        ''' ButtonLanguage1_Click is bound to ButtonLanguage1 through Handles, and reassigning that
        ''' WithEvents field moves the handler to the new button.
        ''' </summary>
        Friend WithEvents LabelLanguage1 As Galnelio.Controls.LabelLanguage
        ''' <summary>
        ''' Eleven LabelDescriptionValueUnitLanguage fields are declared, numbered 1 to 11, with 10
        ''' and 11 placed at the end.
        ''' </summary>
        Friend WithEvents LabelDescriptionValueUnitLanguage1 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage2 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage3 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage4 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage5 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage6 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage7 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage8 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage9 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        ''' <summary>
        ''' UserAuswahlModul fills ComboBox1 with its own module list before showing the dialog and
        ''' reads the selection back after OK.
        ''' </summary>
        Friend WithEvents ComboBox1 As Galnelio.Controls.ComboBox
        Friend WithEvents LabelLanguage2 As Galnelio.Controls.LabelLanguage
        Friend WithEvents ComboBox2 As Galnelio.Controls.ComboBox
        Friend WithEvents LabelLanguage3 As Galnelio.Controls.LabelLanguage
        Friend WithEvents UserFilterPVModule1 As GUI.PVGenerator.UserFilterPVModule
        Friend WithEvents ButtonLanguage1 As Galnelio.Controls.ButtonLanguage
        Friend WithEvents ButtonLanguage2 As Galnelio.Controls.ButtonLanguage
        Friend WithEvents PictureBoxLanguage1 As Galnelio.Controls.PictureBoxLanguage
        ''' <summary>
        ''' ButtonLanguage2 and ButtonLanguage3 have no handler here, and only ButtonLanguage1 does.
        ''' </summary>
        Friend WithEvents ButtonLanguage3 As Galnelio.Controls.ButtonLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage10 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents LabelDescriptionValueUnitLanguage11 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        ''' <summary>
        ''' Three help buttons are declared, and none has a handler in this class.
        ''' </summary>
        Friend WithEvents ButtonHelp1 As Galnelio.Controls.ButtonHelp
        Friend WithEvents ButtonHelp2 As Galnelio.Controls.ButtonHelp
        Friend WithEvents ButtonHelp3 As Galnelio.Controls.ButtonHelp

    End Class

End Namespace
