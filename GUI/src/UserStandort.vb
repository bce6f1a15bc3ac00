' Declares part of a user control that acts as a main-frame view and can be reloaded, holding
' language-aware picture panels declared WithEvents so that handlers using Handles clauses can
' bind to their events.
Partial Public Class UserStandort
    Inherits Galnelio.UserControl
    Implements Galnelio.Navigation.IControlUserMainFrame
    Implements Galnelio.Controls.IReloadable

    ''' <summary>
    ''' Fields are grouped by a two-letter suffix, and most suffixes get one Windlastzonenkarte and
    ''' one Schneelastzonenkarte panel, but TR has only the Windlastzonenkarte panel.
    ''' </summary>
    Friend WithEvents pWindlastzonenkarteTR As Galnelio.Controls.PanelWithPictureBoxLanguage
    Friend WithEvents pSchneelastzonenkarteAT As Galnelio.Controls.PanelWithPictureBoxLanguage
    Friend WithEvents pWindlastzonenkarteAT As Galnelio.Controls.PanelWithPictureBoxLanguage
    Friend WithEvents pSchneelastzonenkarteCH As Galnelio.Controls.PanelWithPictureBoxLanguage
    Friend WithEvents pWindlastzonenkarteCH As Galnelio.Controls.PanelWithPictureBoxLanguage
    Friend WithEvents pSchneelastzonenkarteLI As Galnelio.Controls.PanelWithPictureBoxLanguage
    Friend WithEvents pWindlastzonenkarteLI As Galnelio.Controls.PanelWithPictureBoxLanguage
    ''' <summary>
    ''' Because these panels are Friend, any code in the same assembly can reach them, not only this
    ''' control.
    ''' </summary>
    Friend WithEvents pSchneelastzonenkarteBE As Galnelio.Controls.PanelWithPictureBoxLanguage
    Friend WithEvents pWindlastzonenkarteBE As Galnelio.Controls.PanelWithPictureBoxLanguage
    Friend WithEvents pSchneelastzonenkarteNL As Galnelio.Controls.PanelWithPictureBoxLanguage
    Friend WithEvents pWindlastzonenkarteNL As Galnelio.Controls.PanelWithPictureBoxLanguage
    Friend WithEvents pSchneelastzonenkarteSK As Galnelio.Controls.PanelWithPictureBoxLanguage
    Friend WithEvents pWindlastzonenkarteSK As Galnelio.Controls.PanelWithPictureBoxLanguage
    ''' <summary>
    ''' GR has only a Schneelastzonenkarte panel, with no matching Windlastzonenkarte field.
    ''' </summary>
    Friend WithEvents pSchneelastzonenkarteGR As Galnelio.Controls.PanelWithPictureBoxLanguage

End Class
