' Holds one entry of three values, an integer ID, an integer Anzahl and a Decimal
' Verpackungseinheit, and converts it to and from a BedarfslisteItem XML element. Equals and the =
' and <> operators compare all three values. BedarfsListe uses that comparison for its lists and
' calls ReadXml and WriteXml for each entry it reads or writes.
Namespace BedarfsListe
    Public Class BedarfslisteItem
        Implements System.Xml.Serialization.IXmlSerializable
#Region "Variables"
        ''' <summary>
        ''' Stays -1 for an item created with New() whose XML has no ID element.
        ''' </summary>
        Private m_ID As Integer = -1
        Private m_Anzahl As Integer = 0
        Private m_Verpackungseinheit As Decimal = 0
#End Region

#Region "Constructors"
        Public Sub New()
        End Sub

        Public Sub New(ByVal p_ID As Integer, ByVal p_Anzahl As Integer, ByVal p_Verpackungseinheit As Decimal)
            Me.New()
            Me.m_ID = p_ID
            Me.m_Anzahl = p_Anzahl
            Me.m_Verpackungseinheit = p_Verpackungseinheit
        End Sub

        ''' <summary>
        ''' All three fields are value types, so the copy shares nothing with the original.
        ''' </summary>
        Public Function Copy() As BedarfslisteItem
            Return New BedarfslisteItem(Me.m_ID, _
                                        Me.m_Anzahl, _
                                        Me.m_Verpackungseinheit)
        End Function
#End Region

#Region "Equal Operators"
        ''' <summary>
        ''' Nothing equals only Nothing; otherwise all three values must match. Decimals compare by
        ''' value, so a Verpackungseinheit of 2.5 equals one of 2.50.
        ''' </summary>
        Public Shared Function Equals(ByVal objA As BedarfslisteItem, ByVal objB As BedarfslisteItem) As Boolean
            If objA Is Nothing And objB Is Nothing Then
                Return True
            ElseIf Not objA Is Nothing And objB Is Nothing Then
                Return False
            ElseIf objA Is Nothing And Not objB Is Nothing Then
                Return False
            End If

            If objA.ID <> objB.ID Then
                Return False
            End If

            If objA.Anzahl <> objB.Anzahl Then
                Return False
            End If

            If objA.Verpackungseinheit <> objB.Verpackungseinheit Then
                Return False
            End If

            Return True
        End Function

        Public Shared Operator =(ByVal objA As BedarfslisteItem, ByVal objB As BedarfslisteItem) As Boolean
            If Equals(objA, objB) = True Then
                Return True
            Else
                Return False
            End If
        End Operator

        ''' <summary>
        ''' Gives the opposite of = in every case, Nothing operands included.
        ''' </summary>
        Public Shared Operator <>(ByVal objA As BedarfslisteItem, ByVal objB As BedarfslisteItem) As Boolean
            If Equals(objA, objB) = True Then
                Return False
            Else
                Return True
            End If
        End Operator
#End Region

#Region "Properties"
        Public Property ID() As Integer
            Get
                Return m_ID
            End Get
            Set(ByVal value As Integer)
                m_ID = value
            End Set
        End Property

        Public Property Anzahl() As Integer
            Get
                Return m_Anzahl
            End Get
            Set(ByVal value As Integer)
                m_Anzahl = value
            End Set
        End Property

        Public Property Verpackungseinheit() As Decimal
            Get
                Return m_Verpackungseinheit
            End Get
            Set(ByVal value As Decimal)
                m_Verpackungseinheit = value
            End Set
        End Property
#End Region

#Region "IXmlSerializable"
        ''' <summary>
        ''' No schema is supplied; ReadXml and WriteXml define the format.
        ''' </summary>
        Public Function GetSchema() As System.Xml.Schema.XmlSchema Implements System.Xml.Serialization.IXmlSerializable.GetSchema
            Return Nothing
        End Function

        ''' <summary>
        ''' Reads the element the reader is on and matches ID, Anzahl and Verpackungseinheit in any
        ''' order; a missing child keeps the field's current value. It finishes after this element's
        ''' end tag, which lets the list loops in BedarfsListe continue with the next item.
        ''' </summary>
        Public Sub ReadXml(ByVal reader As System.Xml.XmlReader) Implements System.Xml.Serialization.IXmlSerializable.ReadXml
            Try
                ' <BedarfslisteItem/> is consumed whole and leaves all three values unchanged.
                If reader.IsEmptyElement Then
                    reader.ReadElementString()
                    Exit Sub
                End If

                reader.MoveToContent()
                Dim LocalName As String = reader.LocalName
                reader.ReadStartElement(LocalName)


                ' Stops at the end tag with this element's name. If the input ends early, the
                ' method returns without an error.
                Do Until (reader.LocalName = LocalName) And (reader.NodeType = Xml.XmlNodeType.EndElement)
                    If reader.NodeType = Xml.XmlNodeType.Element Then
                        Select Case reader.LocalName
                            Case "ID"
                                ' <ID>7</ID> gives 7. Text that is not an integer raises a
                                ' FormatException, and a value beyond the Int32 range raises an
                                ' OverflowException.
                                m_ID = Xml.XmlConvert.ToInt32(reader.ReadElementString())
                            Case "Anzahl"
                                m_Anzahl = Xml.XmlConvert.ToInt32(reader.ReadElementString())
                            Case "Verpackungseinheit"
                                ' Decimal text is parsed independently of culture, so "2.5" is
                                ' accepted and "2,5" ends reading with an error.
                                m_Verpackungseinheit = Xml.XmlConvert.ToDecimal(reader.ReadElementString())
                            Case Else
                                ' For an unknown child only the start tag is read, and its content
                                ' is then walked by the same loop.
                                reader.Read()
                        End Select
                    Else
                        If Not reader.Read Then
                            Exit Sub
                        End If
                    End If
                Loop
                ' Consumes the item's end tag.
                reader.ReadEndElement()
            Catch ex As Exception
                ' Rethrows unchanged; values read before the error stay set.
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Writes the element name that BedarfsListe.ReadXml looks for inside each list. Each value
        ''' is written as culture-independent text, so the Decimal uses a point: 2.5 becomes "2.5".
        ''' </summary>
        Public Sub WriteXml(ByVal writer As System.Xml.XmlWriter) Implements System.Xml.Serialization.IXmlSerializable.WriteXml
            writer.WriteStartElement("BedarfslisteItem")
            writer.WriteElementString("ID", Xml.XmlConvert.ToString(Me.m_ID))
            writer.WriteElementString("Anzahl", Xml.XmlConvert.ToString(Me.m_Anzahl))
            writer.WriteElementString("Verpackungseinheit", Xml.XmlConvert.ToString(Me.m_Verpackungseinheit))
            writer.WriteEndElement()
        End Sub
#End Region
    End Class
End Namespace
