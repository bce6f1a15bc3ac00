' Records one change to a PV module shape as a decimal edge value paired with the PVmodulGSys that
' carries it, and round-trips both through custom XML. WriteXml emits a named wrapper with an
' X_oder_Y element and an optional PVmodul element. ReadXml reads them back from whatever element
' the reader is on and hands the PVmodul subtree to the module's own ReadXml. Equality compares
' the value and the module through PVmodulGSys's inequality operator. Ist_X_Wert does not use the
' stored fields: it orders a roof construction's corners clockwise through dreheModulRichtig and
' compares two of the resulting edges.
Option Strict On

Imports System.Drawing.Drawing2D
Imports System.Xml
Imports System.Xml.Schema
Imports System.Windows.Forms
Imports System.Xml.Serialization

Imports Galnelio
Imports Galnelio.Eingabe
Imports Galnelio.Typ
Imports Galnelio.Geometrie
Imports Galnelio.Grafikfenster


Namespace GSysDatas

    ''' <summary>
    ''' Klasse, welche die Art der Änderung speichert, welche nötig ist, um die aktuelle PVmodul-Form zu erstellen. 
    ''' </summary>
    ''' <remarks></remarks>
    Public Class PVmodul_veraendert_GSys
        Implements IXmlSerializable

#Region "Konstruktoren"
        Public Sub New()
            ' Starts with a zero value and an empty module, so a deserialized instance still has a
            ' module when the XML holds no PVmodul element.
            m_X_oder_Y = New Decimal
            m_PVmodul = New PVmodulGSys
        End Sub

        Public Sub New(ByVal p_PVmodul As PVmodulGSys, ByVal p_Kante_X_oder_Y As Decimal)
            ' Stores the passed module reference itself, so later changes to that object show up
            ' here.
            m_PVmodul = p_PVmodul
            m_X_oder_Y = p_Kante_X_oder_Y
        End Sub
#End Region

#Region "Methode Serialize"
        Public Function GetSchema() As XmlSchema Implements IXmlSerializable.GetSchema
            Return Nothing
        End Function

        Public Sub ReadXml(ByVal reader As XmlReader) Implements IXmlSerializable.ReadXml
            Try

                ' An empty element has no children and no separate end tag; consuming it and
                ' returning leaves both fields as they were.
                If reader.IsEmptyElement Then 'An empty element
                    reader.ReadElementString()
                    Return
                End If
                ' Skips whitespace and similar nodes so the element name is taken from the actual
                ' start tag.
                reader.MoveToContent()
                Dim elementName As String = reader.LocalName 'PunktGsys
                reader.ReadStartElement(elementName)

                ' Loops until the end tag whose local name matches the opening element; child
                ' elements with other names are stepped over one node at a time.
                Do While Not (reader.LocalName = elementName And reader.NodeType = XmlNodeType.EndElement)
                    If reader.NodeType = XmlNodeType.Element Then
                        Select Case reader.LocalName
                            Case "X_oder_Y"
                                m_X_oder_Y = Helper.XML.XMLStringToDecimal(reader.ReadElementString, 0)
                            Case "PVmodul"
                                m_PVmodul = New PVmodulGSys()
                                ' The reader still sits on the PVmodul start tag here, so the
                                ' module's ReadXml consumes that element, matching the wrapper
                                ' WriteXml writes around it.
                                m_PVmodul.ReadXml(reader)
                            Case Else
                                reader.Read()
                        End Select
                    Else
                        ' If the stream ends before the closing tag, returns without reading an
                        ' end element.
                        If Not reader.Read() Then
                            Return
                        End If
                    End If
                Loop

                reader.ReadEndElement()


            Catch ex As Exception
                ' Rethrows the exception unchanged, keeping the original stack trace.
                Throw
            End Try
        End Sub

        Public Sub WriteXml(ByVal writer As XmlWriter) Implements IXmlSerializable.WriteXml
            writer.WriteStartElement("PVmodul_veraendert_GSys")

            ' XmlConvert formats the decimal independently of the current culture.
            writer.WriteElementString("X_oder_Y", XmlConvert.ToString(m_X_oder_Y))
            ' When no module is set, the PVmodul element is left out; reading such XML keeps
            ' whatever module the instance already had.
            If m_PVmodul IsNot Nothing Then
                writer.WriteStartElement("PVmodul")
                m_PVmodul.WriteXml(writer)
                writer.WriteEndElement()
            End If

            writer.WriteEndElement()
        End Sub
#End Region

#Region "Properties"
        Private m_X_oder_Y As Decimal
        Private m_PVmodul As PVmodulGSys

        ''' <summary>
        ''' Die verändernde Kante des Kraftelements
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property X_oder_Y As Decimal
            Get
                Return m_X_oder_Y
            End Get
            Set(ByVal value As Decimal)
                m_X_oder_Y = value
            End Set
        End Property

        ''' <summary>
        ''' Der Rahmen des Moduls, mit dessen Hilfe die Veränderung vollzogen wird.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property PVmodul As PVmodulGSys
            Get
                Return m_PVmodul
            End Get
            Set(value As PVmodulGSys)
                m_PVmodul = value
            End Set
        End Property
#End Region

#Region "Methoden"


        ''' <summary>
        ''' Shallow copy: the new instance gets the same PVmodulGSys object, not a duplicate, so
        ''' changes to the module through either instance affect both.
        ''' </summary>
        Public Function Copy() As PVmodul_veraendert_GSys
            Dim newVeraenderung As New PVmodul_veraendert_GSys
            newVeraenderung.X_oder_Y = m_X_oder_Y
            newVeraenderung.PVmodul = m_PVmodul

            Return newVeraenderung
        End Function

        Public Shared Overloads Function Equals(ByVal objA As PVmodul_veraendert_GSys, ByVal objB As PVmodul_veraendert_GSys) As Boolean
            ' Two Nothing values count as equal and exactly one Nothing as unequal, so the
            ' operators below never reach the member comparisons with a null argument.
            If objA Is Nothing And objB Is Nothing Then Return True
            If objA IsNot Nothing And objB Is Nothing Then Return False
            If objA Is Nothing And objB IsNot Nothing Then Return False

            ' Decimal.Compare compares numeric value, so 1.0 and 1.00 count as equal.
            If Decimal.Compare(objA.X_oder_Y, objB.X_oder_Y) <> 0 Then Return False
            ' Module equality is decided by PVmodulGSys's own inequality operator.
            If objA.PVmodul <> objB.PVmodul Then Return False

            Return True
        End Function

        Public Shared Operator =(ByVal objA As PVmodul_veraendert_GSys, ByVal objB As PVmodul_veraendert_GSys) As Boolean

            If (Equals(objA, objB)) Then
                Return True
            Else
                Return False
            End If

        End Operator

        Public Shared Operator <>(ByVal objA As PVmodul_veraendert_GSys, ByVal objB As PVmodul_veraendert_GSys) As Boolean

            If (Equals(objA, objB)) Then
                Return False
            Else
                Return True
            End If

        End Operator

        ''' <summary>
        ''' Bestimmt, mit welcher Kante des Moduls die KEP am besten verlängert wird.
        ''' </summary>
        ''' <returns>Wenn Kante_X keinen True-Wert zurückgibt, ist es eine Y-Kante.</returns>
        ''' <remarks></remarks>
        Public Function Ist_X_Wert(ByVal p_Dachkonstruktion As DachKonstruktionGSys) As Boolean
            Dim modul_drin_Kante_A As Line 'da, wo es gerade reinragt
            Dim modul_drin_Kante_B As Line
            Dim obenLinks As New PunktGSys
            Dim obenRechts As New PunktGSys
            Dim untenLinks As New PunktGSys
            Dim untenRechts As New PunktGSys
            Dim prototypModul As New PVmodulGSys

            ' Only the roof construction's corner list is used, not this instance's fields; a
            ' fresh module receives those corners so dreheModulRichtig can order them.
            prototypModul.ListeEckpunkteModul_mm = p_Dachkonstruktion.ListeEckpunkte_mm

            dreheModulRichtig(obenLinks, obenRechts, untenLinks, untenRechts, prototypModul)

            ' Edge A runs from top left to top right, and edge B from bottom left to top left,
            ' using the labels assigned after clockwise ordering.
            modul_drin_Kante_A = New Line(obenLinks, obenRechts)
            modul_drin_Kante_B = New Line(untenLinks, obenLinks)

            REM  The length of the longer base. Die Längere der Grundlinien
            If Decimal.Compare(modul_drin_Kante_B.getLength, modul_drin_Kante_A.getLength) > 0 Then
                ' Reached only when edge B is strictly longer, e.g. A = 1000 and B = 2000; equal
                ' lengths such as 1500 and 1500 fall through to False.
                Return True
            Else
                Return False
            End If

        End Function

        ''' <summary>
        ''' Dreht das Modul, dass die X- und Y-Kante besser zugänglich sind.
        ''' </summary>
        ''' <param name="p_obenLinks"></param>
        ''' <param name="p_obenRechts"></param>
        ''' <param name="p_untenLinks"></param>
        ''' <param name="p_untenRechts"></param>
        ''' <param name="p_Modul"></param>
        ''' <remarks></remarks>
        Private Sub dreheModulRichtig(ByRef p_obenLinks As PunktGSys, ByRef p_obenRechts As PunktGSys, ByRef p_untenLinks As PunktGSys, ByRef p_untenRechts As PunktGSys, ByVal p_Modul As PVmodulGSys)

            ' Does not change any coordinates: it orders the corners clockwise and assigns them to
            ' the four outputs by position, replacing whatever objects the caller passed in.
            Dim p_untenLinksIndex As Integer
            Dim p_obenLinksIndex As Integer
            Dim p_obenRechtsIndex As Integer
            Dim p_untenRechtsIndex As Integer

            Dim VNmodul As New VielEckGSys(p_Modul.ListeEckpunkteModul_mm)
            VNmodul.PunkteImUhrzeigerSinnOrdnen(True)

            ' Fixed positions after ordering: index 0 is taken as bottom left, then top left, top
            ' right and bottom right. The list must therefore hold at least four corners, and any
            ' beyond the fourth are ignored.
            p_untenLinksIndex = 0
            p_obenLinksIndex = 1
            p_obenRechtsIndex = 2
            p_untenRechtsIndex = 3

            p_untenLinks = VNmodul.PunkteListe(p_untenLinksIndex)
            p_obenLinks = VNmodul.PunkteListe(p_obenLinksIndex)
            p_obenRechts = VNmodul.PunkteListe(p_obenRechtsIndex)
            p_untenRechts = VNmodul.PunkteListe(p_untenRechtsIndex)

        End Sub

#End Region
    End Class

End Namespace
