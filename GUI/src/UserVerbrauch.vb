' Declares the designer-generated part of a user control that hosts a chart, with the disposal of
' its designer components and fields for chart data, the last selected profile and type, a last
' consumption value and an initialisation flag.
Option Strict On

Imports Galnelio
Imports Galnelio.Projekt
Imports Galnelio.Berechnung

#Region "Imports"
#End Region

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UserVerbrauch
    Inherits Galnelio.UserControl
    Implements Galnelio.Navigation.IControlUserMainFrame, Galnelio.Controls.IReloadable

#Region " Windows Form Designer generated code "

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if releasing the components throws.
        Try
            ' Components are released only on an explicit dispose, not when called with disposing
            ' False.
            If disposing Then
                ' The container stays Nothing when the designer created no components.
                If Not (components) Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chartLastgang As Infragistics.Win.UltraWinChart.UltraChart
#End Region

#Region "Fields Lastganganalyse"
    Private m_Lastgang As Berechnung.Elektrik.Lastprofil.Lastprofil_Data

    'Lastgangprofil combobox
    Private _lastSelectedLastgangProfil As Integer
    Private _lastSelectedLastgangTyp As Integer
#End Region

    Private _lastValueConsumption As Double
    Private _init As Boolean
End Class
