Partial Public Class FrmVerkabelung

    ''' <summary>
    ''' Only InitializeComponent runs here, and the fields below hold nothing until it returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ' The controls that InitializeComponent creates.
    Friend WithEvents listViewVerkabelung As Galnelio.Controls.ListView
    ''' <summary>
    ''' Being WithEvents, assigning any of these fields moves Handles-bound handlers from the old
    ''' control to the new one.
    ''' </summary>
    Friend WithEvents labelMaxKurzschlussstromWr As Galnelio.Controls.LabelLanguage
    Friend WithEvents labelEffektiveTemperaturErhoehung As Galnelio.Controls.LabelLanguage
    Friend WithEvents panelUnten As System.Windows.Forms.Panel
    Friend WithEvents txtBxEffektiveTemperatur As Galnelio.Controls.TextBoxMaskedLanguage
    Friend WithEvents btnAuswahlLinks As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnAuswahlRechts As Galnelio.Controls.ButtonLanguage
    Friend WithEvents comboBoxMaxKurzschlussstromWR As Galnelio.Controls.ComboBox
    Friend WithEvents comboBoxVoltageDropMax As Galnelio.Controls.ComboBox

End Class
