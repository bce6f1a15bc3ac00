Partial Public Class UserGestellsystemCalnoviaAuslastung

    ''' <summary>
    ''' InitializeComponent has to run before any field below is used: until it assigns them they
    ''' are Nothing, and WithEvents attaches a field's Handles clauses only once a control is
    ''' assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ' The controls that InitializeComponent creates.
    Friend WithEvents ComboBoxLanguage_Reihen1 As Galnelio.Controls.ComboBoxLanguage
    ''' <summary>
    ''' Rows 1 to 3 each get a language combo box, label, check box, picture box and plain combo
    ''' box; only the number suffix tells which row a control belongs to.
    ''' </summary>
    Friend WithEvents LabelLanguage_Reihen1 As Galnelio.Controls.LabelLanguage
    Friend WithEvents PanelReihen As Galnelio.Controls.Panel
    Friend WithEvents CheckBoxLanguage_Reihen1 As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents PictureBox_Reihen1 As Galnelio.Controls.PictureBox
    Friend WithEvents ComboBoxLanguage_Reihen2 As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents PictureBox_Reihen2 As Galnelio.Controls.PictureBox
    Friend WithEvents ComboBoxLanguage_Reihen3 As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents ComboBox_Reihen1 As Galnelio.Controls.ComboBox
    Friend WithEvents LabelLanguage_AnzahlAufstaenderung As Galnelio.Controls.LabelLanguage
    ''' <summary>
    ''' Only rows 1 and 2 have a description-value-unit label, so code that walks rows 1 to 3 must
    ''' not expect one for row 3.
    ''' </summary>
    Friend WithEvents LabelDescriptionValueUnitLanguage_Reihen1 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents LabelDescriptionValueUnitLanguage_Reihen2 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents LabelLanguage_Reihen2 As Galnelio.Controls.LabelLanguage
    Friend WithEvents CheckBoxLanguage_Reihen2 As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents LabelLanguage_Reihen3 As Galnelio.Controls.LabelLanguage
    Friend WithEvents ComboBox_Reihen2 As Galnelio.Controls.ComboBox
    Friend WithEvents CheckBoxLanguage_Reihen3 As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents PictureBox_Reihen3 As Galnelio.Controls.PictureBox
    Friend WithEvents ComboBox_Reihen3 As Galnelio.Controls.ComboBox
    Friend WithEvents LabelLanguage_Standardwerte As Galnelio.Controls.LabelLanguage
    Friend WithEvents ComboBox_IstAbstand As Galnelio.Controls.ComboBox
    ''' <summary>
    ''' Rows 4 to 6 have a label each and nothing else.
    ''' </summary>
    Friend WithEvents LabelLanguage_Reihen4 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LabelLanguage_Reihen5 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LabelLanguage_Reihen6 As Galnelio.Controls.LabelLanguage
    Friend WithEvents PictureBox_Reihenuebersicht As Galnelio.Controls.PictureBox
    ''' <summary>
    ''' A nested user control; being WithEvents, its own events can be handled here by a Handles
    ''' clause, like those of the plain controls.
    ''' </summary>
    Friend WithEvents UserGestellsystemkonfigurationFixZ1 As UserGestellsystemkonfigurationFixZ
    Friend WithEvents PanelAufstaender As Galnelio.Controls.Panel
    Friend WithEvents LabelLanguage_Aufstaender1 As Galnelio.Controls.LabelLanguage
    Friend WithEvents CheckBoxLanguage_Aufstaender As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents ComboBoxLanguage_Aufstaender1 As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents LabelLanguage_Aufstaender2 As Galnelio.Controls.LabelLanguage
    Friend WithEvents ButtonLanguage_Aufstaender As Galnelio.Controls.ButtonLanguage
    Friend WithEvents PictureBox_Aufstaender1 As Galnelio.Controls.PictureBox
    ''' <summary>
    ''' The three list views are the only System.Windows.Forms types in this class; every other
    ''' control comes from Galnelio.Controls or is the nested panel above.
    ''' </summary>
    Friend WithEvents ListView_Aufstaender1 As System.Windows.Forms.ListView
    Friend WithEvents ListView_Aufstaender2 As System.Windows.Forms.ListView
    Friend WithEvents ListView_Aufstaender3 As System.Windows.Forms.ListView
    Friend WithEvents PictureBox_Aufstaender2 As Galnelio.Controls.PictureBox
    Friend WithEvents PictureBox_Aufstaender3 As Galnelio.Controls.PictureBox
    Friend WithEvents ComboBoxLanguage_Aufstaender2 As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents LabelLanguage_AnzahlReihen As Galnelio.Controls.LabelLanguage
    ''' <summary>
    ''' Like every field here, reassigning it moves its Handles clauses to the new control, and
    ''' setting it to Nothing detaches them.
    ''' </summary>
    Friend WithEvents Registerkarten1 As Galnelio.Controls.Navigation.Registerkarten
    Friend WithEvents PanelRegisterkarten As Galnelio.Controls.Panel

End Class
