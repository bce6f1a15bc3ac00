' Part of a report user control that declares three event-bound controls and answers the
' main-frame interface query showMenuItemMehrereDaecher with a fixed False.
Imports Galnelio
Imports Galnelio.Navigation
Imports Galnelio.Forms
Imports Galnelio.Controls
Imports Galnelio.Druck
Imports Galnelio.Helper

Namespace GUI.Report
    Partial Public Class UserPraesentation
        Inherits Galnelio.UserControl
        Implements Galnelio.Controls.IReloadable, Galnelio.Navigation.IControlUserMainFrame


        ''' <summary>
        ''' Declared WithEvents so handler methods in this partial class can attach to these
        ''' controls with Handles clauses.
        ''' </summary>
        Friend WithEvents buZeitschritteExport As Galnelio.Controls.ButtonLanguage
        Friend WithEvents numStuecklisteMateriallisteMitPreise As Galnelio.Controls.NumericUpDown
        Friend WithEvents cbStuecklisteMateriallisteMitPreise As Galnelio.Controls.CheckBoxLanguage

        ''' <summary>
        ''' Returns False on every call, with no dependence on control state.
        ''' </summary>
        Public Function showMenuItemMehrereDaecher() As Boolean Implements Galnelio.Navigation.IControlUserMainFrame.showMenuItemMehrereDaecher
            Return False
        End Function
    End Class
End Namespace
