Partial Class UserGestellsystemCalnoviaAuslastung
    Inherits Galnelio.UserControl

    Friend WithEvents lvAuslastungSchienenGt As System.Windows.Forms.ListView
    Friend WithEvents buAuslastungBerechnen As Galnelio.Controls.ButtonLanguage
    Friend WithEvents comboGestellbelegung As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents lblGestellbelegung As Galnelio.Controls.LabelLanguage
    Friend WithEvents pbBfmSchnellwahl As Galnelio.Controls.PictureBox
    Friend WithEvents comboHakenVarianteSchnellwahl As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents pbSchieneSchnellwahl As Galnelio.Controls.PictureBox
    Friend WithEvents comboDachhaken As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents comboTraegerProfilArt As Galnelio.Controls.ComboBox
    Friend WithEvents labGestellsystemSchiene As Galnelio.Controls.LabelLanguage
    Friend WithEvents LabelLanguage1 As Galnelio.Controls.LabelLanguage
    Friend WithEvents cbMitAufliegen As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents labHinweis As Galnelio.Controls.LabelLanguage
    Friend WithEvents cbNurStangenWare As Galnelio.Controls.CheckBoxLanguage
End Class
