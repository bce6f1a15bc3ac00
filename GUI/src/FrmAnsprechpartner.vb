Partial Public Class FrmAnsprechpartner

    ''' <summary>
    ''' InitializeComponent must stay first, because each control field below is Nothing until it
    ''' has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ' The controls that InitializeComponent creates.
    Friend WithEvents lvAnsprechpartner As Galnelio.Controls.ListView
    ''' <summary>
    ''' As WithEvents fields, these controls can be handled through Handles clauses; setting a field
    ''' to another control detaches its handlers from the old one and attaches them to the new one.
    ''' </summary>
    Friend WithEvents lvBearbeiten As Galnelio.Controls.ListView
    Friend WithEvents txtAnsprechpartner As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtEmail As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtFax As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtFirma As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtTelefon As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents btnBearbeiten As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnLoeschen As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnNeu As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnSchliessen As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnSpeichern As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnUebernehmen As Galnelio.Controls.ButtonLanguage
    ''' <summary>
    ''' Every button here is a ButtonLanguage and every text box a TextBoxDescValueUnitLanguage,
    ''' while the three lists are plain Galnelio ListView controls.
    ''' </summary>
    Friend WithEvents lvVerwendung As Galnelio.Controls.ListView
    Friend WithEvents btnBearbeitenSchliessen As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnVerwendungAbbrechen As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnVerwendungOK As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnVerwerfen As Galnelio.Controls.ButtonLanguage

End Class
