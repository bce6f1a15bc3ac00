Namespace Sonnenstandsalgorithmus

  ''' <summary>
  ''' Basisklasse aller Sonnenstandsalgorithmen
  ''' </summary>
  ''' <remarks>
  ''' Klassenprinzip! Nachfolgende Klassenhierarchie ist
  ''' Standard. NICHT MODIFIZIEREN. Um konsistent zur Oberfläche zu 
  ''' bleiben, bitte alle Klassen, Methoden und Eigenschaften in dieser
  ''' Hierarchie in Englisch. Siehe Dokumentation.<br/>
  ''' </remarks>
  <DebuggerDisplay("{Name}")> _
  Public MustInherit Class Sonnenstandsalgorithmus
    Implements System.Xml.Serialization.IXmlSerializable

#Region " function to get the texts for displaying/vizualisation "
    ''' <summary>
    ''' function to return the displayed name of the Sonnenstandsalgorithmus
    ''' </summary>
    ''' <remarks>
    ''' Using the Funktion means the local implementation of getText
    ''' is used. Otherwise you will just get the NON-translated text (TextKey here).</remarks>
    Public Shared s_funcGetText As delegateGetText

    Public Delegate Function delegateGetText(ByVal p_TextKey As String) As String
#End Region

    ''' <summary>
    ''' initialize the class
    ''' </summary>
    Public Sub New()
      MyBase.New()
      m_TextKey = Me.GetType().Name
    End Sub

#Region "compare these 2 object returning .."
    ''' <summary>
    ''' true when p_objB is the same content (and class) as p_objA
    ''' </summary>
    ''' <param name="p_obj">
    ''' the other Sonnenstandsalgorithmus to compare to
    ''' </param>
    ''' <returns>
    ''' true when p_objB is the same content (and class) as p_objA
    ''' </returns>
    Public Overloads Function Equals(ByVal p_obj As Sonnenstandsalgorithmus) As Boolean
      Return Equals(Me, p_obj)
    End Function
    ''' <summary>
    ''' true when p_objB is the same content (and class) as p_objA
    ''' </summary>
    ''' <param name="p_objA">
    ''' Sonnenstandsalgorithmus to compare to second
    ''' </param>
    ''' <param name="p_objB">
    ''' Sonnenstandsalgorithmus to compare to first
    ''' </param>
    ''' <returns>
    ''' true when p_objB is the same content (and class) as p_objA
    ''' </returns>
    ''' <remarks>
    ''' Classification/Enumeration classes cann unlike Entity based classes
    ''' compared just by type
    ''' </remarks>
    Public Overloads Shared Function Equals(ByVal p_objA As Sonnenstandsalgorithmus, ByVal p_objB As Sonnenstandsalgorithmus) As Boolean
      ' Equality rests on m_TextKey alone; the runtime type is not compared.
      If p_objA Is Nothing And p_objB Is Nothing Then Return True
      ' After the both-Nothing case, exactly one Nothing gives False, so the key comparison below
      ' never sees a Nothing object.
      If (p_objA IsNot Nothing And p_objB Is Nothing) OrElse _
        (p_objA Is Nothing And p_objB IsNot Nothing) Then Return False
      ' if same, they will still be equal
      If String.Equals(p_objA.m_TextKey, p_objB.m_TextKey) Then Return True
      Return False
    End Function
#End Region

#Region " operators overloading for comparing these 2 object "
    ''' <summary>
    ''' true  when p_objB is the same content (and class) as p_objA
    ''' </summary>
    ''' <param name="p_objA"></param>
    ''' <param name="p_objB"></param>
    ''' <returns>when p_objB is the same content (and class) as p_objA</returns>
    Public Overloads Shared Operator =(ByVal p_objA As Sonnenstandsalgorithmus, ByVal p_objB As Sonnenstandsalgorithmus) As Boolean
      Return Equals(p_objA, p_objB)
    End Operator
    ''' <summary>
    ''' true when p_objB is NOT the same content (and class) as p_objA
    ''' </summary>
    ''' <param name="p_objA"></param>
    ''' <param name="p_objB"></param>
    ''' <returns>when p_objB is NOT the same content (and class) as p_objA</returns>
    Public Overloads Shared Operator <>(ByVal p_objA As Sonnenstandsalgorithmus, ByVal p_objB As Sonnenstandsalgorithmus) As Boolean
      Return Not Equals(p_objA, p_objB)
    End Operator
#End Region

    ''' <summary>
    ''' prepare an instance of the desired algorithmus from xml
    ''' </summary>
    ''' <returns>an instance of the desired algorithmus</returns>
    ''' <remarks></remarks>
    Public Shared Function CreateInstanceFromXML(p_reader As Xml.XmlReader) As Sonnenstandsalgorithmus
      Return XMLtoSonnenstandsalgorithmus(p_reader)
    End Function

#Region " string representation "
    ''' <summary>
    ''' Represent the instance as a string
    ''' </summary>
    ''' <returns>string representation of the instance</returns>
    ''' <remarks>
    ''' use this function always to get the difference for objects
    ''' </remarks>
    Public Overrides Function ToString() As String
      ' The result follows s_funcGetText, so it can change once a translation delegate is set.
      Return Name
    End Function

#End Region

    ''' <summary>
    ''' Name to show (to view/control for the user)
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property Name() As String
      Get
        ' Without a delegate, the untranslated key is shown.
        If s_funcGetText Is Nothing Then
          Return m_TextKey
        Else
          Return s_funcGetText(m_TextKey)
        End If
      End Get
    End Property

    Private m_TextKey As String
    Public MustOverride Function Copy() As Sonnenstandsalgorithmus

#Region " function to calculate sun position "
    ''' <summary>
    ''' returns the sunposition of the sun
    ''' </summary>
    ''' <param name="p_td">time (and date) for the sunposition</param>
    ''' <param name="p_lat">geographical lattitude</param>
    ''' <param name="p_lon">geographical longitude</param>
    ''' <param name="p_timezone">time-zone</param>
    ''' <param name="r_SunAzimuth">where to put the sunazimuth</param>
    ''' <param name="r_SunHeight">where to put the sunheight</param>
    Public MustOverride Sub SunPosition(ByRef r_SunAzimuth As Double, ByRef r_SunHeight As Double, ByVal p_td As DateTime, ByVal p_lat As Double, ByVal p_lon As Double, ByVal p_timezone As Double)

    ''' <summary>
    ''' Each call runs a full SunPosition. When both values are needed, call SunPosition once
    ''' instead of SunAzimuth and SunHeight.
    ''' </summary>
    Public Function SunAzimuth(ByVal p_td As DateTime, ByVal p_lat As Double, ByVal p_lon As Double, ByVal p_timezone As Double) As Double
      Dim aSunAzimuth As Double
      Dim aSunHeight As Double
      SunPosition(aSunAzimuth, aSunHeight, p_td, p_lat, p_lon, p_timezone)
      Return aSunAzimuth
    End Function
    Public Function SunHeight(ByVal p_td As DateTime, ByVal p_lat As Double, ByVal p_lon As Double, ByVal p_timezone As Double) As Double
      Dim aSunAzimuth As Double
      Dim aSunHeight As Double
      SunPosition(aSunAzimuth, aSunHeight, p_td, p_lat, p_lon, p_timezone)
      Return aSunHeight
    End Function
#End Region

#Region "function to calculate sun rise and Sunset times "
    ''' <summary>
    ''' Walks the day minute by minute from midnight, so there are at most 1440 SunPosition calls.
    ''' Sunrise is the first minute where the sun is above both the horizon threshold and the roof
    ''' threshold. Sunset is the first minute after that where either test fails. Only the first
    ''' sunlit span is found. If the sun never qualifies, r_SunRise and r_SunSet keep their incoming
    ''' values. If it is still up at midnight, only r_SunSet keeps its incoming value.
    ''' </summary>
    Public Sub calcSunRiseSetAndSunSet _
      (p_Datum As DateTime _
      , p_ZeitZone As Double _
     , p_geoBreitengrad_grad As Double _
     , p_geoLaengengrad_grad As Double _
      , p_Ausrichtung_grad As Double _
      , p_Neigung_grad As Double _
     , p_VerschattungMinimaleElevationUeberHorizont_grad As Decimal _
     , p_VerschattungMinimaleElevationUeberDach_grad As Decimal _
      , ByRef r_SunRise As DateTime _
      , ByRef r_SunSet As DateTime _
      )
      Dim aZeitpunkt As DateTime
      Dim sonnenscheinAufgang As Boolean = False 'werden die Sonneneinstrahlbedingungen erfüllt ?
      Dim saPolar_grad As Double ' the nominal sun azimuth  .. may be negative
      Dim shPolar_grad As Double ' the nominal sun height  .. may be negative

      ' von 0:00 Uhr
      aZeitpunkt = New DateTime(p_Datum.Year, p_Datum.Month, p_Datum.Day, 0, 0, 0)

      ' minutenweise durch den Tag gehen
      Do
        saPolar_grad = 0
        shPolar_grad = 0

        SunPosition(saPolar_grad, shPolar_grad, aZeitpunkt, p_geoBreitengrad_grad, p_geoLaengengrad_grad, p_ZeitZone)

        ' SunPos_zd is compared with the sine of the roof threshold, so its result must be on that
        ' scale. For example, 5° gives sin(0.0873 rad) ≈ 0.0872. The tests are strict, so a minute
        ' exactly at a threshold neither starts nor ends the sunlit span.
        If Not sonnenscheinAufgang _
          And shPolar_grad > p_VerschattungMinimaleElevationUeberHorizont_grad _
          And ModTransformation.SunPos_zd(shPolar_grad, saPolar_grad, p_Ausrichtung_grad, p_Neigung_grad) > Math.Sin(Helper.Math.rad(p_VerschattungMinimaleElevationUeberDach_grad)) _
          Then

          r_SunRise = aZeitpunkt
          sonnenscheinAufgang = True

        End If

        If sonnenscheinAufgang _
          And (shPolar_grad < p_VerschattungMinimaleElevationUeberHorizont_grad _
            Or ModTransformation.SunPos_zd(shPolar_grad, saPolar_grad, p_Ausrichtung_grad, p_Neigung_grad) < Math.Sin(Helper.Math.rad(p_VerschattungMinimaleElevationUeberDach_grad))) _
          Then

          r_SunSet = aZeitpunkt
          Exit Do

        End If

        ' The loop stops once the date rolls over to the next day's midnight.
        aZeitpunkt = DateAdd(DateInterval.Minute, 1, aZeitpunkt)

      Loop While aZeitpunkt.Day = p_Datum.Day
    End Sub
#End Region

#Region " Xml serialization "
#Region " IXmlSerializable Members "
    Public Overridable Function GetSchema() As System.Xml.Schema.XmlSchema Implements System.Xml.Serialization.IXmlSerializable.GetSchema
      Return Nothing
    End Function

    Public Overridable Sub ReadXml(ByVal reader As System.Xml.XmlReader) Implements System.Xml.Serialization.IXmlSerializable.ReadXml
      Dim sUrsprungsklasse As String
      Dim spropertyTyp As String
      ' An empty element is consumed and m_TextKey is left unchanged.
      If reader.IsEmptyElement Then
        reader.ReadElementString()
        Return
      End If
      sUrsprungsklasse = reader.LocalName
      reader.ReadStartElement(sUrsprungsklasse)
      ' Reads children until the end tag with the same local name as the opening tag.
      While Not (reader.LocalName = sUrsprungsklasse And reader.NodeType = Xml.XmlNodeType.EndElement)
        If reader.NodeType = Xml.XmlNodeType.Element Then
          spropertyTyp = reader.LocalName
          Select Case spropertyTyp
            Case "m_TextKey"
              m_TextKey = reader.ReadElementString
            Case Else
              ' Unknown elements are skipped, but ReadElementString throws if they contain child
              ' elements.
              reader.ReadElementString()
          End Select
        Else
          ' At end of input this returns without reading an end element.
          If Not reader.Read() Then Return
        End If
      End While
      reader.ReadEndElement()
    End Sub
    Public Overridable Sub WriteXml(ByVal writer As System.Xml.XmlWriter) Implements System.Xml.Serialization.IXmlSerializable.WriteXml
      ' The element name must match the case in ReadXml, or the key is lost on reading.
      writer.WriteElementString("m_TextKey", m_TextKey)
    End Sub
#End Region

    ''' <summary>
    ''' writes a xml of an instance of any class in this project
    ''' </summary>
    ''' <param name="p_writer">File to write to</param>
    ''' <param name="p_Sonnenstandsalgorithmus">Sonnenstandsalgorithmus</param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub addSonnenstandsalgorithmusToXML(ByVal p_writer As Global.System.Xml.XmlWriter, ByVal p_Sonnenstandsalgorithmus As Sonnenstandsalgorithmus)
      ' A Nothing algorithm writes nothing, not even the type attribute, so reading it back falls
      ' to the default in XMLtoSonnenstandsalgorithmus.
      If p_Sonnenstandsalgorithmus Is Nothing Then Return
      ' writing the type of the Sonnenstandsalgorithmus
      p_writer.WriteAttributeString("Sonnenstandsalgorithmus", p_Sonnenstandsalgorithmus.GetType.ToString)
      ' The type attribute written above must come before this content, because XmlWriter accepts
      ' attributes only before an element's content. The caller must therefore have opened the
      ' element and written nothing inside it yet.
      p_Sonnenstandsalgorithmus.WriteXml(p_writer)
    End Sub


    ''' <summary>
    ''' liest aus einer xml eine Instanz einer Klasse aus
    ''' </summary>
    ''' <param name="p_reader">File to read from</param>
    ''' <remarks></remarks>
    Public Overloads Shared Function XMLtoSonnenstandsalgorithmus(ByVal p_reader As Global.System.Xml.XmlReader) As Sonnenstandsalgorithmus
      ' The attribute must be read before ReadInnerXml moves the reader past the element.
      Dim sSonnenstandsalgorithmusWirklich As String = p_reader.GetAttribute("Sonnenstandsalgorithmus")
      ' This consumes the element and discards its content. The instance is chosen only from the
      ' type-name attribute, and any stored m_TextKey is not applied.
      p_reader.ReadInnerXml()
      ' These names must match the GetType.ToString output written by
      ' addSonnenstandsalgorithmusToXML. A missing or unknown name falls back to DIN5034TEIL2.
      Select Case sSonnenstandsalgorithmusWirklich
        Case "Galnelio.Verschattung.Sonnenstandsalgorithmus.DIN5034Teil2"
          Return SonnenstandsalgorithmusEnum.DIN5034TEIL2
        Case "Galnelio.Verschattung.Sonnenstandsalgorithmus.SolPos"
          Return SonnenstandsalgorithmusEnum.SOLPOS
        Case "Galnelio.Verschattung.Sonnenstandsalgorithmus.SUNAE"
          Return SonnenstandsalgorithmusEnum.SUNAE
        Case Else
          Return SonnenstandsalgorithmusEnum.DIN5034TEIL2
      End Select
    End Function
#End Region

  End Class

End Namespace
