Partial Class UserGestellsystemCalnovia
    Inherits Galnelio.UserControl

    Friend WithEvents labHinweisAluGrid100Modulbefestigung As Galnelio.Controls.LabelLanguage
    Friend WithEvents labHinweisAluGridModulbefestigung As Galnelio.Controls.LabelLanguage
    Friend WithEvents rbAnstellwinkel_Alugrid_15Grad As Galnelio.Controls.RadioButton.RadioButton
    Friend WithEvents rbAnstellwinkel_AluGrid_10Grad As Galnelio.Controls.RadioButton.RadioButton
    Friend WithEvents rbAnstellwinkel_Alugrid100_15Grad As Galnelio.Controls.RadioButton.RadioButton
    Friend WithEvents rbAnstellwinkel_AluGrid100_10Grad As Galnelio.Controls.RadioButton.RadioButton
    Friend WithEvents labAnstellwinkelWindsafe As Galnelio.Controls.LabelLanguage
    Friend WithEvents labAufstaenderungswinkelAluGrid100 As Galnelio.Controls.LabelLanguage
    Friend WithEvents pbAlugridStandard2 As Galnelio.Controls.PictureBox
    Friend WithEvents lblHinweisHolzschraube As Galnelio.Controls.LabelLanguage
    Friend WithEvents pbBFM As Galnelio.Controls.PictureBox
    Friend WithEvents pAluGridPlus As Galnelio.Controls.PictureBox
    Friend WithEvents pbAluGrid100 As Galnelio.Controls.PictureBox
    Friend WithEvents pbAluGrid100_Plus As Galnelio.Controls.PictureBox
    Friend WithEvents cbNurStangenWare As Galnelio.Controls.CheckBoxLanguage
End Class
