' Adds to the partial database-backed form a delegate type for handlers that receive a sender and
' a list of PVModul articles.
Imports System.Data.OleDb
Imports Galnelio.[Interface]


Namespace Galnelio.Forms
Partial Public Class FrmPVModule
    Inherits FrmDatabase


    Public Delegate Sub schreibePVModuleListeInBenutzerDatenbankEventHandler(ByVal sender As Object, ByVal p_PVModule As List(Of Galnelio.Artikel.PVModul))


End Class
End Namespace
