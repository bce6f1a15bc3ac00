Namespace Typ

    ''' <summary>
    ''' Art des Gestellsystems. Jede Art trägt ihre Grenzwerte: den maximalen Kragarm der Schienen und
    ''' den maximalen Abstand zweier dachnaher Schienen. Zwei Arten mit gleichem TextKey sind gleich;
    ''' eine gelesene Art hat die Grenzwerte der bekannten Art mit ihrem TextKey.
    ''' </summary>
    Public Class ArtGSys
        Inherits Global.Galnelio.Typ.Base

        Public Shared ReadOnly EINLAGIG_KLEMMSYSTEM As New ArtGSys("Typ.ArtGSys.EinlagigKlemmsystem", 400, 1200)
        Public Shared ReadOnly ZWEILAGIG_KLEMMSYSTEM As New ArtGSys("Typ.ArtGSys.ZweilagigKlemmsystem", 400, 1200)
        Public Shared ReadOnly AUFGESTAENDERT As New ArtGSys("Typ.ArtGSys.Aufgestaendert", 400, 1200)
        Public Shared ReadOnly CONSOLE As New ArtGSys("Typ.ArtGSys.Console", 400, 1200)
        Public Shared ReadOnly EINLEGESYSTEM As New ArtGSys("Typ.ArtGSys.Einlegesystem", 400, 1200)
        Public Shared ReadOnly EINLEGESYSTEM_EINLAGIG As New ArtGSys("Typ.ArtGSys.EinlegesystemEinlagig", 400, 1200)
        Public Shared ReadOnly INDACH As New ArtGSys("Typ.ArtGSys.Indach", 400, 1200)

        Private m_max_Kragarm_mm As Decimal
        Private m_max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm As Decimal

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal p_TextKey As String, ByVal p_max_Kragarm_mm As Decimal, ByVal p_max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm As Decimal)
            MyBase.New(p_TextKey)
            m_max_Kragarm_mm = p_max_Kragarm_mm
            m_max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm = p_max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm
        End Sub

        ''' <summary>
        ''' Die bekannte Art mit diesem TextKey, sonst diese.
        ''' </summary>
        Private Function getBekannteArt() As ArtGSys
            For Each art As ArtGSys In {EINLAGIG_KLEMMSYSTEM, ZWEILAGIG_KLEMMSYSTEM, AUFGESTAENDERT, CONSOLE, EINLEGESYSTEM, EINLEGESYSTEM_EINLAGIG, INDACH}
                If art.TextKey = TextKey Then Return art
            Next
            Return Me
        End Function

        ''' <summary>
        ''' Größter erlaubter Überstand eines Moduls über die Schiene in mm.
        ''' </summary>
        Public ReadOnly Property max_Kragarm_mm As Decimal
            Get
                Return getBekannteArt().m_max_Kragarm_mm
            End Get
        End Property

        ''' <summary>
        ''' Größter Abstand zweier dachnaher Schienen (Grundschienen) in mm.
        ''' </summary>
        Public ReadOnly Property max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm As Decimal
            Get
                Return getBekannteArt().m_max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm
            End Get
        End Property

    End Class

End Namespace
