Namespace GUI.Service

    Partial Public Class UserWirtschaftlichkeitEigenverbrauch

        Public Sub New()
            InitializeComponent()
        End Sub

        ' The controls that InitializeComponent creates.
        Friend WithEvents lblStromnutzung As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblStromverbrauchsbudget As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblPVLeistungEinheit As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblZaehlerkostenBudget As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblEEGVergutungPrivatEinheit As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblWR_BDAc_kWhEinheit As Galnelio.Controls.LabelLanguage
        Friend WithEvents ppiWR_BDAc_kWh As Galnelio.Controls.TextBoxMaskedLanguage
        Friend WithEvents giEEGVergutungPrivat As Galnelio.Controls.TextBoxMaskedLanguage
        Friend WithEvents nudZaehlerkosten As Galnelio.Controls.NumericUpDown
        Friend WithEvents nudPVLeistung As Galnelio.Controls.NumericUpDown
        Friend WithEvents giStromverbrauchPrivatBisher As Galnelio.Controls.TextBoxMaskedLanguage
        Friend WithEvents lblWR_BDAc_kWh As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblEEGVergutungPrivat As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblZaehlerkosten As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblPVLeistung As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblStromverbrauchPrivatBisher As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblStromtarif As Galnelio.Controls.LabelLanguage
        Friend WithEvents cbStromtarif As Galnelio.Controls.ComboBoxLanguage
        Friend WithEvents ckbBestehendeStromanlage As Galnelio.Controls.CheckBoxLanguage
        Friend WithEvents pbZaehlerkosten As Galnelio.Controls.ButtonLanguage
        Friend WithEvents lblEigenverbrauchsanteilEinheit As Galnelio.Controls.LabelLanguage
        Friend WithEvents giEigenverbrauchsanteil As Galnelio.Controls.TextBoxMaskedLanguage
        Friend WithEvents lblEigenverbrauchsanteil As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblWechselrichter As Galnelio.Controls.LabelLanguage
        Friend WithEvents cbWechselrichter As Galnelio.Controls.ComboBoxLanguage

    End Class

End Namespace
