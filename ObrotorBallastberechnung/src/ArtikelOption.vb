' Holds one Entscheidung and three ArtikelVersion selections and moves them to and from XML
' through IXmlSerializable. ReadXml walks the children of whatever element the reader stands on
' and hands each known child to that value's own ReadXml. WriteXml writes the non-null fields
' inside an "Optionsvarianten" element. Copy, the shared Equals and the operators work on the four
' field values rather than on object identity.
Imports System.Xml.Serialization
Imports Galnelio.Typ

Public Class ArtikelOption
	Implements IXmlSerializable

#Region " Fields "

	Private m_Version_Aktivieren As Entscheidung
	Private m_Version_Rueckwandblech As ArtikelVersion
	Private m_Version_Blechaufhaengung As ArtikelVersion
	Private m_Version_Reihenverbinder As ArtikelVersion

#End Region

#Region " Properties "

	Public Property Version_Aktivieren As Entscheidung
		Get
			Return m_Version_Aktivieren
		End Get
		Set(value As Entscheidung)
			m_Version_Aktivieren = value
		End Set
	End Property

	Public Property Version_Rueckwandblech As ArtikelVersion
		Get
			Return m_Version_Rueckwandblech
		End Get
		Set(value As ArtikelVersion)
			m_Version_Rueckwandblech = value
		End Set
	End Property

	Public Property Version_Blechaufhaengung As ArtikelVersion
		Get
			Return m_Version_Blechaufhaengung
		End Get
		Set(value As ArtikelVersion)
			m_Version_Blechaufhaengung = value
		End Set
	End Property

	Public Property Version_Reihenverbinder As ArtikelVersion
		Get
			Return m_Version_Reihenverbinder
		End Get
		Set(value As ArtikelVersion)
			m_Version_Reihenverbinder = value
		End Set
	End Property

#End Region

#Region " Public "

#Region " Methods "

	Public Function GetSchema() As System.Xml.Schema.XmlSchema Implements System.Xml.Serialization.IXmlSerializable.GetSchema
		Return Nothing
	End Function

	Public Sub ReadXml(p_reader As System.Xml.XmlReader) Implements System.Xml.Serialization.IXmlSerializable.ReadXml
		Try
			' Nothing to do
			If p_reader.IsEmptyElement Then
				' An empty element carries no children, so it is consumed and every field keeps
				' its current value, which after the default constructor is its default.
				p_reader.ReadElementString()
				Return
			End If

			Dim currentNodeName As String
			Dim currentNodeIsElement As Boolean
			' The wrapper's own name marks where reading stops; the loop runs until the reader
			' reaches the end tag with this name.
			Dim terminator As String = p_reader.LocalName
			p_reader.ReadStartElement(terminator)
			Do Until p_reader.LocalName = terminator And p_reader.NodeType = Xml.XmlNodeType.EndElement
				currentNodeIsElement = p_reader.NodeType = Xml.XmlNodeType.Element

				If currentNodeIsElement Then
					currentNodeName = p_reader.LocalName

					Select Case currentNodeName
						Case "Version_Aktivieren"
							' Each known child gets a fresh instance that reads itself. That
							' ReadXml must move the reader past the child element, otherwise the
							' loop would find the same element again and never finish.
							m_Version_Aktivieren = New Entscheidung
							m_Version_Aktivieren.ReadXml(p_reader)

						Case "Version_Reihenverbinder"
							m_Version_Reihenverbinder = New ArtikelVersion
							m_Version_Reihenverbinder.ReadXml(p_reader)

						Case "Version_Blechaufhaengung"
							m_Version_Blechaufhaengung = New ArtikelVersion
							m_Version_Blechaufhaengung.ReadXml(p_reader)

						Case "Version_Rueckwandblech"
							m_Version_Rueckwandblech = New ArtikelVersion
							m_Version_Rueckwandblech.ReadXml(p_reader)

						Case Else
							' Unknown elements are stepped into rather than skipped, so their
							' inner nodes pass through this same loop. This is how the
							' "Optionsvarianten" element written by WriteXml is read: its four
							' children are found one level down.
							p_reader.Read()

					End Select
				Else
					' Text, whitespace and inner end tags are stepped over; if the input ends
					' first, the method returns without consuming an end tag.
					If Not p_reader.Read() Then
						Return
					End If
				End If

			Loop

			' Consumes the wrapper's end tag so the caller's reader stands after this object.
			p_reader.ReadEndElement()

		Catch ex As Exception
			' Errors are written to the console and passed on to the caller; fields read before
			' the failure keep their new values and the rest keep their previous ones.
			Console.WriteLine(ex.Message & vbNewLine & ex.StackTrace)
			Throw
		End Try
	End Sub

	Public Sub WriteXml(writer As System.Xml.XmlWriter) Implements System.Xml.Serialization.IXmlSerializable.WriteXml
		' An extra named element is opened inside whatever element the caller has already started,
		' so the output has one more level than the four fields alone.
		writer.WriteStartElement("Optionsvarianten")

#Region " Version_Reihenverbinder "

		' A field that is Nothing is left out; when read back, the missing child leaves that field
		' at its default.
		If m_Version_Reihenverbinder IsNot Nothing Then
			writer.WriteStartElement("Version_Reihenverbinder")

			m_Version_Reihenverbinder.WriteXml(writer)

			writer.WriteEndElement()
		End If

#End Region

#Region " Version_Blechaufhaengung "

		If m_Version_Blechaufhaengung IsNot Nothing Then
			writer.WriteStartElement("Version_Blechaufhaengung")

			m_Version_Blechaufhaengung.WriteXml(writer)

			writer.WriteEndElement()
		End If

#End Region

#Region " Version_Rueckwandblech "

		If m_Version_Rueckwandblech IsNot Nothing Then
			writer.WriteStartElement("Version_Rueckwandblech")

			m_Version_Rueckwandblech.WriteXml(writer)

			writer.WriteEndElement()
		End If

#End Region

#Region " Version_Aktivieren "

		If m_Version_Aktivieren IsNot Nothing Then
			writer.WriteStartElement("Version_Aktivieren")

			m_Version_Aktivieren.WriteXml(writer)

			writer.WriteEndElement()
		End If

#End Region

		writer.WriteEndElement()

	End Sub

#End Region

#End Region

#Region " Constructor "

	Public Sub New()
		' Defaults used when nothing is read or passed in.
		m_Version_Aktivieren = Entscheidung.NEIN
		m_Version_Blechaufhaengung = ArtikelVersion.OBROTOR_ARTIKELOPTION_VERSION13
		m_Version_Reihenverbinder = ArtikelVersion.OBROTOR_ARTIKELOPTION_VERSION13
		m_Version_Rueckwandblech = ArtikelVersion.OBROTOR_ARTIKELOPTION_VERSION14_zweiteilig

	End Sub

	Public Sub New(p_obj As ArtikelOption)
		' Takes over the four values as they are; Copy relies on this constructor.
		m_Version_Reihenverbinder = p_obj.Version_Reihenverbinder
		m_Version_Blechaufhaengung = p_obj.Version_Blechaufhaengung

		m_Version_Rueckwandblech = p_obj.Version_Rueckwandblech
		m_Version_Aktivieren = p_obj.Version_Aktivieren

	End Sub


#End Region

#Region "Lib"

	Public Sub New(p_Version_Reihenverbinder As ArtikelVersion, p_Version_Blechaufhaengung As ArtikelVersion, p_Version_Rueckwandblech As ArtikelVersion, p_Version_Aktivieren As Entscheidung)
		m_Version_Reihenverbinder = p_Version_Reihenverbinder
		m_Version_Blechaufhaengung = p_Version_Blechaufhaengung

		m_Version_Rueckwandblech = p_Version_Rueckwandblech
		m_Version_Aktivieren = p_Version_Aktivieren

	End Sub
	Public Function Copy() As Object
		Return New ArtikelOption(Me)
	End Function

	Public Overrides Function GetHashCode() As Integer
		Return MyBase.GetHashCode()
	End Function

	''' <summary>
	''' Returns True for the same reference, including two Nothing values, and False when only one
	''' side is Nothing or either side is not an ArtikelOption. Otherwise all four fields must
	''' match, and Object.Equals also accepts fields that are Nothing. Two instances made with New()
	''' therefore compare equal.
	''' </summary>
	Public Overloads Shared Function Equals(p_objA As Object, p_objB As Object) As Boolean
		Dim erg As Boolean

		If ReferenceEquals(p_objA, p_objB) Then
			erg = True
		ElseIf p_objA Is Nothing OrElse p_objB Is Nothing Then
			erg = False
		Else
			Dim opA As ArtikelOption = TryCast(p_objA, ArtikelOption)
			Dim opB As ArtikelOption = TryCast(p_objB, ArtikelOption)

			If opA Is Nothing OrElse opB Is Nothing Then
				erg = False
			Else
				erg = System.Object.Equals(opA.m_Version_Aktivieren, opB.m_Version_Aktivieren) AndAlso
					System.Object.Equals(opA.m_Version_Rueckwandblech, opB.m_Version_Rueckwandblech) AndAlso
					System.Object.Equals(opA.m_Version_Blechaufhaengung, opB.m_Version_Blechaufhaengung) AndAlso
					System.Object.Equals(opA.m_Version_Reihenverbinder, opB.m_Version_Reihenverbinder)
			End If
		End If

		Return erg
	End Function
	''' <summary>
	''' Delegates to the shared comparison with Me as the first argument.
	''' </summary>
	Public Overloads Function Equals(p_obj As Object) As Boolean
		Return ArtikelOption.Equals(Me, p_obj)
	End Function
	''' <summary>
	''' Both operators go through the shared Equals, so comparing two Nothing values with = gives
	''' True.
	''' </summary>
	Public Shared Operator =(p_objA As ArtikelOption, p_objB As ArtikelOption) As Boolean
		Return ArtikelOption.Equals(p_objA, p_objB)
	End Operator
	Public Shared Operator <>(p_objA As ArtikelOption, p_objB As ArtikelOption) As Boolean
		Return Not ArtikelOption.Equals(p_objA, p_objB)
	End Operator

#End Region
End Class
