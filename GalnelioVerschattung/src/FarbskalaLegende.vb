Public Class FarbskalaLegende

    ''' <summary>
    ''' Formatiert die Werte der Ticks je nach größe
    ''' </summary>
    Private Shared Function doFormatText(ByVal p_Value As Double) As String
        Return p_Value.ToString("") & "°"
    End Function

    Public Function getColor(ByVal p_SunHeight_grad As Double) As Color
        ' Colours follow the current Minimum and Maximum.
        Return Farbskala.getColor(p_SunHeight_grad, Minimum, Maximum)
    End Function

    Public Sub New()

        PrepareInitialization(Me)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        Minimum = Farbskala.MinimumSunHeight
        ' Minimum is set first while Maximum is still 0, so the middle label is briefly 0°.
        ' Setting Maximum afterwards corrects it: 0 and 90 give 45°.
        Maximum = Farbskala.MaximumSunHeight
    End Sub

    ''' <summary>
    ''' Prepares the legend before InitializeComponent adds the bar and the labels: every change
    ''' of Minimum or Maximum repaints them, so the control paints double-buffered.
    ''' </summary>
    Private Shared Sub PrepareInitialization(ByVal p_Legende As FarbskalaLegende)
        p_Legende.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
    End Sub

    ''' <summary>
    ''' This hides the base property rather than overriding it. A caller holding a UserControl
    ''' reference changes only the base control, not these children.
    ''' </summary>
    Public Overloads Property Enabled() As Boolean
        Get
            Return Me.Farbskala1.Enabled
        End Get
        Set(ByVal value As Boolean)
            Me.Farbskala1.Enabled = value
            Me.labTitle.Enabled = value
            Me.labTime.Enabled = value
            Me.labMin.Enabled = value
            Me.labMidle.Enabled = value
            Me.labMax.Enabled = value
        End Set
    End Property
    Dim m_Maximum As Double
    ''' <summary>
    ''' Zeigt an welcher maximale Winkel der Sonne am Himmel noch zu erreichen ist.
    ''' </summary>
    Public Property Maximum() As Double
        Get
            Return m_Maximum
        End Get
        Set(ByVal value As Double)
            m_Maximum = value
            Me.labMax.Text = doFormatText(value)
            ' Reads the new Maximum, because m_Maximum is already assigned. For example, Minimum
            ' 10 and Maximum 70 give 40°.
            Me.labMidle.Text = doFormatText(Me.Minimum + ((Me.Maximum - Me.Minimum) / 2))
            Me.Farbskala1.DoPaint()
        End Set
    End Property

    Dim m_Minimum As Double

    ''' <summary>
    ''' Zeigt an welchen minimalen Winkel die Sonne am Himmel zu erreichen hat.
    ''' </summary>
    Public Property Minimum() As Double
        Get
            ' Assigning to the property name sets the return value and does not call the setter.
            Minimum = m_Minimum
        End Get
        Set(ByVal value As Double)
            m_Minimum = value
            Me.labMin.Text = doFormatText(value)
            Me.labMidle.Text = doFormatText(Me.Minimum + ((Me.Maximum - Me.Minimum) / 2))
            Me.Farbskala1.DoPaint()
        End Set
    End Property

    Public Overloads Property Visible() As Boolean
        Get
            Return Me.Farbskala1.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.Farbskala1.Visible = value
            Me.labTitle.Visible = value
            Me.labTime.Visible = value
            Me.labMin.Visible = value
            Me.labMidle.Visible = value
            Me.labMax.Visible = value
        End Set
    End Property

    Public Property Title() As String
        Get
            Return Me.labTitle.Text
        End Get
        Set(ByVal value As String)
            Me.labTitle.Text = value
        End Set
    End Property
    Public Property Time() As String
        Get
            Return Me.labTime.Text
        End Get
        Set(ByVal value As String)
            Me.labTime.Text = value
        End Set
    End Property
End Class
