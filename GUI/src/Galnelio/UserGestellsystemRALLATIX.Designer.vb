Namespace Galnelio
Partial Class UserGestellsystemRALLATIX
    Inherits Galnelio.UserControl

    Friend WithEvents cbHammerKopf As Controls.CheckBoxLanguage
    Friend WithEvents labHammerkopf As Controls.LabelLanguage
    Friend WithEvents comboHolzschrauben As Controls.ComboBox
    Friend WithEvents labModulabstandHorizontal_mm As Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents pbKlemme As Controls.PictureBox
    Friend WithEvents comboModulKlemmen As Controls.ComboBox
    Friend WithEvents labModulKlemmen As Controls.LabelLanguage
    Friend WithEvents labBefestigungsmittel As Controls.LabelLanguage

    Friend WithEvents pbTraegerprofil As Controls.PictureBox
    Friend WithEvents comboDachhaken As Controls.ComboBoxLanguage
    Friend WithEvents comboTraegerProfilArt As Controls.ComboBox
    Friend WithEvents labGestellsystemSchiene As Controls.LabelLanguage
    Friend WithEvents pbGestellsystem As Controls.PictureBox
    Friend WithEvents labAnstellwinkel_grad As Controls.LabelLanguage
    Friend WithEvents numAnstellwinkel_grad As Controls.NumericUpDownDecimal
    Friend WithEvents labAnstellwinkel_gradEinheit As System.Windows.Forms.Label
    Friend WithEvents labGestellsystemTyp As Controls.LabelLanguage
    Friend WithEvents comboGestellsystemTyp As Controls.ComboBoxLanguage
    Friend WithEvents grpGestellsystem As Controls.GroupBoxLanguage
    Friend WithEvents cbMitAufliegen As Controls.CheckBoxLanguage
    Friend WithEvents labMoeglicheBelegung As Controls.LabelLanguage
    Friend WithEvents comboDacheindeckung As Controls.ComboBoxLanguage
    Friend WithEvents labDacheindeckung As Controls.LabelLanguage
    Friend WithEvents pbGrundprofil As Controls.PictureBox

    Friend WithEvents labGrundprofil As Controls.LabelLanguage
    Friend WithEvents labTraegerprofil As Controls.LabelLanguage
    Friend WithEvents comboGrundProfilArt As Controls.ComboBox
    Friend WithEvents labGestellsystemTraegerSchiene As Controls.LabelLanguage
End Class
End Namespace
