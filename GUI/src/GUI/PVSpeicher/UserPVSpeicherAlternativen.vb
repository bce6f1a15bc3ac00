Namespace GUI.PVSpeicher

    Partial Public Class UserPVSpeicherAlternativen

        ''' <summary>Builds the frame of the result page, which InitializeComponent then arranges.</summary>
        Public Sub New()
            ' Field initializers run before this constructor body, so grpErgebnis, pnlErgebnis and
            ' the other controls declared with New below already exist when the frame is assembled
            ' here.
            grpErgebnis.Controls.Add(pnlErgebnis)
            ' Controls added earlier get lower indexes in the collection and lie in front of later
            ' ones where they overlap, so lblUeberschrift is frontmost and btnZurueck rearmost.
            grpContainer.Controls.AddRange(New Control() {lblUeberschrift, btnWeiter, picLogo, picInfo, lblBeschreibung, grpErgebnis, pnlTrenner, lblStatus, btnZurueck})
            ' The frame goes onto the page only after its children are in it, and before
            ' InitializeComponent runs.
            Controls.Add(grpContainer)
            InitializeComponent()
        End Sub

        ' The controls that InitializeComponent adds to those of the result page.
        Friend WithEvents btnLoeschen As Galnelio.Controls.ButtonLanguage
        ''' <summary>
        ''' Declared without New, these buttons hold Nothing until InitializeComponent assigns them,
        ''' so the constructor body cannot use them before that call.
        ''' </summary>
        Friend WithEvents btnAlternativeUebernehmen As Galnelio.Controls.ButtonLanguage
        Friend WithEvents btnInfo As Galnelio.Controls.ButtonLanguage
        Friend WithEvents btnHilfe As Galnelio.Controls.ButtonLanguage
        Friend WithEvents btnOeffnen As Galnelio.Controls.ButtonLanguage

        ' The frame of the result page that InitializeComponent arranges its controls in.
        Friend WithEvents grpContainer As New Galnelio.Controls.GroupBoxLanguage()
        Friend WithEvents grpErgebnis As New Galnelio.Controls.GroupBoxLanguage()
        Friend WithEvents pnlErgebnis As New Galnelio.Controls.Panel()
        Friend WithEvents pnlTrenner As New Galnelio.Controls.Panel()
        Friend WithEvents lblUeberschrift As New Galnelio.Controls.LabelLanguage()
        Friend WithEvents lblBeschreibung As New Galnelio.Controls.LabelLanguage()
        Friend WithEvents lblStatus As New Galnelio.Controls.LabelLanguage()
        Friend WithEvents picLogo As New Galnelio.Controls.PictureBox()
        Friend WithEvents picInfo As New Galnelio.Controls.PictureBox()
        Friend WithEvents btnWeiter As New Galnelio.Controls.ButtonLanguage()
        Friend WithEvents btnZurueck As New Galnelio.Controls.ButtonLanguage()

    End Class

End Namespace
