' Wraps a two-dimensional point with decimal X and Y so it can be written to and read from XML
' through IXmlSerializable. WriteXml emits only the X and Y child elements and leaves the
' surrounding element to the caller. ReadXml consumes the element the reader is positioned on
' together with those children. The Single, Double and copy constructors all pass their values to
' the decimal constructor, and equality compares both coordinates by value.
Option Strict On
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports System.Text
Imports System.Media

Imports Galnelio
Imports Galnelio.Helper
Imports Galnelio.Eingabe
Imports Galnelio.Typ
Imports Galnelio.Geometrie
Imports Galnelio.Grafikfenster

Namespace GSysDatas

    ''' <summary>
    ''' Klasse, welche einen Punkt im Raum repräsentiert. Verpackung des .NET-Punkt. Damit können IXmlSerializable verwendet werden.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class PunktGSys
        Implements IXmlSerializable

#Region "Properties"
        Private m_X As Decimal
        Private m_Y As Decimal
#End Region

#Region "Methode Serialize"
        Public Function GetSchema() As XmlSchema Implements IXmlSerializable.GetSchema
            Return Nothing
        End Function

        Public Sub ReadXml(ByVal reader As XmlReader) Implements IXmlSerializable.ReadXml
            Try

                ' An empty element carries no coordinates, so the current values are kept, which
                ' is (0/0) for a new instance.
                If reader.IsEmptyElement Then 'An empty element
                    reader.ReadElementString()
                    Return
                End If
                ' No MoveToContent call comes first, unlike in PVmodul_veraendert_GSys, so the
                ' reader must already be on the start tag.
                Dim elementName As String = reader.LocalName 'Element
                reader.ReadStartElement(elementName)

                ' Unknown child elements are stepped over node by node until the end tag with the
                ' opening element's name.
                Do While Not (reader.LocalName = elementName And reader.NodeType = XmlNodeType.EndElement)
                    If reader.NodeType = XmlNodeType.Element Then
                        Select Case reader.LocalName
                            Case "X"
                                m_X = XML.XMLStringToDecimal(reader.ReadElementString, 0)
                            Case "Y"
                                m_Y = XML.XMLStringToDecimal(reader.ReadElementString, 0)
                            Case Else
                                reader.Read()
                        End Select
                    Else
                        ' Returns early without ReadEndElement if the stream runs out.
                        If Not reader.Read() Then
                            Return
                        End If
                    End If
                Loop

                reader.ReadEndElement()


            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Sub WriteXml(ByVal writer As XmlWriter) Implements IXmlSerializable.WriteXml
            ' Only the coordinate elements are written; any wrapper element must come from the
            ' caller.
            writer.WriteElementString("X", XmlConvert.ToString(m_X))
            writer.WriteElementString("Y", XmlConvert.ToString(m_Y))
        End Sub
#End Region


        Public Sub New()
            Me.New(0, 0)
        End Sub

        Public Sub New(ByVal p_X As Decimal, ByVal p_Y As Decimal)
            m_X = p_X
            m_Y = p_Y
        End Sub

        Public Sub New(ByVal pX As Single, ByVal pY As Single)
            ' Conversion to Decimal throws OverflowException for NaN, infinities or values beyond
            ' Decimal's range.
            Me.New(CType(pX, Decimal), CType(pY, Decimal))
        End Sub

        Public Sub New(ByVal pX As Double, ByVal pY As Double)
            ' Double to Decimal conversion keeps at most 15 significant digits, so 0.1 becomes
            ' exactly 0.1D; NaN, infinities and out-of-range values throw OverflowException.
            Me.New(CType(pX, Decimal), CType(pY, Decimal))
        End Sub

        Public Sub New(ByVal pPoint As PunktGSys)
            ' Copies the coordinates into a new point; passing Nothing throws
            ' NullReferenceException.
            Me.New(pPoint.X, pPoint.Y)
        End Sub

        Public Function Copy() As PunktGSys
            Return New PunktGSys(m_X, m_Y)
        End Function

        Public Shared Overloads Function Equals(ByVal objA As Object, ByVal objB As Object) As Boolean
            If objA Is Nothing And objB Is Nothing Then Return True
            If objA IsNot Nothing AndAlso objB Is Nothing Then Return False
            If objA Is Nothing AndAlso objB IsNot Nothing Then Return False

            ' An object of any other type is never equal to a point, even when both arguments are
            ' non-null.
            If Not (TypeOf objA Is PunktGSys AndAlso TypeOf objB Is PunktGSys) Then
                Return False
            End If

            Dim PunktA As PunktGSys = CType(objA, PunktGSys)
            Dim PunktB As PunktGSys = CType(objB, PunktGSys)
            ' Decimal.Equals compares value, so a point (1.0/2) equals (1.00/2).
            If Not Decimal.Equals(PunktA.X, PunktB.X) Then Return False
            If Not Decimal.Equals(PunktA.Y, PunktB.Y) Then Return False
            Return True
        End Function

        Public Shared Operator =(ByVal objA As PunktGSys, ByVal objB As PunktGSys) As Boolean
            Return Equals(objA, objB)
        End Operator

        Public Shared Operator <>(ByVal objA As PunktGSys, ByVal objB As PunktGSys) As Boolean
            Return Not Equals(objA, objB)
        End Operator


        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            ' Delegates to the shared overload, so a point never equals Nothing or a non-point
            ' object.
            Return Me.Equals(Me, obj)
        End Function

        Public Property X As Decimal
            Get
                Return m_X
            End Get
            Set(ByVal value As Decimal)
                m_X = value
            End Set
        End Property

        Public Property Y As Decimal
            Get
                Return m_Y
            End Get
            Set(ByVal value As Decimal)
                m_Y = value
            End Set
        End Property

        Public Overrides Function ToString() As String

            ' StringBuilder.Append formats each decimal with the current culture, so X = 1.5 and Y
            ' = 2 give (1.5/2) under a dot separator and (1,5/2) under a comma separator.
            Dim buffer As New System.Text.StringBuilder("(")
            buffer.Append(m_X)
            buffer.Append("/")
            buffer.Append(m_Y)
            buffer.Append(")")
            Return buffer.ToString()

        End Function

    End Class

End Namespace
