Partial Public Class FrmAngebotdaten

    ''' <summary>
    ''' The controls below are Nothing until InitializeComponent has run, so any constructor code
    ''' that uses them belongs after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ' The controls that InitializeComponent creates.
    Friend WithEvents lvArtikel As Galnelio.Controls.ListView
    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to these controls, and assigning a field
    ''' anew moves its handlers to the new control.
    ''' </summary>
    Friend WithEvents tbBeschreibung As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents cbxAuswahl As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents lblAuswahl As Galnelio.Controls.LabelLanguage
    Friend WithEvents tbPreis As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents btnHinzufuegen As Galnelio.Controls.ButtonLanguage
    Friend WithEvents ucProduktgruppenfilter As UserpartProduktgruppenfilter
    Friend WithEvents btnEntfernen As Galnelio.Controls.ButtonLanguage
    Friend WithEvents ucArtikelsuche As UserpartArtikelsuche
    Friend WithEvents pnlTrennlinie As System.Windows.Forms.Panel
    Friend WithEvents lblInfo As Galnelio.Controls.LabelLanguage
    Friend WithEvents btnDetails As Galnelio.Controls.ButtonLanguage

End Class
