Imports System.Xml

Namespace Typ

    ''' <summary>
    ''' Art des Gestellsystems. Jede Art trägt ihre Grenzwerte: den maximalen Kragarm der Schienen und
    ''' den maximalen Abstand zweier dachnaher Schienen. Zwei Arten mit gleichem TextKey sind gleich.
    ''' </summary>
    Public Class ArtGSys
        Inherits Global.Galnelio.Typ.Base

        Public Shared ReadOnly EINLAGIG_KLEMMSYSTEM As New ArtGSys("com.ArtGSys.EinlagigKlemmsystem", 400, 1200)
        Public Shared ReadOnly ZWEILAGIG_KLEMMSYSTEM As New ArtGSys("com.ArtGSys.ZweilagigKlemmsystem", 400, 1200)
        Public Shared ReadOnly AUFGESTAENDERT As New ArtGSys("com.ArtGSys.Aufgestaendert", 400, 1200)
        Public Shared ReadOnly CONSOLE As New ArtGSys("com.ArtGSys.Console", 400, 1200)
        Public Shared ReadOnly EINLEGESYSTEM As New ArtGSys("com.ArtGSys.Einlegesystem", 400, 1200)
        Public Shared ReadOnly EINLEGESYSTEM_EINLAGIG As New ArtGSys("com.ArtGSys.EinlegesystemEinlagig", 400, 1200)
        Public Shared ReadOnly INDACH As New ArtGSys("com.ArtGSys.Indach", 400, 1200)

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
        ''' Größter erlaubter Überstand eines Moduls bzw. einer Schiene über die letzte Auflage in mm.
        ''' </summary>
        Public ReadOnly Property max_Kragarm_mm As Decimal
            Get
                Return m_max_Kragarm_mm
            End Get
        End Property

        ''' <summary>
        ''' Größter Abstand zweier dachnaher Schienen (Grundschienen) in mm.
        ''' </summary>
        Public ReadOnly Property max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm As Decimal
            Get
                Return m_max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm
            End Get
        End Property

        Protected Overrides Function ReadXmlSelect(ByVal reader As XmlReader) As Boolean
            Select Case reader.LocalName
                Case "max_Kragarm_mm"
                    m_max_Kragarm_mm = Helper.XML.XMLStringToDecimal(reader.ReadElementString(), 0)
                Case "max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm"
                    m_max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm = Helper.XML.XMLStringToDecimal(reader.ReadElementString(), 0)
                Case Else
                    Return MyBase.ReadXmlSelect(reader)
            End Select
            Return True
        End Function

        Public Overrides Sub WriteXml(ByVal writer As XmlWriter)
            MyBase.WriteXml(writer)
            writer.WriteElementString("max_Kragarm_mm", XmlConvert.ToString(m_max_Kragarm_mm))
            writer.WriteElementString("max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm", XmlConvert.ToString(m_max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm))
        End Sub

    End Class

End Namespace
