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
        Public ReadOnly Property Regelschneelast_Zone() As String
            Get
                ' Returned unchanged, with no default or check.
                Return Me.m_Regelschneelast_Zone
            End Get
        End Property
#End Region


    End Class
End Namespace
