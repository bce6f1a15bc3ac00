Imports Galnelio.Globals.Enums

Namespace Galnelio.Controls

    ''' <summary>
    ''' A result in one row: description, value and unit side by side, as in
    ''' TextBoxDescValueUnitLanguage, but the value shown like a label unless ValueEditable, a number
    ''' as its mask says. An empty value shows Value_Default; ValueHighlight shows the value bold, Value_underline
    ''' underlined, and Value_bordertop draws a line above it.
    ''' </summary>
    Public Class LabelDescriptionValueUnitLanguage
        Inherits TextBoxDescValueUnitLanguage

        ''' <summary>
        ''' Identifier's type; None is its only member.
        ''' </summary>
        Public Enum enumIdentifier
            None
        End Enum

        Private m_ValueDefault As String
        Private m_ValueHighlight As Boolean
        Private m_ValueUnderline As Boolean
        Private m_ValueBordertop As Boolean

        Public Sub New()
            ' Starts read-only, so the value is shown like a label until ValueEditable is turned
            ' on.
            ValueEditable = False
        End Sub

        Public Property Identifier As enumIdentifier

        ''' <summary>The error messages that belong to the value.</summary>
        Public Property ErrorMessages As List(Of String)

        ''' <summary>
        ''' Makes the protected DoubleBuffered settable from outside, passing straight through to
        ''' the base.
        ''' </summary>
        Public Shadows Property DoubleBuffered As Boolean
            Get
                Return MyBase.DoubleBuffered
            End Get
            Set(ByVal value As Boolean)
                MyBase.DoubleBuffered = value
            End Set
        End Property

#Region "Description and unit"

        ''' <summary>
        ''' TextDescription forwards to the base row's TextDesc.
        ''' </summary>
        Public Property TextDescription As String
            Get
                Return TextDesc
            End Get
            Set(ByVal value As String)
                TextDesc = value
            End Set
        End Property

        ''' <summary>The key of the description in the text table.</summary>
        Public Property DescriptionKeyText As String
            Get
                ' Stored as the description label's TextKey.
                Return lblDescription.TextKey
            End Get
            Set(ByVal value As String)
                lblDescription.TextKey = value
            End Set
        End Property

        ''' <summary>
        ''' Language_id and UserNameKey are other names for DescriptionKeyText.
        ''' </summary>
        Public Property Language_id As String
            Get
                Return DescriptionKeyText
            End Get
            Set(ByVal value As String)
                DescriptionKeyText = value
            End Set
        End Property

        Public Property UserNameKey As String
            Get
                Return DescriptionKeyText
            End Get
            Set(ByVal value As String)
                DescriptionKeyText = value
            End Set
        End Property

        ''' <summary>The key of the unit in the text table.</summary>
        Public Property UnitStringID As String
            Get
                Return lblUnit.TextKey
            End Get
            Set(ByVal value As String)
                lblUnit.TextKey = value
            End Set
        End Property

        ''' <summary>Whether the description is already in the chosen language, so that it is not looked up.</summary>
        Public Property IsDescriptionTranslated As Boolean
            Get
                ' Stored inverted as the label's Translate flag: True here means Translate is off.
                Return Not lblDescription.Translate
            End Get
            Set(ByVal value As Boolean)
                lblDescription.Translate = Not value
            End Set
        End Property

        Public Property IsUnitTranslated As Boolean
            Get
                ' The same inversion for the unit label.
                Return Not lblUnit.Translate
            End Get
            Set(ByVal value As Boolean)
                lblUnit.Translate = Not value
            End Set
        End Property

        Public Property ToolTipDescription As String
            Get
                Return HoleToolTip(lblDescription)
            End Get
            Set(ByVal value As String)
                SetzeToolTip(lblDescription, value)
            End Set
        End Property

        Public Property TextBlockDescriptionWidth As Integer
            Get
                ' The three TextBlock widths forward to the base widths of description, value and
                ' unit.
                Return WidthDesc
            End Get
            Set(ByVal value As Integer)
                WidthDesc = value
            End Set
        End Property

        Public Property TextBlockValueWidth As Integer
            Get
                Return WidthValue
            End Get
            Set(ByVal value As Integer)
                WidthValue = value
            End Set
        End Property

        Public Property TextBlockUnitWidth As Integer
            Get
                Return WidthUnit
            End Get
            Set(ByVal value As Integer)
                WidthUnit = value
            End Set
        End Property

#End Region

#Region "Value"

        Public Property Value As String
            Get
                ' Gives back what TextValue holds, which is Value_Default after an empty
                ' assignment.
                Return TextValue
            End Get
            Set(ByVal value As String)
                ' Nothing or an empty string shows Value_Default instead; with a default of "-",
                ' setting "" shows "-".
                TextValue = If(String.IsNullOrEmpty(value), m_ValueDefault, value)
                ' The shown text is parsed with the value box's own format provider; a number is
                ' also stored as txtValue.Value, but only when Maskierung.Nachkommastellen gives
                ' zero or more for the current mask, and text that is no number leaves
                ' txtValue.Value as it was.
                Dim zahl As Decimal? = LiesZahl(TextValue, txtValue.FormatProvider)
                If zahl.HasValue AndAlso Maskierung.Nachkommastellen(Maske) >= 0 Then txtValue.Value = zahl.Value
            End Set
        End Property

        ''' <summary>What the value shows while it is empty.</summary>
        Public Property Value_Default As String
            Get
                Return m_ValueDefault
            End Get
            Set(ByVal value As String)
                m_ValueDefault = value
                ' A new default replaces only an empty value: a shown "12" stays, and so does a
                ' non-empty older default.
                If String.IsNullOrEmpty(TextValue) Then TextValue = value
            End Set
        End Property

        Public Property TextValueDefault As String
            Get
                Return Value_Default
            End Get
            Set(ByVal value As String)
                ' TextValueDefault is another name for Value_Default.
                Value_Default = value
            End Set
        End Property

        Public Property ValueFormat As String
            Get
                ' ValueFormat and ValueRepresentationMask forward to the base TextFormat and
                ' Maske.
                Return TextFormat
            End Get
            Set(ByVal value As String)
                TextFormat = value
            End Set
        End Property

        Public Property ValueRepresentationMask As Maske
            Get
                Return Maske
            End Get
            Set(ByVal value As Maske)
                Maske = value
            End Set
        End Property

        Public Shadows Property TextAlign As ContentAlignment
            Get
                ' Only the horizontal part is kept, so reading always gives a Middle alignment:
                ' TopRight set is read back as MiddleRight.
                Select Case txtValue.TextAlign
                    Case HorizontalAlignment.Right : Return ContentAlignment.MiddleRight
                    Case HorizontalAlignment.Center : Return ContentAlignment.MiddleCenter
                    Case Else : Return ContentAlignment.MiddleLeft
                End Select
            End Get
            Set(ByVal value As ContentAlignment)
                ' Chosen by the name's suffix: TopRight, MiddleRight and BottomRight give Right,
                ' the three Center values give Center, all others Left.
                txtValue.TextAlign = If(value.ToString().EndsWith("Right"), HorizontalAlignment.Right, If(value.ToString().EndsWith("Center"), HorizontalAlignment.Center, HorizontalAlignment.Left))
            End Set
        End Property

        ''' <summary>Whether the value can be typed in; otherwise it is shown like a label.</summary>
        Public Property ValueEditable As Boolean
            Get
                Return Not txtValue.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                ' Read-only also drops the tab stop and the 3D border so the value looks like a
                ' label.
                txtValue.ReadOnly = Not value
                txtValue.TabStop = value
                txtValue.BorderStyle = If(value, BorderStyle.Fixed3D, BorderStyle.None)
                ' A TextBox does not accept a background colour with alpha below 255, so a partly
                ' transparent row keeps the window colour; otherwise a read-only value takes the
                ' row's colour, and an editable one always uses the window colour.
                txtValue.BackColor = If(value OrElse BackColor.A < 255, SystemColors.Window, BackColor)
            End Set
        End Property

        Public Property ValueHighlight As Boolean
            Get
                Return m_ValueHighlight
            End Get
            Set(ByVal value As Boolean)
                m_ValueHighlight = value
                WertSchrift()
            End Set
        End Property

        Public Property Value_underline As Boolean
            Get
                Return m_ValueUnderline
            End Get
            Set(ByVal value As Boolean)
                m_ValueUnderline = value
                WertSchrift()
            End Set
        End Property

        Public Property Value_bordertop As Boolean
            Get
                Return m_ValueBordertop
            End Get
            Set(ByVal value As Boolean)
                m_ValueBordertop = value
                ' A top padding of 2 pixels leaves room for the line OnPaint draws at y = 0;
                ' turning it off sets all padding to 0.
                Padding = New Padding(0, If(value, 2, 0), 0, 0)
                Invalidate()
            End Set
        End Property

        Private Sub WertSchrift()
            ' Bold and underline are combined as flags on the row's current font; with both off
            ' the value's font is regular.
            txtValue.Font = New Font(Font, If(m_ValueHighlight, FontStyle.Bold, FontStyle.Regular) Or If(m_ValueUnderline, FontStyle.Underline, FontStyle.Regular))
        End Sub

        Protected Overrides Sub OnBackColorChanged(ByVal e As EventArgs)
            MyBase.OnBackColorChanged(e)
            ' Keeps a read-only value matched to a new opaque row colour; an editable value or a
            ' partly transparent colour is left alone.
            If txtValue.ReadOnly AndAlso BackColor.A = 255 Then txtValue.BackColor = BackColor
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' Drawn after the base painting, along the top edge, spanning exactly from the value
            ' box's left to its right.
            If m_ValueBordertop Then e.Graphics.DrawLine(SystemPens.ControlText, txtValue.Left, 0, txtValue.Right, 0)
        End Sub

#End Region

    End Class

End Namespace
