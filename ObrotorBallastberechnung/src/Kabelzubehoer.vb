' Keeps five Int32 counts and one Boolean flag for Kabelzubehoer and moves them to and from XML
' through IXmlSerializable. WriteXml emits a wrapper element named after the runtime type with one
' child per value. ReadXml walks such a wrapper, matching children by local name in any order and
' skipping the rest. The copy constructor and Copy duplicate all six values. The shared Equals,
' which the instance Equals and both operators call, compares exactly those six values. Every
' constructor calls Init(Me) first, so its own assignments override anything Init assigns to the
' same fields.
Option Explicit On
Option Strict On

Imports System.Xml
Imports System.Xml.Serialization

Public Class Kabelzubehoer
    Implements IXmlSerializable

    ''' <summary>
    ''' The counts accept any Int32, including negative values; neither the properties nor ReadXml
    ''' check a range.
    ''' </summary>
    Private m_AnzahlReihenverbinder380 As Int32
    Private m_AnzahlReihenverbinder680 As Int32
    Private m_AnzahlReihenverbinder1020 As Int32
    Private m_AnzahlKabelklemmen As Int32
    Private m_AnzahlDeckel As Int32

    Private m_VerwendeWerte As Boolean

    Public Property AnzahlReihenverbinder380 As Int32
        Get
            Return m_AnzahlReihenverbinder380
        End Get
        Set(value As Int32)
            m_AnzahlReihenverbinder380 = value
        End Set
    End Property

    Public Property AnzahlReihenverbinder680 As Int32
        Get
            Return m_AnzahlReihenverbinder680
        End Get
        Set(value As Int32)
            m_AnzahlReihenverbinder680 = value
        End Set
    End Property

    Public Property AnzahlReihenverbinder1020 As Int32
        Get
            Return m_AnzahlReihenverbinder1020
        End Get
        Set(value As Int32)
            m_AnzahlReihenverbinder1020 = value
        End Set
    End Property

    Public Property AnzahlKabelklemmen As Int32
        Get
            Return m_AnzahlKabelklemmen
        End Get
        Set(value As Int32)
            m_AnzahlKabelklemmen = value
        End Set
    End Property

    Public Property AnzahlDeckel As Int32
        Get
            Return m_AnzahlDeckel
        End Get
        Set(value As Int32)
            m_AnzahlDeckel = value
        End Set
    End Property

    Public Property VerwendeWerte As Boolean
        Get
            Return m_VerwendeWerte
        End Get
        Set(value As Boolean)
            m_VerwendeWerte = value
        End Set
    End Property

    ''' <summary>
    ''' No schema is supplied; returning Nothing is the usual IXmlSerializable convention.
    ''' </summary>
    Function GetSchema() As System.Xml.Schema.XmlSchema Implements IXmlSerializable.GetSchema

        Return Nothing

    End Function

    ''' <summary>
    ''' Any exception here is logged and passed on to the caller, and the object may be left
    ''' with only some values replaced.
    ''' </summary>
    Sub ReadXml(ByVal p_reader As XmlReader) Implements IXmlSerializable.ReadXml

        Try

            ' The empty flag must be captured before any read, because reading moves the reader
            ' off the start element.
            Dim startedEmpty = p_reader.IsEmptyElement
            Dim elementName As String
            Dim propertyName As String
            Dim check As Boolean
            Dim end_of_stream As Boolean

            'Leeres Element überspringen
            If startedEmpty Then
                ' For a self-closing wrapper such as <Kabelzubehoer/>, this consumes the element
                ' and leaves every field at its constructor value.
                p_reader.ReadElementString()
                Return
            End If

            'Start des Klassenabschnitts lesen
            elementName = p_reader.LocalName
            ' The wrapper's local name is remembered so the loop below can stop on the matching
            ' end tag.
            p_reader.ReadStartElement(elementName)

            ' Each pass either consumes a whole child element or advances one node, so the reader
            ' always moves forward until it reaches the wrapper's end tag.
            Do While Not (p_reader.LocalName = elementName And p_reader.NodeType = XmlNodeType.EndElement)

                check = p_reader.NodeType = XmlNodeType.Element

                If check Then

                    propertyName = p_reader.LocalName

                    ' Children are matched by local name, so their order in the XML does not
                    ' matter. ReadElementString consumes the whole child and leaves the reader on
                    ' the next node, so no extra Read is needed. XmlConvert throws on bad text,
                    ' which lands in the Catch below: for example, "2147483648" overflows Int32
                    ' and "yes" is not a boolean.
                    If propertyName = ANZAHLDECKEL_NAME Then
                        'Property AnzahlDeckel
                        m_AnzahlDeckel = XmlConvert.ToInt32(p_reader.ReadElementString)
                    ElseIf propertyName = ANZAHLKABELKLEMMEN_NAME Then
                        'Property AnzahlKabelklemmen
                        m_AnzahlKabelklemmen = XmlConvert.ToInt32(p_reader.ReadElementString)
                    ElseIf propertyName = ANZAHLREIHENVERBINDER_1020_READ_NAME Then
                        'Property AnzahlReihenverbinder1020
                        m_AnzahlReihenverbinder1020 = XmlConvert.ToInt32(p_reader.ReadElementString)
                    ElseIf propertyName = ANZAHLREIHENVERBINDER_380_NAME Then
                        'Property AnzahlReihenverbinder380
                        m_AnzahlReihenverbinder380 = XmlConvert.ToInt32(p_reader.ReadElementString)
                    ElseIf propertyName = ANZAHLREIHENVERBINDER_680_NAME Then
                        'Property AnzahlReihenverbinder680
                        m_AnzahlReihenverbinder680 = XmlConvert.ToInt32(p_reader.ReadElementString)
                    ElseIf propertyName = VERWENDEWERTE_NAME Then
                        'Das Property verwendeWerte
                        m_VerwendeWerte = XmlConvert.ToBoolean(p_reader.ReadElementString)
                    Else
                        ' An unknown element is passed by advancing one node; if it has children,
                        ' the same loop walks them node by node until its end tag goes by.
                        p_reader.Read()
                    End If

                Else

                    ' Whitespace, comments, text and end tags of unknown elements land here and
                    ' are stepped over with a single Read.
                    end_of_stream = Not p_reader.Read()

                    If end_of_stream Then
                        ' If the input ends before the wrapper's end tag, the method returns
                        ' without ReadEndElement, keeping every value read so far.
                        Return
                    End If

                End If

            Loop

            'Read the empty end element of the class
            p_reader.ReadEndElement()

        Catch ex As Exception

            'Fehler abfangen
            Console.WriteLine(ex.Message & ex.StackTrace)
            ' The failure is written to the console and passed on to the caller. Fields assigned
            ' before the error keep their new values.
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' The wrapper element is named by GetType.Name, so an instance of a derived class gets its own
    ''' class name. Values are written as XmlConvert text, with booleans as "true" or "false", which
    ''' ReadXml's XmlConvert.ToBoolean accepts.
    ''' </summary>
    Sub WriteXml(ByVal writer As System.Xml.XmlWriter) Implements IXmlSerializable.WriteXml

        'Start des Klassenabschnitts schreiben
        writer.WriteStartElement(Me.GetType.Name)

        'Eigenschaft AnzahlDeckel schreiben
        writer.WriteElementString(ANZAHLDECKEL_NAME, XmlConvert.ToString(m_AnzahlDeckel))

        'Eigenschaft AnzahlKabelklemmen schreiben
        writer.WriteElementString(ANZAHLKABELKLEMMEN_NAME, XmlConvert.ToString(m_AnzahlKabelklemmen))

        'Eigenschaft AnzahlReihenverbinder1020 schreiben
        writer.WriteElementString(ANZAHLREIHENVERBINDER_1020_NAME, XmlConvert.ToString(m_AnzahlReihenverbinder1020))

        'Eigenschaft AnzahlReihenverbinder380 schreiben
        writer.WriteElementString(ANZAHLREIHENVERBINDER_380_NAME, XmlConvert.ToString(m_AnzahlReihenverbinder380))

        'Eigenschaft AnzahlReihenverbinder680 schreiben
        writer.WriteElementString(ANZAHLREIHENVERBINDER_680_NAME, XmlConvert.ToString(m_AnzahlReihenverbinder680))

        'Eigenschaft verwendeWerte schreiben
        writer.WriteElementString(VERWENDEWERTE_NAME, XmlConvert.ToString(m_VerwendeWerte))

        'Ende des Klassenabschnitts schreiben
        writer.WriteEndElement()

    End Sub

    ''' <summary>
    ''' Initialisiert eine neue Instanz der <see cref="Kabelzubehoer"/> Klasse.
    ''' </summary>
    Sub New()

        'Init Values
        Init(Me)

        'Variableninitialisierung
        m_VerwendeWerte = False

    End Sub

    ''' <summary>
    ''' Initialisiert eine neue Instanz der <see cref="Kabelzubehoer"/> Klasse.
    ''' </summary>
    Sub New(p_obj As Kabelzubehoer)

        'Init
        Init(Me)

        'Variableninitialisierung
        m_AnzahlDeckel = p_obj.AnzahlDeckel
        ' Reading p_obj's properties throws NullReferenceException when p_obj is Nothing; after
        ' these six assignments the new object equals p_obj under Equals.
        m_AnzahlKabelklemmen = p_obj.AnzahlKabelklemmen
        m_AnzahlReihenverbinder1020 = p_obj.AnzahlReihenverbinder1020
        m_AnzahlReihenverbinder380 = p_obj.AnzahlReihenverbinder380
        m_AnzahlReihenverbinder680 = p_obj.AnzahlReihenverbinder680
        m_VerwendeWerte = p_obj.VerwendeWerte

    End Sub

    ''' <summary>
    ''' The parameter order (Deckel, Kabelklemmen, 380, 680, 1020, flag) differs from the field
    ''' order. For example, New(2, 4, 1, 0, 3, True) gives AnzahlDeckel 2, AnzahlKabelklemmen 4,
    ''' AnzahlReihenverbinder380 1, AnzahlReihenverbinder680 0 and AnzahlReihenverbinder1020 3.
    ''' </summary>
    Sub New(ByVal p_AnzahlDeckel As Int32, ByVal p_AnzahlKabelklemmen As Int32, ByVal p_AnzahlReihenverbinder380 As Int32, ByVal p_AnzahlReihenverbinder680 As Int32, ByVal p_AnzahlReihenverbinder1020 As Int32, ByVal p_VerwendeWerte As Boolean)

        'Init Values
        Init(Me)

        m_AnzahlDeckel = p_AnzahlDeckel
        m_AnzahlKabelklemmen = p_AnzahlKabelklemmen
        m_AnzahlReihenverbinder1020 = p_AnzahlReihenverbinder1020
        m_AnzahlReihenverbinder380 = p_AnzahlReihenverbinder380
        m_AnzahlReihenverbinder680 = p_AnzahlReihenverbinder680
        m_VerwendeWerte = p_VerwendeWerte

    End Sub

    ''' <summary>
    ''' Returns a separate Kabelzubehoer typed as Object, so callers must cast. All fields are value
    ''' types, so later changes to either instance do not affect the other.
    ''' </summary>
    Function Copy() As Object

        Return New Kabelzubehoer(Me)

    End Function

    Overrides Function GetHashCode() As Integer

        Return MyBase.GetHashCode()

    End Function

    ''' <summary>
    ''' Two Nothing arguments are reference-equal and give True, a single Nothing gives False, and
    ''' any argument that is not a Kabelzubehoer gives False; otherwise all six fields must match.
    ''' </summary>
    Overloads Shared Function Equals(p_objA As Object, p_objB As Object) As Boolean

        Dim erg As Boolean = (Object.ReferenceEquals(p_objA, p_objB))

        If erg Then
            Return True
        End If

        If p_objA Is Nothing OrElse p_objB Is Nothing Then
            Return False
        End If

        Dim objA As Kabelzubehoer = TryCast(p_objA, Kabelzubehoer)
        Dim objB As Kabelzubehoer = TryCast(p_objB, Kabelzubehoer)

        If objA Is Nothing OrElse objB Is Nothing Then
            Return False
        End If

        Return objA.m_AnzahlDeckel = objB.m_AnzahlDeckel AndAlso
            objA.m_AnzahlKabelklemmen = objB.m_AnzahlKabelklemmen AndAlso
            objA.m_AnzahlReihenverbinder380 = objB.m_AnzahlReihenverbinder380 AndAlso
            objA.m_AnzahlReihenverbinder680 = objB.m_AnzahlReihenverbinder680 AndAlso
            objA.m_AnzahlReihenverbinder1020 = objB.m_AnzahlReihenverbinder1020 AndAlso
            objA.m_VerwendeWerte = objB.m_VerwendeWerte

    End Function

    ''' <summary>
    ''' Compares by value through the shared overload, with Me as the first argument.
    ''' </summary>
    Overloads Function Equals(p_obj As Object) As Boolean

        Return Kabelzubehoer.Equals(Me, p_obj)

    End Function

    ''' <summary>
    ''' Both operators route through the shared Equals, so comparing two Nothing values with =
    ''' yields True rather than throwing.
    ''' </summary>
    Overloads Shared Operator =(p_objA As Kabelzubehoer, p_objB As Kabelzubehoer) As Boolean

        Return Kabelzubehoer.Equals(p_objA, p_objB)

    End Operator

    Overloads Shared Operator <>(p_objA As Kabelzubehoer, p_objB As Kabelzubehoer) As Boolean

        Return Not Kabelzubehoer.Equals(p_objA, p_objB)

    End Operator

End Class
