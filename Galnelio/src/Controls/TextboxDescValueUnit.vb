Namespace Galnelio.Controls

    ''' <summary>
    ''' A field in one row: its description, the input of its value and its unit side by side, the
    ''' description WidthDesc wide, the value WidthValue (0: what the row leaves), the unit
    ''' WidthUnit, Abstand apart.
    ''' </summary>
    Public Class TextboxDescValueUnit
        Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' The three parts of the row; Anordnen sets their bounds, and the properties below pass
        ''' their texts and settings to them.
        ''' </summary>
        Protected ReadOnly lblDescription As New LabelLanguage()
        Protected WithEvents txtValue As New TextBoxMaskedLanguage()
        Protected ReadOnly lblUnit As New LabelLanguage()

        ''' <summary>
        ''' The gap in pixels between description, value and unit.
        ''' </summary>
        Private m_Abstand As Integer = 3
        Private m_WidthDesc As Integer = 100
        ''' <summary>
        ''' 0 lets the value take what the row leaves; see Anordnen.
        ''' </summary>
        Private m_WidthValue As Integer
        Private m_WidthUnit As Integer = 40
        Private m_DescriptionLeft As Integer
        Private m_ControlHeight As Integer
        Private m_UnitVisible As Boolean = True

        Public Sub New()
            lblDescription.AutoSize = False
            lblDescription.TextAlign = ContentAlignment.MiddleLeft
            lblUnit.AutoSize = False
            lblUnit.TextAlign = ContentAlignment.MiddleLeft
            ' The parts are added first and then given their first bounds. After this, every size,
            ' padding and width change lays them out again.
            Controls.AddRange(New Control() {lblDescription, txtValue, lblUnit})
            Anordnen()
        End Sub

        Public Property TextDesc As String
            Get
                Return lblDescription.Text
            End Get
            Set(ByVal value As String)
                lblDescription.Text = value
            End Set
        End Property

        Public Property TextValue As String
            Get
                Return txtValue.Text
            End Get
            Set(ByVal value As String)
                txtValue.Text = value
            End Set
        End Property

        Public Property TextUnit As String
            Get
                Return lblUnit.Text
            End Get
            Set(ByVal value As String)
                lblUnit.Text = value
            End Set
        End Property

        ''' <summary>
        ''' The Text of the whole control is the value input's text, not the description.
        ''' </summary>
        Public Overrides Property Text As String
            Get
                Return TextValue
            End Get
            Set(ByVal value As String)
                TextValue = value
            End Set
        End Property

        Public Property Abstand As Integer
            Get
                Return m_Abstand
            End Get
            Set(ByVal value As Integer)
                m_Abstand = value
                Anordnen()
            End Set
        End Property

        Public Property WidthDesc As Integer
            Get
                Return m_WidthDesc
            End Get
            Set(ByVal value As Integer)
                m_WidthDesc = value
                Anordnen()
            End Set
        End Property

        Public Property WidthValue As Integer
            Get
                Return m_WidthValue
            End Get
            Set(ByVal value As Integer)
                m_WidthValue = value
                Anordnen()
            End Set
        End Property

        Public Property WidthUnit As Integer
            Get
                Return m_WidthUnit
            End Get
            Set(ByVal value As Integer)
                m_WidthUnit = value
                Anordnen()
            End Set
        End Property

        ''' <summary>Whether the unit shows; without it the value takes its place.</summary>
        Public Property UnitVisible As Boolean
            Get
                Return m_UnitVisible
            End Get
            Set(ByVal value As Boolean)
                m_UnitVisible = value
                ' A hidden unit gets width 0 in Anordnen, so the value input takes its place.
                lblUnit.Visible = value
                Anordnen()
            End Set
        End Property

        ''' <summary>Where the description starts in the row.</summary>
        Public Property DescriptionLeft As Integer
            Get
                Return m_DescriptionLeft
            End Get
            Set(ByVal value As Integer)
                m_DescriptionLeft = value
                Anordnen()
            End Set
        End Property

        ''' <summary>The height of the row; 0: the control's height.</summary>
        Public Property ControlHeight As Integer
            Get
                Return m_ControlHeight
            End Get
            Set(ByVal value As Integer)
                m_ControlHeight = value
                Anordnen()
            End Set
        End Property

        Public Property MaxLength As Integer
            Get
                Return txtValue.MaxLength
            End Get
            Set(ByVal value As Integer)
                txtValue.MaxLength = value
            End Set
        End Property

        Public Property AutoCompleteMode As AutoCompleteMode
            Get
                Return txtValue.AutoCompleteMode
            End Get
            Set(ByVal value As AutoCompleteMode)
                txtValue.AutoCompleteMode = value
            End Set
        End Property

        Public Property AutoCompleteSource As AutoCompleteSource
            Get
                Return txtValue.AutoCompleteSource
            End Get
            Set(ByVal value As AutoCompleteSource)
                txtValue.AutoCompleteSource = value
            End Set
        End Property

        ''' <summary>Whether the input offers its menu (cut, copy, paste) and shortcuts.</summary>
        Public Property ShowMenu As Boolean
            Get
                Return txtValue.ShortcutsEnabled
            End Get
            Set(ByVal value As Boolean)
                txtValue.ShortcutsEnabled = value
            End Set
        End Property

        ''' <summary>
        ''' Only the description is greyed out; the value input stays usable.
        ''' </summary>
        Public Property isLabelEnabled As Boolean
            Get
                Return lblDescription.Enabled
            End Get
            Set(ByVal value As Boolean)
                lblDescription.Enabled = value
            End Set
        End Property

        ''' <summary>Lays the description, value and unit out in the row, below the top padding.</summary>
        Protected Sub Anordnen()
            Dim y As Integer = Padding.Top
            ' A ControlHeight of 0 or less means the parts take the control's height below the top
            ' padding.
            Dim hoehe As Integer = If(m_ControlHeight > 0, m_ControlHeight, Height - y)
            Dim einheit As Integer = If(m_UnitVisible, m_WidthUnit, 0)
            Dim x As Integer = m_DescriptionLeft
            lblDescription.SetBounds(x, y, m_WidthDesc, hoehe)
            ' With WidthDesc 0 no gap is added, so the value starts right at DescriptionLeft.
            If m_WidthDesc > 0 Then x += m_WidthDesc + m_Abstand
            ' Example: Width 300, DescriptionLeft 0, WidthDesc 100, Abstand 3, WidthUnit 40 and
            ' WidthValue 0 give x = 103 and a value 300 − 103 − 43 = 154 wide. With the unit
            ' hidden the value is 197 wide. Max keeps the width at 0 when the row is too narrow.
            Dim wert As Integer = If(m_WidthValue > 0, m_WidthValue, System.Math.Max(0, Width - x - If(einheit > 0, einheit + m_Abstand, 0)))
            txtValue.SetBounds(x, y, wert, hoehe)
            ' The unit always starts one gap after the value, here at 103 + 154 + 3 = 260, so it
            ' ends at 300. When hidden it is placed there with width 0.
            lblUnit.SetBounds(x + wert + m_Abstand, y, einheit, hoehe)
        End Sub

        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            ' Width and Height are already new here, so Anordnen spreads the parts over the new
            ' size.
            MyBase.OnSizeChanged(e)
            Anordnen()
        End Sub

        Protected Overrides Sub OnPaddingChanged(ByVal e As EventArgs)
            ' Padding.Top moves every part down and takes that much off their height.
            MyBase.OnPaddingChanged(e)
            Anordnen()
        End Sub

    End Class

End Namespace
