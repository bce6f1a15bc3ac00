' Holds three read-only text values and offers a shared factory that returns a new instance.
' Nothing in the class writes the backing fields, so every property of such an instance reads as
' Nothing.
Option Strict On
Option Explicit On

Public Class HardwareInformation
    ''' <summary>
    ''' Referenz auf Microsoft Management dll hinzufügen
    ''' </summary>

    Public Sub New()

    End Sub


#Region " Properties "

    ''' <summary>
    ''' This field is only read by the property below. No code in this class assigns it, so it stays
    ''' Nothing, as do the two fields that follow.
    ''' </summary>
    Private m_HardwareId1Prozessor As String
    Public ReadOnly Property HardwareId1Prozessor() As String
        Get
            Return Me.m_HardwareId1Prozessor
        End Get
    End Property

    Private m_HardwareId2Motherboard As String
    Public ReadOnly Property HardwareId2Motherboard() As String
        Get
            Return Me.m_HardwareId2Motherboard
        End Get
    End Property

    Private m_HardwareId3Fetsplatte As String
    Public ReadOnly Property HardwareId3Fetsplatte() As String
        Get
            Return Me.m_HardwareId3Fetsplatte
        End Get
    End Property
#End Region

    ''' <summary>
    ''' aktuelle hardware informationen des pc abrufen
    ''' </summary>
    Public Shared Function GetMyHardwareInformation() As HardwareInformation
        ' The empty constructor sets no fields, so the returned instance carries no values.
        Dim res As New HardwareInformation()
        Return res
    End Function
End Class
