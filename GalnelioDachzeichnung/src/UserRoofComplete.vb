''' <summary>
''' Shows a roof drawing on its canvas RoofElemente1.
''' </summary>
Partial Public Class UserRoofComplete

    Private m_Dachzeichnung As Data.Dachzeichnung

    Public Sub New()
        RoofElemente1 = New RoofElemente With {.Dock = DockStyle.Fill, .parentRoof = Me}
        Controls.Add(RoofElemente1)
    End Sub

    Public Property Dachzeichnung As Data.Dachzeichnung
        Get
            Return m_Dachzeichnung
        End Get
        Set(value As Data.Dachzeichnung)
            m_Dachzeichnung = value
            RoofElemente1.zeigeDachzeichnung(value)
        End Set
    End Property

    Public Property Dachbezeichnung As String
    Public Property Dach_Name As String
    Public Property ListOfErrorTextKeys As List(Of String)

    ''' <summary>
    ''' Gebäudehöhe [mm]
    ''' </summary>
    Public Property Hoehe As Decimal

    ''' <summary>
    ''' Dachneigung [°] and Ausrichtung der Dachfläche [°], counted like the sun's azimuth from
    ''' north over east (south 180°); Nothing until the user enters them
    ''' </summary>
    Public Property Neigung_grad As Decimal?
    Public Property Ausrichtung_grad As Decimal?

    ''' <summary>
    ''' Pixel je cm of the canvas
    ''' </summary>
    Public ReadOnly Property ScaleFactor As Single
        Get
            Return RoofElemente1.ScaleFactor
        End Get
    End Property

End Class
