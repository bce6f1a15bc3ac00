Option Strict On

Imports System.Xml

Namespace Data
    ''' <summary>
    ''' Field of modules laid out together, with the IDs of its modules.
    ''' </summary>
    Public Class Modulfield
        Inherits Item

        ''' <summary>
        ''' Starts as an empty list rather than Nothing, so WriteXml on a new instance writes an
        ''' empty ListeModulIDs element.
        ''' </summary>
        Public Property ListeModulIDs As New List(Of Integer)

        Public Overloads Shared Function Equals(ByVal p_ObjA As Modulfield, ByVal p_ObjB As Modulfield) As Boolean
            If Not Item.Equals(p_ObjA, p_ObjB) Then Return False
            If p_ObjA Is Nothing Then Return True

            ' IDs are compared in order, so the same IDs in a different order count as different.
            Return p_ObjA.ListeModulIDs.SequenceEqual(p_ObjB.ListeModulIDs)
        End Function

        Public Overrides Function ReadXmlSelect(ByVal p_reader As XmlReader) As Boolean
            If p_reader.LocalName <> "ListeModulIDs" Then Return MyBase.ReadXmlSelect(p_reader)

            ' Replaces any earlier list instead of appending to it; runs of spaces yield no empty
            ' entries, so "3  7" gives 3 and 7.
            ListeModulIDs = New List(Of Integer)
            For Each id As String In p_reader.ReadElementString.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                ListeModulIDs.Add(XmlConvert.ToInt32(id))
            Next
            Return True
        End Function

        Public Overrides Sub WriteXml(ByVal p_writer As XmlWriter)
            MyBase.WriteXml(p_writer)
            ' Joins the IDs with single spaces, the form ReadXmlSelect splits; for example 3 and 7
            ' are written as "3 7".
            p_writer.WriteElementString("ListeModulIDs", String.Join(" ", ListeModulIDs))
        End Sub

    End Class
End Namespace
