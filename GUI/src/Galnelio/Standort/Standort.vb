Option Explicit On

Imports System.Math

Imports Galnelio.Helper
Imports Galnelio.CAD
Imports Galnelio.Statik

Namespace Galnelio.Standort

    Partial Public Class Standort
        Implements System.Xml.Serialization.IXmlSerializable

#Region "Eigenschaften / Properties"
        ''' <summary>
        ''' Only code inside the class can assign this; callers should expect Nothing until it is
        ''' set.
        ''' </summary>
        Private m_Regelschneelast_Zone As String
        ''' <summary>
        ''' Zone des Standortes laut Regelschneelast
        ''' </summary>
        Public Property Regelschneelast_Zone() As String
            Get
                ' Returned unchanged, with no default or check.
                Return Me.m_Regelschneelast_Zone
            End Get
            Friend Set(ByVal value As String)
                Me.m_Regelschneelast_Zone = value
            End Set
        End Property

        ''' <summary>
        ''' Geographische Breite und Länge [°], Osten positiv; Nothing, bis der Anwender sie eingibt
        ''' </summary>
        Public Property Breitengrad_grad As Decimal?
        Public Property Laengengrad_grad As Decimal?

        ''' <summary>
        ''' Windlastzone (1 bis 4) und Geländekategorie (I bis IV als 1 bis 4) des Standortes
        ''' </summary>
        Public Property Windlastzone As Integer?
        Public Property Gelaendekategorie As Integer?
#End Region


    End Class
End Namespace
