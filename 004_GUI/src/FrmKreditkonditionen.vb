Partial Public Class FrmKreditkonditionen

    Public Sub New()
        InitializeComponent()
    End Sub

    ' The controls that InitializeComponent creates.
    Friend WithEvents RtbBemerkung As Galnelio.Controls.RichTextBox
    Friend WithEvents ChkTilgungszuschuss As System.Windows.Forms.CheckBox
    Friend WithEvents CmbLaufzeit As Galnelio.Controls.ComboBox
    Friend WithEvents LblBank As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblZinsEinheit As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblLaufzeit As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblTilgungsfrei As Galnelio.Controls.LabelLanguage
    Friend WithEvents CmbTilgungsfrei As Galnelio.Controls.ComboBox
    Friend WithEvents LblTilgungszuschuss As Galnelio.Controls.LabelLanguage
    Friend WithEvents NumTilgungszuschuss As Galnelio.Controls.NumericUpDown
    Friend WithEvents LblTilgungszuschussEinheit As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblBemerkung As Galnelio.Controls.LabelLanguage
    Friend WithEvents PanelKredite As System.Windows.Forms.Panel
    Friend WithEvents LblSpalte5 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblSpalte4 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblSpalte3 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblSpalte2 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblSpalte1 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblKredite As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblZinssatz As Galnelio.Controls.LabelLanguage
    Friend WithEvents NumZinssatz As Galnelio.Controls.NumericUpDown
    Friend WithEvents BtnNeu As Galnelio.Controls.ButtonLanguage
    Friend WithEvents BtnBearbeiten As Galnelio.Controls.ButtonLanguage
    Friend WithEvents BtnLoeschen As Galnelio.Controls.ButtonLanguage
    Friend WithEvents CmbBank As Galnelio.Controls.ComboBox
    Friend WithEvents BtnInfo As Galnelio.Controls.ButtonLanguage
    Friend WithEvents TxtInfo As Galnelio.Controls.TextBoxMaskedLanguage

End Class
