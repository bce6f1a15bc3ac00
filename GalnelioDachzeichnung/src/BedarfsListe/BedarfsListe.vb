' Holds a record made of three lists of BedarfslisteItem entries and nine integer counts, and
' turns it into XML and back. Equals compares two records field by field, with each list compared
' entry by entry in order through BedarfslisteItem.Equals, and the = and <> operators both route
' through it. WriteXml writes each list that is not Nothing as a named element of item elements,
' then every count. ReadXml accepts those elements in any order and hands each item element to
' BedarfslisteItem.ReadXml. Copy is the usual way to get a second record whose lists can be
' changed on their own.
Namespace BedarfsListe
    Public Class BedarfsListe
        Implements System.Xml.Serialization.IXmlSerializable
#Region "Variables"
        ''' <summary>
        ''' Each list starts as an empty list, so a new instance has three non-Nothing lists.
        ''' ReadXml only ever puts a new list in place, while the list-taking constructor and the
        ''' setters can store Nothing.
        ''' </summary>
        Private m_ListeQuerMontageSchienen As List(Of BedarfslisteItem) = New List(Of BedarfslisteItem)
        Private m_ListeGrundMontageSchienen As List(Of BedarfslisteItem) = New List(Of BedarfslisteItem)
        Private m_ListeMittelQuerSchienen As List(Of BedarfslisteItem) = New List(Of BedarfslisteItem)
        ''' <summary>
        ''' ReadXml overwrites a count only when it meets that count's element, so a missing element
        ''' keeps the current value, which is 0 on a new instance.
        ''' </summary>
        Private m_AnzahlDerSchnittpunkteDerSchienen As Integer = 0
        Private m_AnzahlDerSchnittpunkteMittelschieneGrundschiene As Integer = 0
        Private m_AnzahlAufstaenderungsStuetzen_St As Integer = 0
        Private m_AnzahlBefestigungsmittel_St As Integer = 0
        Private m_AnzahlConsolenElemente_St As Integer = 0
        Private m_AnzahlIndachElemente_St As Integer = 0
        Private m_AnzahlMittelklemmen_St As Integer = 0
        Private m_AnzahlEndklemmen_St As Integer = 0
        Private m_AnzahlDialogVertrebungAufstaenderung_St As Integer = 0
#End Region

#Region "Constructors"
        ''' <summary>
        ''' Leaves every field at its initializer: three empty lists and all counts at 0.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The given list references are kept as they are, not copied, so later changes a caller
        ''' makes to those lists show in this instance, and Nothing is stored as given.
        ''' p_AnzahlEndklemmen_St comes before p_AnzahlMittelklemmen_St, the reverse of the field
        ''' and property order, so positional callers must follow this parameter list.
        ''' </summary>
        Public Sub New(ByVal p_ListeQuerMontageSchienen As List(Of BedarfslisteItem), _
                       ByVal p_ListeGrundSchienen As List(Of BedarfslisteItem), _
                       ByVal p_ListeMittelQuerSchienen As List(Of BedarfslisteItem), _
                       ByVal p_AnzahlDerSchnittpunkteDerSchienen As Integer, _
                       ByVal p_AnzahlDerSchnittpunkteMittelschieneGrundschiene As Integer, _
                       ByVal p_AnzahlAufstaenderungsStuetzen_St As Integer, _
                       ByVal p_AnzahlBefestigungsmittel_St As Integer, _
                       ByVal p_AnzahlConsolenElemente_St As Integer, _
                       ByVal p_AnzahlIndachElemente_St As Integer, _
                       ByVal p_AnzahlEndklemmen_St As Integer, _
                       ByVal p_AnzahlMittelklemmen_St As Integer, _
                       ByVal p_AnzahlDialogVertrebungAufstaenderung_St As Integer)
            ' Me.New() runs the field initializers first; the lists they create are then replaced
            ' by the arguments.
            Me.New()
            Me.m_ListeQuerMontageSchienen = p_ListeQuerMontageSchienen
            Me.m_ListeGrundMontageSchienen = p_ListeGrundSchienen
            Me.m_ListeMittelQuerSchienen = p_ListeMittelQuerSchienen
            Me.m_AnzahlDerSchnittpunkteDerSchienen = p_AnzahlDerSchnittpunkteDerSchienen
            Me.m_AnzahlDerSchnittpunkteMittelschieneGrundschiene = p_AnzahlDerSchnittpunkteMittelschieneGrundschiene
            Me.m_AnzahlAufstaenderungsStuetzen_St = p_AnzahlAufstaenderungsStuetzen_St
            Me.m_AnzahlBefestigungsmittel_St = p_AnzahlBefestigungsmittel_St
            Me.m_AnzahlConsolenElemente_St = p_AnzahlConsolenElemente_St
            Me.m_AnzahlIndachElemente_St = p_AnzahlIndachElemente_St
            Me.m_AnzahlEndklemmen_St = p_AnzahlEndklemmen_St
            Me.m_AnzahlMittelklemmen_St = p_AnzahlMittelklemmen_St
            Me.m_AnzahlDialogVertrebungAufstaenderung_St = p_AnzahlDialogVertrebungAufstaenderung_St
        End Sub

        ''' <summary>
        ''' The counters are copied as values and each list as a new list (Nothing stays Nothing), so
        ''' adding or removing items through one instance leaves the other unchanged. The items
        ''' themselves are shared.
        ''' </summary>
        Public Function Copy() As BedarfsListe
            ' Endklemmen is passed before Mittelklemmen to match the constructor's parameter
            ' order, so each count lands in its own field.
            Return New BedarfsListe(If(Me.m_ListeQuerMontageSchienen Is Nothing, Nothing, New List(Of BedarfslisteItem)(Me.m_ListeQuerMontageSchienen)), _
                                    If(Me.m_ListeGrundMontageSchienen Is Nothing, Nothing, New List(Of BedarfslisteItem)(Me.m_ListeGrundMontageSchienen)), _
                                    If(Me.m_ListeMittelQuerSchienen Is Nothing, Nothing, New List(Of BedarfslisteItem)(Me.m_ListeMittelQuerSchienen)), _
                                    Me.m_AnzahlDerSchnittpunkteDerSchienen, _
                                    Me.m_AnzahlDerSchnittpunkteMittelschieneGrundschiene, _
                                    Me.m_AnzahlAufstaenderungsStuetzen_St, _
                                    Me.m_AnzahlBefestigungsmittel_St, _
                                    Me.m_AnzahlConsolenElemente_St, _
                                    Me.m_AnzahlIndachElemente_St, _
                                    Me.m_AnzahlEndklemmen_St, _
                                    Me.m_AnzahlMittelklemmen_St, _
                                    Me.m_AnzahlDialogVertrebungAufstaenderung_St)
        End Function
#End Region

#Region "Equal Operators"
        ''' <summary>
        ''' Returns True when both are Nothing and False when only one is; otherwise it stops at the
        ''' first differing field, checking the three lists before the nine counts. The lists are
        ''' read through the properties, and the ListeQuerMontageSchienen getter turns a Nothing
        ''' field into an empty list, so for that list Nothing and empty compare equal and the call
        ''' can give either object a new empty list. The other two lists compare Nothing as equal
        ''' only to Nothing.
        ''' </summary>
        Public Shared Function Equals(ByVal objA As BedarfsListe, ByVal objB As BedarfsListe) As Boolean
            If objA Is Nothing And objB Is Nothing Then
                Return True
            ElseIf Not objA Is Nothing And objB Is Nothing Then
                Return False
            ElseIf objA Is Nothing And Not objB Is Nothing Then
                Return False
            End If

            If Not ListenGleich(objA.ListeQuerMontageSchienen, objB.ListeQuerMontageSchienen) Then
                Return False
            End If

            If Not ListenGleich(objA.ListeGrundMontageSchienen, objB.ListeGrundMontageSchienen) Then
                Return False
            End If

            If Not ListenGleich(objA.ListeMittelQuerSchienen, objB.ListeMittelQuerSchienen) Then
                Return False
            End If

            If objA.AnzahlDerSchnittpunkteDerSchienen <> objB.AnzahlDerSchnittpunkteDerSchienen Then
                Return False
            End If

            If objA.AnzahlDerSchnittpunkteMittelschieneGrundschiene <> objB.AnzahlDerSchnittpunkteMittelschieneGrundschiene Then
                Return False
            End If

            If objA.AnzahlAufstaenderungsStuetzen_St <> objB.AnzahlAufstaenderungsStuetzen_St Then
                Return False
            End If

            If objA.AnzahlBefestigungsmittel_St <> objB.AnzahlBefestigungsmittel_St Then
                Return False
            End If

            If objA.AnzahlConsolenElemente_St <> objB.AnzahlConsolenElemente_St Then
                Return False
            End If

            If objA.AnzahlIndachElemente_St <> objB.AnzahlIndachElemente_St Then
                Return False
            End If

            If objA.AnzahlEndklemmen_St <> objB.AnzahlEndklemmen_St Then
                Return False
            End If

            If objA.AnzahlMittelklemmen_St <> objB.AnzahlMittelklemmen_St Then
                Return False
            End If

            If objA.AnzahlDialogVertrebungAufstaenderung_St <> objB.AnzahlDialogVertrebungAufstaenderung_St Then
                Return False
            End If

            Return True
        End Function

        ''' <summary>
        ''' Compares position by position, so the same items in another order count as different:
        ''' [A, B] against [B, A] gives False at index 0 unless A and B are equal by value. Two
        ''' empty lists give True because the loop body never runs.
        ''' </summary>
        Private Shared Function ListenGleich(ByVal listeA As List(Of BedarfslisteItem), ByVal listeB As List(Of BedarfslisteItem)) As Boolean
            If listeA Is Nothing OrElse listeB Is Nothing Then
                ' With at least one list Nothing, the reference test is True only when both are
                ' Nothing.
                Return listeA Is listeB
            End If
            ' Differing counts end the check before any indexing, which also keeps listeB(i) in
            ' range inside the loop.
            If listeA.Count <> listeB.Count Then
                Return False
            End If
            For i As Integer = 0 To listeA.Count - 1
                ' Items are compared by their ID, Anzahl and Verpackungseinheit values, so two
                ' distinct item objects with the same three values count as equal.
                If Not BedarfslisteItem.Equals(listeA(i), listeB(i)) Then
                    Return False
                End If
            Next
            Return True
        End Function

        ''' <summary>
        ''' Delegates to Equals, so a = b is True when both are Nothing and False when only one side
        ''' is Nothing.
        ''' </summary>
        Public Shared Operator =(ByVal objA As BedarfsListe, ByVal objB As BedarfsListe) As Boolean
            If Equals(objA, objB) = True Then
                Return True
            Else
                Return False
            End If
        End Operator

        ''' <summary>
        ''' Exact negation of Equals, so = and &lt;&gt; never both give True for the same pair.
        ''' </summary>
        Public Shared Operator <>(ByVal objA As BedarfsListe, ByVal objB As BedarfsListe) As Boolean
            If Equals(objA, objB) = False Then
                Return True
            Else
                Return False
            End If
        End Operator
#End Region

#Region "Properties"
        ''' <summary>
        ''' The getter replaces a Nothing field with a new empty list before returning it, so this
        ''' property never returns Nothing, unlike the other two list properties.
        ''' </summary>
        Public Property ListeQuerMontageSchienen() As List(Of BedarfslisteItem)
            Get
                If Me.m_ListeQuerMontageSchienen Is Nothing Then
                    Me.m_ListeQuerMontageSchienen = New List(Of BedarfslisteItem)
                End If

                Return m_ListeQuerMontageSchienen
            End Get
            Set(ByVal value As List(Of BedarfslisteItem))
                ' Nothing may be stored here. The next Get then creates an empty list, but a
                ' WriteXml call made before any Get leaves this list's element out.
                m_ListeQuerMontageSchienen = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the field as it is, which can be Nothing after the list-taking constructor or
        ''' the setter was given Nothing; adding items then needs a check first.
        ''' </summary>
        Public Property ListeGrundMontageSchienen() As List(Of BedarfslisteItem)
            Get
                Return m_ListeGrundMontageSchienen
            End Get
            Set(ByVal value As List(Of BedarfslisteItem))
                m_ListeGrundMontageSchienen = value
            End Set
        End Property

        ''' <summary>
        ''' As with ListeGrundMontageSchienen, no empty list is put in place of Nothing.
        ''' </summary>
        Public Property ListeMittelQuerSchienen() As List(Of BedarfslisteItem)
            Get
                Return m_ListeMittelQuerSchienen
            End Get
            Set(ByVal value As List(Of BedarfslisteItem))
                m_ListeMittelQuerSchienen = value
            End Set
        End Property

        ''' <summary>
        ''' There is no range check: negative values are stored and WriteXml writes them as they
        ''' are, so -3 becomes the text "-3".
        ''' </summary>
        Public Property AnzahlDerSchnittpunkteDerSchienen() As Integer
            Get
                Return m_AnzahlDerSchnittpunkteDerSchienen
            End Get
            Set(ByVal value As Integer)
                m_AnzahlDerSchnittpunkteDerSchienen = value
            End Set
        End Property

        Public Property AnzahlDerSchnittpunkteMittelschieneGrundschiene() As Integer
            Get
                Return m_AnzahlDerSchnittpunkteMittelschieneGrundschiene
            End Get
            Set(ByVal value As Integer)
                m_AnzahlDerSchnittpunkteMittelschieneGrundschiene = value
            End Set
        End Property

        Public Property AnzahlAufstaenderungsStuetzen_St() As Integer
            Get
                Return m_AnzahlAufstaenderungsStuetzen_St
            End Get
            Set(ByVal value As Integer)
                m_AnzahlAufstaenderungsStuetzen_St = value
            End Set
        End Property

        Public Property AnzahlBefestigungsmittel_St() As Integer
            Get
                Return m_AnzahlBefestigungsmittel_St
            End Get
            Set(ByVal value As Integer)
                m_AnzahlBefestigungsmittel_St = value
            End Set
        End Property

        Public Property AnzahlConsolenElemente_St() As Integer
            Get
                Return m_AnzahlConsolenElemente_St
            End Get
            Set(ByVal value As Integer)
                m_AnzahlConsolenElemente_St = value
            End Set
        End Property

        Public Property AnzahlIndachElemente_St() As Integer
            Get
                Return m_AnzahlIndachElemente_St
            End Get
            Set(ByVal value As Integer)
                m_AnzahlIndachElemente_St = value
            End Set
        End Property

        Public Property AnzahlMittelklemmen_St() As Integer
            Get
                Return m_AnzahlMittelklemmen_St
            End Get
            Set(ByVal value As Integer)
                m_AnzahlMittelklemmen_St = value
            End Set
        End Property

        Public Property AnzahlEndklemmen_St() As Integer
            Get
                Return m_AnzahlEndklemmen_St
            End Get
            Set(ByVal value As Integer)
                m_AnzahlEndklemmen_St = value
            End Set
        End Property

        Public Property AnzahlDialogVertrebungAufstaenderung_St() As Integer
            Get
                Return m_AnzahlDialogVertrebungAufstaenderung_St
            End Get
            Set(ByVal value As Integer)
                m_AnzahlDialogVertrebungAufstaenderung_St = value
            End Set
        End Property
#End Region

#Region "IXmlSerializable"
        ''' <summary>
        ''' No schema is supplied; the format is defined entirely by ReadXml and WriteXml below.
        ''' </summary>
        Public Function GetSchema() As System.Xml.Schema.XmlSchema Implements System.Xml.Serialization.IXmlSerializable.GetSchema
            Return Nothing
        End Function

        ''' <summary>
        ''' Reads the element the reader is on into this instance. It takes that element's own name,
        ''' whatever it is, as the end marker and walks the nodes until the matching end tag. Each
        ''' recognised child overwrites its field, and the end tag is consumed on the way out so the
        ''' caller's reader sits after this element.
        ''' </summary>
        Public Sub ReadXml(ByVal p_reader As System.Xml.XmlReader) Implements System.Xml.Serialization.IXmlSerializable.ReadXml
            Try
                ' An empty element such as <X/> has no content. ReadElementString consumes it so
                ' the reader moves past it, and every field keeps its current value.
                If p_reader.IsEmptyElement Then
                    p_reader.ReadElementString()
                    Exit Sub
                End If

                ' MoveToContent steps over whitespace, comments and processing instructions so
                ' that LocalName is the element's name. That name is captured to recognise this
                ' element's own end tag.
                p_reader.MoveToContent()
                Dim LocalName As String = p_reader.LocalName
                p_reader.ReadStartElement(LocalName)

                ' The loop ends on the end tag with this element's name. Text, whitespace and
                ' other end tags are passed by one Read. If the input ends first, Read returns
                ' False and the method returns with whatever was read so far, without an error.
                Do Until (p_reader.LocalName = LocalName) And (p_reader.NodeType = Xml.XmlNodeType.EndElement)
                    If p_reader.NodeType = Xml.XmlNodeType.Element Then
                        ' For
                        ' <W><ListeGrundMontageSchienen><BedarfslisteItem>…</BedarfslisteItem></ListeGrundMontageSchienen><AnzahlEndklemmen_St>4</AnzahlEndklemmen_St></W>,
                        ' the second case builds a one-item list and the AnzahlEndklemmen_St case
                        ' sets that count to 4. Element order does not matter, and a repeated
                        ' element overwrites the earlier result.
                        Select Case p_reader.LocalName
                            Case "ListeQuerMontageSchienen"
                                ' An empty list element is passed with one Read, and the field
                                ' keeps its current list, which on a new instance is the empty
                                ' initializer list. Only a non-empty element replaces the list.
                                If Not p_reader.IsEmptyElement Then

                                    Dim ListenName As String = p_reader.LocalName
                                    p_reader.ReadStartElement(ListenName)

                                    ' A fresh list replaces the existing one instead of being
                                    ' appended to, so reading into an already filled instance does
                                    ' not duplicate its items.
                                    m_ListeQuerMontageSchienen = New List(Of BedarfslisteItem)

                                    ' Works like the outer loop but stops at this list's end tag.
                                    ' Each BedarfslisteItem child is parsed by the item's own
                                    ' ReadXml, which consumes the whole child including its end
                                    ' tag, so the loop moves on without another Read.
                                    Do Until p_reader.LocalName = ListenName And p_reader.NodeType = Xml.XmlNodeType.EndElement
                                        If p_reader.NodeType = Xml.XmlNodeType.Element Then
                                            Select Case p_reader.LocalName
                                                Case "BedarfslisteItem"
                                                    Dim newBedarfslisteItem As New BedarfslisteItem
                                                    newBedarfslisteItem.ReadXml(p_reader)
                                                    m_ListeQuerMontageSchienen.Add(newBedarfslisteItem)
                                                Case Else
                                                    ' Any other child is consumed whole by
                                                    ' ReadElementString, which takes only text content,
                                                    ' so such a child that holds elements raises an
                                                    ' XmlException.
                                                    p_reader.ReadElementString()
                                            End Select
                                        Else
                                            ' If the input ends inside a list, the method returns
                                            ' with the items gathered so far, and that partial
                                            ' list stays in the field.
                                            If Not p_reader.Read Then
                                                Exit Sub
                                            End If
                                        End If
                                    Loop

                                    ' Consumes this list's end tag so the outer loop continues
                                    ' with the next sibling.
                                    p_reader.ReadEndElement()
                                Else
                                    ' Passes over the empty list element; no list is created.
                                    p_reader.Read()
                                End If

                            ' Same steps as for ListeQuerMontageSchienen, filling
                            ' m_ListeGrundMontageSchienen.
                            Case "ListeGrundMontageSchienen"
                                If Not p_reader.IsEmptyElement Then

                                    Dim ListenName As String = p_reader.LocalName
                                    p_reader.ReadStartElement(ListenName)

                                    m_ListeGrundMontageSchienen = New List(Of BedarfslisteItem)

                                    Do Until p_reader.LocalName = ListenName And p_reader.NodeType = Xml.XmlNodeType.EndElement
                                        If p_reader.NodeType = Xml.XmlNodeType.Element Then
                                            Select Case p_reader.LocalName
                                                Case "BedarfslisteItem"
                                                    Dim newBedarfslisteItem As New BedarfslisteItem
                                                    newBedarfslisteItem.ReadXml(p_reader)
                                                    m_ListeGrundMontageSchienen.Add(newBedarfslisteItem)
                                                Case Else
                                                    p_reader.ReadElementString()
                                            End Select
                                        Else
                                            If Not p_reader.Read Then
                                                Exit Sub
                                            End If
                                        End If
                                    Loop

                                    p_reader.ReadEndElement()
                                Else
                                    p_reader.Read()
                                End If
                            ' Same steps again, filling m_ListeMittelQuerSchienen.
                            Case "ListeMittelQuerSchienen"
                                If Not p_reader.IsEmptyElement Then

                                    Dim ListenName As String = p_reader.LocalName
                                    p_reader.ReadStartElement(ListenName)

                                    m_ListeMittelQuerSchienen = New List(Of BedarfslisteItem)

                                    Do Until p_reader.LocalName = ListenName And p_reader.NodeType = Xml.XmlNodeType.EndElement
                                        If p_reader.NodeType = Xml.XmlNodeType.Element Then
                                            Select Case p_reader.LocalName
                                                Case "BedarfslisteItem"
                                                    Dim newBedarfslisteItem As New BedarfslisteItem
                                                    newBedarfslisteItem.ReadXml(p_reader)
                                                    m_ListeMittelQuerSchienen.Add(newBedarfslisteItem)
                                                Case Else
                                                    p_reader.ReadElementString()
                                            End Select
                                        Else
                                            If Not p_reader.Read Then
                                                Exit Sub
                                            End If
                                        End If
                                    Loop

                                    p_reader.ReadEndElement()
                                Else
                                    p_reader.Read()
                                End If
                            Case "AnzahlDerSchnittpunkteDerSchienen"
                                ' XmlConvert parses independently of culture, which matches the
                                ' text WriteXml produces; for example "12" gives 12. A non-number
                                ' or a value outside the Int32 range ends reading with an error.
                                m_AnzahlDerSchnittpunkteDerSchienen = Xml.XmlConvert.ToInt32(p_reader.ReadElementString())
                            Case "AnzahlDerSchnittpunkteMittelschieneGrundschiene"
                                m_AnzahlDerSchnittpunkteMittelschieneGrundschiene = Xml.XmlConvert.ToInt32(p_reader.ReadElementString())
                            Case "AnzahlAufstaenderungsStuetzen_St"
                                m_AnzahlAufstaenderungsStuetzen_St = Xml.XmlConvert.ToInt32(p_reader.ReadElementString())
                            Case "AnzahlBefestigungsmittel_St"
                                m_AnzahlBefestigungsmittel_St = Xml.XmlConvert.ToInt32(p_reader.ReadElementString())
                            Case "AnzahlConsolenElemente_St"
                                m_AnzahlConsolenElemente_St = Xml.XmlConvert.ToInt32(p_reader.ReadElementString())
                            Case "AnzahlIndachElemente_St"
                                m_AnzahlIndachElemente_St = Xml.XmlConvert.ToInt32(p_reader.ReadElementString())
                            Case "AnzahlDialogVertrebungAufstaenderung_St"
                                m_AnzahlDialogVertrebungAufstaenderung_St = Xml.XmlConvert.ToInt32(p_reader.ReadElementString())
                            ' Endklemmen and Mittelklemmen are each matched by element name,
                            ' independent of the constructor's parameter order.
                            Case "AnzahlEndklemmen_St"
                                m_AnzahlEndklemmen_St = Xml.XmlConvert.ToInt32(p_reader.ReadElementString())
                            Case "AnzahlMittelklemmen_St"
                                m_AnzahlMittelklemmen_St = Xml.XmlConvert.ToInt32(p_reader.ReadElementString())
                            ' For an unknown element only the start tag is read, and the loop then
                            ' walks into its content. This lets the extra BedarfslisteItem wrapper
                            ' that WriteXml puts inside this element be passed over while its
                            ' children are still matched. A known name nested deeper inside an
                            ' unknown element is matched as well.
                            Case Else
                                p_reader.Read()
                        End Select
                    Else
                        ' Non-element nodes, including the end tags of unknown elements that were
                        ' walked into, are passed with one Read. At the end of input the method
                        ' returns without an error.
                        If Not p_reader.Read Then
                            Exit Sub
                        End If
                    End If
                Loop
                ' Consumes this element's own end tag, leaving the reader on the following node.
                p_reader.ReadEndElement()
            Catch ex As Exception
                ' A bare Throw passes the exception on with its original stack trace. Fields set
                ' before the error keep their new values.
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Writes one wrapper element named BedarfslisteItem, the same name each item uses, and
        ''' inside it the lists and then the counts. ReadXml does not rely on that name, because it
        ''' takes the name of whatever element it starts on and walks through an unknown child such
        ''' as this wrapper.
        ''' </summary>
        Public Sub WriteXml(ByVal p_writer As System.Xml.XmlWriter) Implements System.Xml.Serialization.IXmlSerializable.WriteXml
            p_writer.WriteStartElement("BedarfslisteItem")

            'Serialize the list properties.

            If Me.m_ListeQuerMontageSchienen IsNot Nothing Then
                ' A list that is Nothing is left out entirely. ReadXml then keeps the receiving
                ' instance's own list, an empty one on a new instance, so Nothing is read back as
                ' an empty list.
                p_writer.WriteStartElement("ListeQuerMontageSchienen")
                ' ToArray copies the entries first, and the loop runs over that copy. An empty
                ' list still gives an empty element, which ReadXml passes over without creating a
                ' new list.
                For Each Item As BedarfslisteItem In Me.m_ListeQuerMontageSchienen.ToArray
                    Item.WriteXml(p_writer)
                Next
                p_writer.WriteEndElement()
            End If

            If Me.m_ListeGrundMontageSchienen IsNot Nothing Then
                p_writer.WriteStartElement("ListeGrundMontageSchienen")
                For Each Item As BedarfslisteItem In Me.m_ListeGrundMontageSchienen.ToArray
                    Item.WriteXml(p_writer)
                Next
                p_writer.WriteEndElement()
            End If

            If Me.m_ListeMittelQuerSchienen IsNot Nothing Then
                p_writer.WriteStartElement("ListeMittelQuerSchienen")
                For Each Item As BedarfslisteItem In Me.m_ListeMittelQuerSchienen.ToArray
                    Item.WriteXml(p_writer)
                Next
                p_writer.WriteEndElement()
            End If

            'Serialize the child element properties.
            p_writer.WriteElementString("AnzahlDerSchnittpunkteDerSchienen", Xml.XmlConvert.ToString(Me.m_AnzahlDerSchnittpunkteDerSchienen))
            ' Every count is written each time, zero included, as culture-independent text such as
            ' "12", which XmlConvert.ToInt32 in ReadXml reads back.
            p_writer.WriteElementString("AnzahlDerSchnittpunkteMittelschieneGrundschiene", Xml.XmlConvert.ToString(Me.m_AnzahlDerSchnittpunkteMittelschieneGrundschiene))
            p_writer.WriteElementString("AnzahlAufstaenderungsStuetzen_St", Xml.XmlConvert.ToString(Me.m_AnzahlAufstaenderungsStuetzen_St))
            p_writer.WriteElementString("AnzahlBefestigungsmittel_St", Xml.XmlConvert.ToString(Me.m_AnzahlBefestigungsmittel_St))
            p_writer.WriteElementString("AnzahlConsolenElemente_St", Xml.XmlConvert.ToString(Me.m_AnzahlConsolenElemente_St))
            p_writer.WriteElementString("AnzahlIndachElemente_St", Xml.XmlConvert.ToString(Me.m_AnzahlIndachElemente_St))
            p_writer.WriteElementString("AnzahlDialogVertrebungAufstaenderung_St", Xml.XmlConvert.ToString(Me.m_AnzahlDialogVertrebungAufstaenderung_St))
            p_writer.WriteElementString("AnzahlEndklemmen_St", Xml.XmlConvert.ToString(Me.m_AnzahlEndklemmen_St))
            p_writer.WriteElementString("AnzahlMittelklemmen_St", Xml.XmlConvert.ToString(Me.m_AnzahlMittelklemmen_St))

            ' Closes the wrapper element opened at the start of this method.
            p_writer.WriteEndElement()
        End Sub
#End Region
    End Class
End Namespace
