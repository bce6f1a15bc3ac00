Imports Galnelio.Globals.Enums

Namespace Galnelio.Controls

    ''' <summary>
    ''' A field in one row, its description and unit in the chosen language: description, input
    ''' and unit side by side (TextboxDescValueUnit), the input checked by its mask. The pages set
    ''' one thing under several names; each name here is the same property.
    ''' </summary>
    Public Class TextBoxDescValueUnitLanguage
        Inherits TextboxDescValueUnit

        ''' <summary>
        ''' Read only by ZahlenMaske, which both this field's setter and Nachkommastellen trigger.
        ''' Order matters: once NurZahlen has set a number mask, ZahlenMaske returns early, so
        ''' setting Nachkommastellen = 2 after NurZahlen = True keeps the 8-place trimmed mask
        ''' instead of ZahlNachStellen2.
        ''' </summary>
        Private m_NurZahlen As Boolean
        ''' <summary>
        ''' -1 means no place count was chosen, and ZahlenMaske then falls back to
        ''' ZahlMitNoetigenAberMaximal8NachStellenGetrimmt.
        ''' </summary>
        Private m_Nachkommastellen As Integer = -1

#Region "Description, value, unit"

        ''' <summary>
        ''' DescriptionText, Description and BeschriftungText all read and write the same TextDesc,
        ''' so the last one set wins.
        ''' </summary>
        Public Property DescriptionText As String
            Get
                Return TextDesc
            End Get
            Set(ByVal value As String)
                TextDesc = value
            End Set
        End Property

        Public Property Description As String
            Get
                Return TextDesc
            End Get
            Set(ByVal value As String)
                TextDesc = value
            End Set
        End Property

        Public Property BeschriftungText As String
            Get
                Return TextDesc
            End Get
            Set(ByVal value As String)
                TextDesc = value
            End Set
        End Property

        ''' <summary>The key of the description in the text table, as a number.</summary>
        Public Property TextId As Integer
            Get
                ' Val reads the key's leading digits: a key "12" gives 12, and a key that does not
                ' start with a digit gives 0.
                Return CInt(Val(lblDescription.TextKey))
            End Get
            Set(ByVal value As Integer)
                ' Zero is skipped, so TextId cannot clear the key; assigning 0 leaves the previous
                ' key and its text in place.
                If value <> 0 Then lblDescription.TextKey = CStr(value)
            End Set
        End Property

        ''' <summary>
        ''' ValueText and WertText are the same TextValue.
        ''' </summary>
        Public Property ValueText As String
            Get
                Return TextValue
            End Get
            Set(ByVal value As String)
                TextValue = value
            End Set
        End Property

        Public Property WertText As String
            Get
                Return TextValue
            End Get
            Set(ByVal value As String)
                TextValue = value
            End Set
        End Property

        ''' <summary>
        ''' UnitText, Unit and EinheitText all map to TextUnit.
        ''' </summary>
        Public Property UnitText As String
            Get
                Return TextUnit
            End Get
            Set(ByVal value As String)
                TextUnit = value
            End Set
        End Property

        Public Property Unit As String
            Get
                Return TextUnit
            End Get
            Set(ByVal value As String)
                TextUnit = value
            End Set
        End Property

        Public Property EinheitText As String
            Get
                Return TextUnit
            End Get
            Set(ByVal value As String)
                TextUnit = value
            End Set
        End Property

        ''' <summary>
        ''' ShowUnit is UnitVisible under another name.
        ''' </summary>
        Public Property ShowUnit As Boolean
            Get
                Return UnitVisible
            End Get
            Set(ByVal value As Boolean)
                UnitVisible = value
            End Set
        End Property

        ''' <summary>Whether description and unit are looked up in the text table.</summary>
        Public Property AllowTranslation As Boolean
            Get
                ' Reports only the description's flag. After the setter below both labels agree,
                ' but a unit label's flag changed elsewhere is not reflected here.
                Return lblDescription.Translate
            End Get
            Set(ByVal value As Boolean)
                lblDescription.Translate = value
                lblUnit.Translate = value
            End Set
        End Property

        Public Property AutoTranslate As Boolean
            Get
                Return AllowTranslation
            End Get
            Set(ByVal value As Boolean)
                ' Routes through AllowTranslation, so it reaches both labels as well.
                AllowTranslation = value
            End Set
        End Property

        Public Property ToolTipText As String
            Get
                ' The getter reads the input's tooltip only, while the setter gives the same text
                ' to the input and the description.
                Return HoleToolTip(txtValue)
            End Get
            Set(ByVal value As String)
                ' Both go into the single ToolTip shared in Sprachtext, so a later SetzeToolTip on
                ' either control replaces just that control's text.
                SetzeToolTip(txtValue, value)
                SetzeToolTip(lblDescription, value)
            End Set
        End Property

#End Region

#Region "Widths and heights"

        Public Property DescriptionWidth As Integer
            Get
                ' DescriptionWidth, WidthDescription and BeschriftungBreite are all WidthDesc.
                Return WidthDesc
            End Get
            Set(ByVal value As Integer)
                WidthDesc = value
            End Set
        End Property

        Public Property WidthDescription As Integer
            Get
                Return WidthDesc
            End Get
            Set(ByVal value As Integer)
                WidthDesc = value
            End Set
        End Property

        Public Property BeschriftungBreite As Integer
            Get
                Return WidthDesc
            End Get
            Set(ByVal value As Integer)
                WidthDesc = value
            End Set
        End Property

        Public Property ValueWidth As Integer
            Get
                ' ValueWidth and WertBreite are both WidthValue; UnitWidth and EinheitBreite below
                ' are both WidthUnit.
                Return WidthValue
            End Get
            Set(ByVal value As Integer)
                WidthValue = value
            End Set
        End Property

        Public Property WertBreite As Integer
            Get
                Return WidthValue
            End Get
            Set(ByVal value As Integer)
                WidthValue = value
            End Set
        End Property

        Public Property UnitWidth As Integer
            Get
                Return WidthUnit
            End Get
            Set(ByVal value As Integer)
                WidthUnit = value
            End Set
        End Property

        Public Property EinheitBreite As Integer
            Get
                Return WidthUnit
            End Get
            Set(ByVal value As Integer)
                WidthUnit = value
            End Set
        End Property

        Public Property ZeilenHoehe As Integer
            Get
                ' ZeilenHoehe and ValueHeight both set ControlHeight, which is not the control's
                ' own Height; ActualHeight below is that Height.
                Return ControlHeight
            End Get
            Set(ByVal value As Integer)
                ControlHeight = value
            End Set
        End Property

        Public Property ValueHeight As Integer
            Get
                Return ControlHeight
            End Get
            Set(ByVal value As Integer)
                ControlHeight = value
            End Set
        End Property

        Public Property ActualHeight As Integer
            Get
                Return Height
            End Get
            Set(ByVal value As Integer)
                Height = value
            End Set
        End Property

        ''' <summary>The space between this row and the next.</summary>
        Public Property AbstandZeile As Integer

        ''' <summary>Where the description stands; its X is DescriptionLeft.</summary>
        Public Property LocationDesc As Point
            Get
                ' Returns the label's whole Location, but the setter keeps only X as
                ' DescriptionLeft. When (10, 40) is set, the 40 is dropped, and what is read back
                ' is wherever the label then stands.
                Return lblDescription.Location
            End Get
            Set(ByVal value As Point)
                DescriptionLeft = value.X
            End Set
        End Property

#End Region

#Region "Input"

        Public Property Maske As Maske
            Get
                ' Maske and its aliases Mask, MaskType, EingabeMaske and ValueMaske all live on
                ' txtValue; nothing is stored here.
                Return txtValue.Maske
            End Get
            Set(ByVal value As Maske)
                ' A direct assignment bypasses ZahlenMaske. Any mask other than Text or
                ' NichtDefiniert makes a later NurZahlen = True change nothing.
                txtValue.Maske = value
            End Set
        End Property

        Public Property Mask As Maske
            Get
                Return Maske
            End Get
            Set(ByVal value As Maske)
                Maske = value
            End Set
        End Property

        Public Property MaskType As Maske
            Get
                Return Maske
            End Get
            Set(ByVal value As Maske)
                Maske = value
            End Set
        End Property

        Public Property EingabeMaske As Maske
            Get
                Return Maske
            End Get
            Set(ByVal value As Maske)
                Maske = value
            End Set
        End Property

        Public Property ValueMaske As Maske
            Get
                Return Maske
            End Get
            Set(ByVal value As Maske)
                Maske = value
            End Set
        End Property

        ''' <summary>Whether the input takes numbers only, with Nachkommastellen places where the mask is a text mask.</summary>
        Public Property NurZahlen As Boolean
            Get
                Return m_NurZahlen
            End Get
            Set(ByVal value As Boolean)
                m_NurZahlen = value
                ' Turning NurZahlen off leaves the number mask in place; ZahlenMaske only ever
                ' sets a mask and never resets one to Text.
                ZahlenMaske()
            End Set
        End Property

        Public Property NumbersOnly As Boolean
            Get
                Return NurZahlen
            End Get
            Set(ByVal value As Boolean)
                NurZahlen = value
            End Set
        End Property

        Public Property IsNumeric As Boolean
            Get
                Return NurZahlen
            End Get
            Set(ByVal value As Boolean)
                NurZahlen = value
            End Set
        End Property

        Public Property Nachkommastellen As Integer
            Get
                Return m_Nachkommastellen
            End Get
            Set(ByVal value As Integer)
                m_Nachkommastellen = value
                ' Has an effect only while NurZahlen is on and the mask is still Text or
                ' NichtDefiniert; see m_NurZahlen for the order this requires.
                ZahlenMaske()
            End Set
        End Property

        ''' <summary>The number mask without thousands separators that has Nachkommastellen places; up to 8 where none has.</summary>
        Private Sub ZahlenMaske()
            ' Only a text-like mask is replaced, so a number mask set on purpose, or one set by an
            ' earlier call, survives.
            If Not m_NurZahlen OrElse (Maske <> Maske.Text AndAlso Maske <> Maske.NichtDefiniert) Then Return
            ' Kept for a place count that no mask has, such as 5 or 7, and for -1.
            Dim zahlMaske As Maske = Maske.ZahlMitNoetigenAberMaximal8NachStellenGetrimmt
            ' Scans every mask; members with -1 places never match because of the >= 0 check. Each
            ' count 0, 1, 2, 3, 4, 6 and 8 has exactly one member without thousands separators, so
            ' for 3 the loop ends with ZahlNachStellen3 and for 0 with ZahlOhneNachkommaStellen.
            For Each art As Maske In System.Enum.GetValues(GetType(Maske))
                If m_Nachkommastellen >= 0 AndAlso Maskierung.Nachkommastellen(art) = m_Nachkommastellen AndAlso Not MitTausendertrennzeichen(art) Then zahlMaske = art
            Next
            ' Goes through the Maske property, so the chosen mask lands on txtValue.
            Maske = zahlMaske
        End Sub

        Public Property Maximum As Decimal
            Get
                ' Maximum and MaxValue are the same limit on txtValue.
                Return txtValue.Maximum
            End Get
            Set(ByVal value As Decimal)
                txtValue.Maximum = value
            End Set
        End Property

        Public Property MaxValue As Decimal
            Get
                Return Maximum
            End Get
            Set(ByVal value As Decimal)
                Maximum = value
            End Set
        End Property

        ''' <summary>Whether a number is brought into its limits when the input is left.</summary>
        Public Property LimitValue As Boolean
            Get
                Return txtValue.CheckRange
            End Get
            Set(ByVal value As Boolean)
                txtValue.CheckRange = value
            End Set
        End Property

        Public Property AllowEmpty As Boolean
            Get
                ' Inverted: AllowEmpty True means txtValue.ValueRequired False, and the reverse.
                Return Not txtValue.ValueRequired
            End Get
            Set(ByVal value As Boolean)
                txtValue.ValueRequired = Not value
            End Set
        End Property

        Public Property AllowMinus As Boolean
            Get
                ' Inverted too: AllowMinus False sets PositiveOnly True.
                Return Not txtValue.PositiveOnly
            End Get
            Set(ByVal value As Boolean)
                txtValue.PositiveOnly = Not value
            End Set
        End Property

        ''' <summary>Whether a number is shown as its mask says when the input is left.</summary>
        Public Property Formatieren As Boolean
            Get
                ' Maps to txtValue.RoundValue.
                Return txtValue.RoundValue
            End Get
            Set(ByVal value As Boolean)
                txtValue.RoundValue = value
            End Set
        End Property

        ''' <summary>A number format that replaces the mask's; empty for the mask's.</summary>
        Public Property TextFormat As String
            Get
                Return txtValue.Format
            End Get
            Set(ByVal value As String)
                txtValue.Format = value
            End Set
        End Property

        Public Property PasswordChar As Char
            Get
                ' The Char value 0, the TextBox default, shows the text in clear.
                Return txtValue.PasswordChar
            End Get
            Set(ByVal value As Char)
                txtValue.PasswordChar = value
            End Set
        End Property

        Public Property TextAlign As HorizontalAlignment
            Get
                Return txtValue.TextAlign
            End Get
            Set(ByVal value As HorizontalAlignment)
                txtValue.TextAlign = value
            End Set
        End Property

        Public Property InputBackColor As Color
            Get
                Return txtValue.BackColor
            End Get
            Set(ByVal value As Color)
                txtValue.BackColor = value
            End Set
        End Property

        ''' <summary>Whether entering the input selects all of its text.</summary>
        Public Property SelectAllOnFocus As Boolean

        ''' <summary>Whether the value can be edited.</summary>
        Public Property Aktiv As Boolean
            Get
                ' Inverted: Aktiv False makes the input read-only, not disabled, so it can still
                ' take focus and the Enter handler below still runs.
                Return Not txtValue.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                txtValue.ReadOnly = Not value
            End Set
        End Property

        ''' <summary>The database that the field's values come from.</summary>
        Public Property Database As String

        ''' <summary>Whether the field shows a second value.</summary>
        Public Property ShowSecondValue As Boolean

        Private Sub txtValue_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtValue.Enter
            ' SelectAllOnFocus is read at each entry, so changing it later takes effect on the
            ' next entry.
            If SelectAllOnFocus Then txtValue.SelectAll()
        End Sub

#End Region

    End Class

End Namespace
