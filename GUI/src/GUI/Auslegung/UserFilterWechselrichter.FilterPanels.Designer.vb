Namespace GUI.Auslegung
Partial Class UserFilterWechselrichter
    Inherits Galnelio.UserControl

    Friend WithEvents buAuslegungStarten As Galnelio.Controls.ButtonLanguage
    Friend WithEvents buAuslegungsgrenzenBearbeiten As Galnelio.Controls.ButtonLanguage
    Friend WithEvents lvHersteller As Galnelio.Controls.ListView
    Friend WithEvents panWRHersteller As System.Windows.Forms.Panel
    Friend WithEvents panAkkukompatibel As System.Windows.Forms.Panel
    Friend WithEvents panWRTechnologie As System.Windows.Forms.Panel
    Friend WithEvents panMontageort As System.Windows.Forms.Panel
    Friend WithEvents panACNennleistung As System.Windows.Forms.Panel
    Friend WithEvents panDCNennleistung As System.Windows.Forms.Panel
    Friend WithEvents panDCFreischalter As System.Windows.Forms.Panel
    Friend WithEvents panDatenbankstand As System.Windows.Forms.Panel
    Friend WithEvents comboFilterWaehlen As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents pan_Buttons As System.Windows.Forms.Panel
    Friend WithEvents buFilterLoeschen As Galnelio.Controls.ButtonLanguage
    Friend WithEvents tt_Auslegungsgrenzen As System.Windows.Forms.ToolTip
    Friend WithEvents panAktuell As System.Windows.Forms.Panel
    Friend WithEvents cbAktuell As System.Windows.Forms.CheckBox
    Friend WithEvents labAktuell As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboAktuell As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents panACPhasenAnzahl As System.Windows.Forms.Panel
    Friend WithEvents cbAnzahlACPhasen As System.Windows.Forms.CheckBox
    Friend WithEvents labAnzahlACPhasen As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboAnzahlACPhasen As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents panFilterManuell As System.Windows.Forms.Panel
    Friend WithEvents cbVorhandenenFilterVerwenden As System.Windows.Forms.CheckBox
End Class
End Namespace
