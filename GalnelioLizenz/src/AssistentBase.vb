''' <summary>
''' Base for the steps of a wizard: each step shows a headline through labHeadline and hosts further
''' controls in pWorkingArea. Calling activate brings the step to the front, runs checkAllowNextStep
''' and then sets the headline text and colour. checkAllowNextStep reports the outcome through the
''' AllowNextStep or NotAllowNextStep event. Derived steps override checkAllowNextStep or activate
''' and use the protected raisers to signal whether the wizard may advance.
''' </summary>
Public Class AssistentBase

#Region " AllowNextStep "

    Public Event AllowNextStep(ByVal p_sender As Object, ByVal p_e As EventArgs)
    ''' <summary>
    ''' VB allows RaiseEvent only inside the declaring class, so derived steps raise these events
    ''' through this method and doNotAllowNextStep.
    ''' </summary>
    Protected Sub doAllowNextStep(ByVal p_sender As Object, ByVal p_e As EventArgs)

        RaiseEvent AllowNextStep(p_sender, p_e)

    End Sub

#End Region

#Region " NotAllowNextStep "

    Public Event NotAllowNextStep(ByVal p_sender As Object, ByVal p_e As EventArgs)
    Protected Sub doNotAllowNextStep(ByVal p_sender As Object, ByVal p_e As EventArgs)

        RaiseEvent NotAllowNextStep(p_sender, p_e)

    End Sub

#End Region

#Region " Methods "

    Protected Sub New()

        MyBase.New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The base version has no condition: it raises AllowNextStep with this step as sender and
    ''' returns True. Derived steps override it with their own check.
    ''' </summary>
    Public Overridable Function checkAllowNextStep() As Boolean

        doAllowNextStep(Me, New EventArgs)
        Return True

    End Function

    Public Enum enumHeadlineStatus
        [Negativ] = -1
        [Neutral] = 0
        [Positiv] = 1
    End Enum

    Public Overridable Sub activate(ByVal p_Headline As String, ByVal p_HeadlineStatus As enumHeadlineStatus, ByVal p_funcGetText As Galnelio.Lizenz.ModFrmAktivierungsAssistent.delegateGetText)

        Me.BringToFront()
        ' The permission is re-evaluated every time the step is shown, so listeners get a fresh
        ' event before the repaint.
        checkAllowNextStep()
        Me.Refresh()

        ' A null or empty headline leaves both Headline and HeadlineStatus as they were.
        If String.IsNullOrEmpty(p_Headline) Then Exit Sub

        Me.Headline = p_Headline
        Me.HeadlineStatus = p_HeadlineStatus

    End Sub

#End Region

#Region " Properties "

    <System.ComponentModel.DefaultValue(GetType(String), "Titel")> _
    <System.ComponentModel.Category("Galnelio")> _
    <System.ComponentModel.Description("Überschrift für den Schritt des Assistenten")> _
    <System.ComponentModel.Browsable(True)> _
    Public Property Headline() As String
        Get
            Return Me.labHeadline.Text
        End Get
        Set(ByVal Value As String)
            Me.labHeadline.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts at Neutral (0), matching the DefaultValue attribute, but labHeadline's colour is only
    ''' applied once the setter runs.
    ''' </summary>
    Private m_HeadlineStatus As enumHeadlineStatus
    <System.ComponentModel.DefaultValue(GetType(enumHeadlineStatus), "Neutral")> _
    <System.ComponentModel.Category("Galnelio")> _
    <System.ComponentModel.Description("Status der Überschrift")> _
    <System.ComponentModel.Browsable(True)> _
    Public Property HeadlineStatus() As enumHeadlineStatus
        Get
            Return m_HeadlineStatus
        End Get
        Set(ByVal value As enumHeadlineStatus)

            m_HeadlineStatus = value
            Select Case m_HeadlineStatus
                Case enumHeadlineStatus.Neutral
                    Me.labHeadline.ForeColor = System.Drawing.Color.Black
                Case enumHeadlineStatus.Positiv
                    Me.labHeadline.ForeColor = System.Drawing.Color.Green
                Case enumHeadlineStatus.Negativ
                    Me.labHeadline.ForeColor = System.Drawing.Color.Red
                ' Any other integer cast to the enum, for example 2, is drawn black, the same as
                ' Neutral.
                Case Else
                    Me.labHeadline.ForeColor = System.Drawing.Color.Black
            End Select

        End Set
    End Property

    ''' <summary>
    ''' The designer does not serialize this property into code. The setter only swaps the
    ''' pWorkingArea reference and does not add the new panel to this control.
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(String), "WorkingArea")> _
    <System.ComponentModel.Category("Galnelio")> _
    <System.ComponentModel.Description("Panel zum Platzieren der weiteren Controls")> _
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property WorkingArea() As System.Windows.Forms.Panel
        Get
            Return Me.pWorkingArea
        End Get
        Set(ByVal value As System.Windows.Forms.Panel)
            Me.pWorkingArea = value
        End Set
    End Property

    ''' <summary>
    ''' Beschreibung des Schritts im Designer
    ''' </summary>
    <System.ComponentModel.Category("Galnelio")> _
    <System.ComponentModel.Browsable(True)> _
    Public Property Beschreibung() As String

#End Region

End Class
