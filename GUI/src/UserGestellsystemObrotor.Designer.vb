Partial Class UserGestellsystemObrotor
    Inherits Galnelio.UserControl
    Implements Galnelio.IUserGestellsystemTyp

    Friend WithEvents labModulabstandHorizontal_mm As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents grpGestellsystem As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents pAufstaenderung As System.Windows.Forms.Panel
    Friend WithEvents pKabelfuehrung As System.Windows.Forms.Panel
    Friend WithEvents pErweiterung As System.Windows.Forms.Panel
    Friend WithEvents lblAufstaenderungsWinkel As Galnelio.Controls.LabelLanguage
    Friend WithEvents tbHoeheAttikaSued As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents tbHoeheAttikaNord As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents cbGeschraubteReihenverbinder As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents tbHoeheAttikaOst As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents tbHoeheAttikaWest As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents cbOptionErdung As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents cbOptionKabelklemmen As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents comboBautenschutz As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents lblBautenschutz As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboAufstaenderungswinkel As Galnelio.Controls.ComboBox
    Friend WithEvents pbGestellsystem As System.Windows.Forms.PictureBox
    Friend WithEvents tbAnzahlBiegewerkzeuge As Galnelio.Controls.TextboxDescValueUnitConverterLanguage

    Friend WithEvents tbReihenteilung As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents userRegisterkarten As Galnelio.Controls.Navigation.Registerkarten

    Friend WithEvents pAttika As System.Windows.Forms.Panel
    Friend WithEvents comboGestellsystemTyp As Galnelio.Controls.ComboBoxLanguage

    Friend WithEvents labGestellsystemTyp As Galnelio.Controls.LabelLanguage
    Friend WithEvents labMoeglicheBelegung As Galnelio.Controls.LabelLanguage
    Friend WithEvents pBallaststeinGewichte As System.Windows.Forms.Panel
    Friend WithEvents tbSteinGroessePrimaer As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents comboAnzahlSteinGroessen As Galnelio.Controls.ComboBox
    Friend WithEvents labAnzSteinGroessen As Galnelio.Controls.LabelLanguage
    Friend WithEvents tbSteinGroesseSekondaer As Galnelio.Controls.TextboxDescValueUnitConverterLanguage

    Friend WithEvents comboAttikaEinschalten As Galnelio.Controls.ComboBox
    Friend WithEvents labAttikaAktivieren As Galnelio.Controls.LabelLanguage

    Friend WithEvents comboBallastEinschalten As Galnelio.Controls.ComboBox
    Friend WithEvents labBallastEinschalten As Galnelio.Controls.LabelLanguage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class
