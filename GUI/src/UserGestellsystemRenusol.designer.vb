Partial Class UserGestellsystemRenusol
    Inherits Galnelio.UserControl
    Implements Galnelio.IUserGestellsystemTyp

    Friend WithEvents lblHindernisseA As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents lblHindernisseB As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents lblHindernisseC As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents lblHindernisseD As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents lblHindernisseE As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents lblHindernisseF As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents lblHindernisseG As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents lblHindernisseH As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents comboAusrichtungMontage As Galnelio.Controls.ComboBox
    Friend WithEvents lblAusrichtungMontage As Galnelio.Controls.LabelLanguage
    Friend WithEvents lblFlachdachInfo As Galnelio.Controls.LabelLanguage
    Friend WithEvents p_Login As Galnelio.Controls.Panel
    Friend WithEvents p_SolBef As Galnelio.Controls.Panel
    Friend WithEvents lblPass As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents lblUser As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents cBSchienenzuschnitt As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents cbKantenClip_Variosole As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents cbKantenClip_Metasole As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents cbEndkappe As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents labInfo As Galnelio.Controls.LabelLanguage
    Friend WithEvents labInfoSchnellauslegungKreuzschiene As Galnelio.Controls.LabelLanguage
    Friend WithEvents lblMaterialUK As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboMaterialUK As Galnelio.Controls.ComboBox
    Friend WithEvents lblWinkeltyp As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboWinkeltyp As Galnelio.Controls.ComboBox
    Friend WithEvents labInfoSchienenVerfuegbarkeit As Galnelio.Controls.LabelLanguage
    Friend WithEvents lblTypSchieneKlemme As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboTypSchieneKlemme As Galnelio.Controls.ComboBox
    Friend WithEvents cbReduzierteWindberechnung As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents labStahlQualitaetZugfestigkeit As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents lblDichtung As Galnelio.Controls.LabelLanguage
    Friend WithEvents comboDichtung As Galnelio.Controls.ComboBox
    Friend WithEvents labUnterkonstruktionsDicke As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents labHochsickenHoch As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents lblKlemmenfarbe As Galnelio.Controls.LabelLanguage
End Class
