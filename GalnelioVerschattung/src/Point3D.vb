' Represents a mutable 3D point with Decimal coordinates that serializes as an XML element
' carrying x, y and z attributes. Equality is by value: the IEquatable method, the Object override
' and the = and <> operators all route through the shared Equals, which isEmpty then uses against
' the shared origin Empty. The static helpers project a point, or a list of points, onto one of
' the three coordinate planes as single-precision PointF values.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Xml
Imports System.Xml.Serialization

<DebuggerDisplay("Point3D = ({X}, {Y}, {Z})")>
Public Class Point3D
    Implements IXmlSerializable
    Implements IEquatable(Of Point3D)

    ''' <summary>
    ''' The origin (0, 0, 0), assigned once by the shared constructor; emptiness checks compare
    ''' against its coordinates.
    ''' </summary>
    Public Shared Empty As Point3D

    <DebuggerBrowsable(DebuggerBrowsableState.Never)>
    Private m_X As Decimal

    <DebuggerBrowsable(DebuggerBrowsableState.Never)>
    Private m_Y As Decimal

    <DebuggerBrowsable(DebuggerBrowsableState.Never)>
    Private m_Z As Decimal

    Public Property X As Decimal
        Get
            Return m_X
        End Get
        Set(value As Decimal)
            m_X = value
        End Set
    End Property

    Public Property Y As Decimal
        Get
            Return m_Y
        End Get
        Set(value As Decimal)
            m_Y = value
        End Set
    End Property

    Public Property Z As Decimal
        Get
            Return m_Z
        End Get
        Set(value As Decimal)
            m_Z = value
        End Set
    End Property

    Shared Sub New()
        Empty = New Point3D(0, 0, 0)
    End Sub

    ''' <summary>
    ''' Reads the three attributes of the current element, then calls Read once to move past it,
    ''' which is enough for the attribute-only empty element that WriteXml produces.
    ''' </summary>
    Public Sub ReadXml(reader As System.Xml.XmlReader) Implements System.Xml.Serialization.IXmlSerializable.ReadXml
        m_X = System.Xml.XmlConvert.ToDecimal(reader.GetAttribute("x"))
        m_Y = System.Xml.XmlConvert.ToDecimal(reader.GetAttribute("y"))
        m_Z = System.Xml.XmlConvert.ToDecimal(reader.GetAttribute("z"))
        reader.Read()
    End Sub

    ''' <summary>
    ''' Writes only attributes and no child content, so ReadXml needs a single Read to leave the
    ''' element.
    ''' </summary>
    Public Sub WriteXml(p_writer As System.Xml.XmlWriter) Implements System.Xml.Serialization.IXmlSerializable.WriteXml
        p_writer.WriteAttributeString("x", XmlConvert.ToString(m_X))
        p_writer.WriteAttributeString("y", XmlConvert.ToString(m_Y))
        p_writer.WriteAttributeString("z", XmlConvert.ToString(m_Z))
    End Sub

    ''' <summary>
    ''' Returns Nothing because no schema is provided for this type.
    ''' </summary>
    Public Function GetSchema() As System.Xml.Schema.XmlSchema Implements System.Xml.Serialization.IXmlSerializable.GetSchema
        Return Nothing
    End Function

    Public Sub New()
    End Sub

    Public Sub New(ByVal p_x As Decimal, ByVal p_y As Decimal, ByVal p_z As Decimal)
        Me.X = p_x
        Me.Y = p_y
        Me.Z = p_z
    End Sub

    Public Overloads Function Equals(p_obj As Point3D) As Boolean Implements IEquatable(Of Point3D).Equals
        Return Point3D.Equals(Me, p_obj)
    End Function

    ''' <summary>
    ''' Nothing equals Nothing, and Nothing never equals a point; otherwise all three coordinates
    ''' must match exactly, so (1, 2, 3) and (1, 2, 3.5) differ.
    ''' </summary>
    Public Overloads Shared Function Equals(ByVal p_objA As Point3D, ByVal p_objB As Point3D) As Boolean
        If (p_objA Is Nothing And p_objB Is Nothing) Then
            Return True
        ElseIf (Not (p_objA Is Nothing) And (p_objB Is Nothing)) Then
            Return False
        ElseIf ((p_objA Is Nothing) And Not (p_objB Is Nothing)) Then
            Return False
        ElseIf ((p_objA.X <> p_objB.X)) Then
            Return False
        ElseIf (p_objA.Y <> p_objB.Y) Then
            Return False
        ElseIf (p_objA.Z <> p_objB.Z) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Requires the exact runtime type, so an instance of a derived class never equals a plain
    ''' Point3D here.
    ''' </summary>
    Public Overrides Function Equals(p_obj As Object) As Boolean
        If p_obj Is Nothing OrElse Me.GetType() IsNot p_obj.GetType Then Return False
        Return Equals(Me, DirectCast(p_obj, Point3D))
    End Function

    ''' <summary>
    ''' The coordinates are Decimal values, so changing the copy does not affect the original.
    ''' </summary>
    Public Function Copy() As Point3D
        Return New Point3D(Me.X, Me.Y, Me.Z)
    End Function

    Public Shared Operator =(p_objA As Point3D, p_objB As Point3D) As Boolean
        Return Equals(p_objA, p_objB)
    End Operator

    Public Shared Operator <>(p_objA As Point3D, p_objB As Point3D) As Boolean
        Return Not Equals(p_objA, p_objB)
    End Operator

    ''' <summary>
    ''' True for Nothing or for a point whose coordinates are all zero.
    ''' </summary>
    Public Shared Function isNullOrEmpty(ByVal p_obj As Point3D) As Boolean
        If p_obj Is Nothing Then Return True
        Return p_obj.isEmpty()
    End Function

    ''' <summary>
    ''' The = operator compares values, not references, so any point at (0, 0, 0) counts as empty.
    ''' </summary>
    Public Function isEmpty() As Boolean
        Return Me = Point3D.Empty
    End Function

    ''' <summary>
    ''' Each projection keeps two axes and drops the third, converting to Single. For (1.5, 2, 3),
    ''' xy gives (1.5, 2), yz gives (2, 3) and xz gives (1.5, 3).
    ''' </summary>
    Public Shared Function Point3DtoPointFxy(ByVal p_point3D As Point3D) As PointF
        Return New System.Drawing.PointF(Convert.ToSingle(p_point3D.X), Convert.ToSingle(p_point3D.Y))
    End Function

    Public Shared Function Point3DtoPointFyz(ByVal p_point3D As Point3D) As PointF
        Return New System.Drawing.PointF(Convert.ToSingle(p_point3D.Y), Convert.ToSingle(p_point3D.Z))
    End Function

    Public Shared Function Point3DtoPointFxz(ByVal p_point3D As Point3D) As PointF
        Return New System.Drawing.PointF(Convert.ToSingle(p_point3D.X), Convert.ToSingle(p_point3D.Z))
    End Function

    ''' <summary>
    ''' Returns Nothing for a Nothing list and an empty list for an empty one, preserving element
    ''' order otherwise.
    ''' </summary>
    Public Shared Function Point3DtoPointFxy(ByVal p_listPoint3D As List(Of Point3D)) As List(Of PointF)
        If p_listPoint3D Is Nothing Then Return Nothing
        Dim l_listPointF As New List(Of PointF)
        For Each l_p3d As Point3D In p_listPoint3D
            l_listPointF.Add(New PointF(Convert.ToSingle(l_p3d.X), Convert.ToSingle(l_p3d.Y)))
        Next
        Return l_listPointF
    End Function
End Class
