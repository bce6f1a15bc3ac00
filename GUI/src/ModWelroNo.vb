

' Keeps one public, module-wide reference to the main form that any code can reach through this
' partial module.
Imports Galnelio
Imports Galnelio.Auslegung
Imports Galnelio.Berechnung
Imports Galnelio.CAD
Imports Galnelio.constants
Imports Galnelio.Datenbank
Imports Galnelio.Helper
Imports Galnelio.Interface
Imports Galnelio.Sprache
Imports Galnelio.Web
Imports System.Drawing.Drawing2D
Imports Galnelio.AdminSeite

Partial Public Module ModWelroNo


#Region "Klassen Variablen"

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this form's events and moves them to the new form
    ''' whenever the field is reassigned; the field is Nothing until then.
    ''' </summary>
    Public WithEvents g_dlgMain As FrmMain

#End Region

End Module
