' Collects every generator unit connected to a starting unit, either horizontally through left and
' right neighbours or vertically through upper and lower neighbours. Each override walks
' depth-first by recursion and passes one shared list down, so every call adds to it and hands it
' back. The Contains checks stop the walk from revisiting a unit, so neighbours that link back to
' each other still end the recursion.
Option Explicit On
Option Strict On

Namespace WelroNo.Gestellsystem.SelraRio
''' <summary>
''' Controlelement zur Darstellung einer Reihe von Generatoreinheiten.
''' </summary>
Public Class GeneratorEinheitReihe
    Inherits Galnelio.Dachzeichnung.Controls.PvGeneratorEinheitReihe

    ''' <summary>
    ''' Every unit reached must be a GeneratorEinheitControl, because the DirectCast calls below
    ''' throw InvalidCastException otherwise.
    ''' </summary>
    Protected Overrides Function erweitereReihe(ByVal p_Modul As Galnelio.Dachzeichnung.Controls.IGeneratorEinheit, _
                                           ByVal p_Module As System.Collections.Generic.List(Of Galnelio.Dachzeichnung.Controls.IGeneratorEinheit)) As Collections.Generic.List(Of Galnelio.Dachzeichnung.Controls.IGeneratorEinheit)

        ' A Nothing list marks the top-level call, and the recursive calls below always pass the
        ' list on.
        If p_Module Is Nothing Then
            p_Module = New List(Of Galnelio.Dachzeichnung.Controls.IGeneratorEinheit)
        End If

        ' This skips the add when the start unit is already in a list the caller passed in.
        If Not p_Module.Contains(p_Modul) Then
            p_Module.Add(p_Modul)
        End If

        ' For units A-B-C linked left to right, starting at B adds B, recurses left to add A
        ' (whose right neighbour B is already listed), then right to add C, giving B, A, C.
        If DirectCast(p_Modul, GeneratorEinheitControl).hatLinkenNachbar Then
            If Not p_Module.Contains(DirectCast(DirectCast(p_Modul, GeneratorEinheitControl).LinkerNachbar, Galnelio.Dachzeichnung.Controls.IGeneratorEinheit)) Then
                p_Module = Me.erweitereReihe(DirectCast(DirectCast(p_Modul, GeneratorEinheitControl).LinkerNachbar, Galnelio.Dachzeichnung.Controls.IGeneratorEinheit), p_Module)
            End If
        End If
        If DirectCast(p_Modul, GeneratorEinheitControl).hatRechtenNachbar Then
            If Not p_Module.Contains(DirectCast(DirectCast(p_Modul, GeneratorEinheitControl).RechterNachbar, Galnelio.Dachzeichnung.Controls.IGeneratorEinheit)) Then
                p_Module = Me.erweitereReihe(DirectCast(DirectCast(p_Modul, GeneratorEinheitControl).RechterNachbar, Galnelio.Dachzeichnung.Controls.IGeneratorEinheit), p_Module)
            End If
        End If

        ' This is the same list instance the recursion filled, so a caller that passed a list sees
        ' it changed.
        Return p_Module
    End Function

#Region "Interface-Methoden"


#End Region

End Class
''' <summary>
''' Controlelement zur Darstellung einer Spalte von Generatoreinheiten.
''' </summary>
Public Class GeneratorEinheitSpalte
    Inherits Galnelio.Dachzeichnung.Controls.PvGeneratorEinheitSpalte

    ''' <summary>
    ''' This mirrors erweitereReihe but follows upper and lower neighbours instead of left and
    ''' right.
    ''' </summary>
    Protected Overrides Function erweitereSpalte(ByVal p_Einheit As Galnelio.Dachzeichnung.Controls.IGeneratorEinheit, _
                                           ByVal p_Einheiten As System.Collections.Generic.List(Of Galnelio.Dachzeichnung.Controls.IGeneratorEinheit)) As List(Of Galnelio.Dachzeichnung.Controls.IGeneratorEinheit)


        If p_Einheiten Is Nothing Then
            p_Einheiten = New List(Of Galnelio.Dachzeichnung.Controls.IGeneratorEinheit)
        End If

        If Not p_Einheiten.Contains(p_Einheit) Then
            p_Einheiten.Add(p_Einheit)
        End If

        ' The whole upper chain is collected before any lower neighbour, so the list holds the
        ' start unit, then the units above it, then those below.
        If DirectCast(p_Einheit, GeneratorEinheitControl).hatOberenNachbar Then
            If Not p_Einheiten.Contains(DirectCast(DirectCast(p_Einheit, GeneratorEinheitControl).ObererNachbar, Galnelio.Dachzeichnung.Controls.IGeneratorEinheit)) Then
                p_Einheiten = Me.erweitereSpalte(DirectCast(DirectCast(p_Einheit, GeneratorEinheitControl).ObererNachbar, Galnelio.Dachzeichnung.Controls.IGeneratorEinheit), p_Einheiten)
            End If
        End If
        If DirectCast(p_Einheit, GeneratorEinheitControl).hatUnterenNachbar Then
            If Not p_Einheiten.Contains(DirectCast(DirectCast(p_Einheit, GeneratorEinheitControl).UntererNachbar, Galnelio.Dachzeichnung.Controls.IGeneratorEinheit)) Then
                p_Einheiten = Me.erweitereSpalte(DirectCast(DirectCast(p_Einheit, GeneratorEinheitControl).UntererNachbar, Galnelio.Dachzeichnung.Controls.IGeneratorEinheit), p_Einheiten)
            End If
        End If

        Return p_Einheiten
    End Function

#Region "Interface-Methoden"

#End Region

End Class
End Namespace
