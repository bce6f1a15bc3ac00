' Declares part of a user control implementing IControlUserMainFrame and IReloadable, holding one
' group box field.
Imports Galnelio.Auslegung
Imports Galnelio.Controls
Imports Galnelio.Navigation
Imports Galnelio.Serialisation

Namespace GUI.Report
Partial Public Class UserPraesentation
    Inherits Galnelio.UserControl
    Implements IControlUserMainFrame
    Implements Galnelio.Controls.IReloadable

    ''' <summary>
    ''' WithEvents lets methods handle this box's events through Handles clauses.
    ''' </summary>
    Friend WithEvents grpWeitereAusdrucke As GroupBoxLanguage
End Class
End Namespace
