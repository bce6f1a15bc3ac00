Imports Galnelio.Globals.Enums

Namespace Galnelio.Controls

    ''' <summary>
    ''' A TextBoxDescValueUnitLanguage whose unit follows the kind of unit it converts
    ''' (UnitConverter), with further names that the pages set: where a page sets both X and _X,
    ''' both are the same property.
    ''' </summary>
    Public Class TextboxDescValueUnitConverterLanguage
        Inherits TextBoxDescValueUnitLanguage

        ''' <summary>
        ''' Starts at Unbekannt, so the unit label keeps whatever TextUnit holds until a kind of
        ''' unit is set.
        ''' </summary>
        Private m_UnitConverter As UnitConverterCollection.UnitConverterEnum = UnitConverterCollection.UnitConverterEnum.Unbekannt

        ''' <summary>The kind of unit of the value; the unit shown is that kind's, where the kind has one.</summary>
        Public Property UnitConverter As UnitConverterCollection.UnitConverterEnum
            Get
                Return m_UnitConverter
            End Get
            Set(ByVal value As UnitConverterCollection.UnitConverterEnum)
                m_UnitConverter = value
                ' An empty unit from getEinheit leaves TextUnit untouched, so a kind without a
                ' unit keeps a unit set earlier through TextUnit or _Unit. A kind that has a unit
                ' replaces it. This makes the order of setting matter: _Unit set after
                ' UnitConverter wins, and UnitConverter set after _Unit wins only where its kind
                ' has a unit.
                If UnitConverterCollection.getEinheit(value) <> "" Then TextUnit = UnitConverterCollection.getEinheit(value)
            End Set
        End Property

        ''' <summary>
        ''' Goes through UnitConverter, so it also updates the unit label.
        ''' </summary>
        Public Property _Units As UnitConverterCollection.UnitConverterEnum
            Get
                Return UnitConverter
            End Get
            Set(ByVal value As UnitConverterCollection.UnitConverterEnum)
                UnitConverter = value
            End Set
        End Property

        ''' <summary>
        ''' Passes straight to the value input's Minimum, and reading it gives that input's current
        ''' lower limit.
        ''' </summary>
        Public Property MinValue As Decimal
            Get
                Return txtValue.Minimum
            End Get
            Set(ByVal value As Decimal)
                txtValue.Minimum = value
            End Set
        End Property

        ''' <summary>
        ''' Both this and AllowNegative read and write the one AllowMinus flag, so OnlyPositive and
        ''' AllowNegative are always opposite. Whichever of them is set last decides.
        ''' </summary>
        Public Property OnlyPositive As Boolean
            Get
                Return Not AllowMinus
            End Get
            Set(ByVal value As Boolean)
                AllowMinus = Not value
            End Set
        End Property

        Public Property AllowNegative As Boolean
            Get
                Return AllowMinus
            End Get
            Set(ByVal value As Boolean)
                AllowMinus = value
            End Set
        End Property

        ''' <summary>
        ''' Goes through UnitVisible, which also lays the row out again.
        ''' </summary>
        Public Property _UnitVisible As Boolean
            Get
                Return UnitVisible
            End Get
            Set(ByVal value As Boolean)
                UnitVisible = value
            End Set
        End Property

        ''' <summary>
        ''' Writes TextUnit directly, without looking at the kind of unit. A later UnitConverter
        ''' whose kind has a unit replaces this text.
        ''' </summary>
        Public Property _Unit As String
            Get
                Return TextUnit
            End Get
            Set(ByVal value As String)
                TextUnit = value
            End Set
        End Property

        ''' <summary>
        ''' TextOriginal and _Text both read and write the description TextDesc, so whichever page
        ''' name is set last wins.
        ''' </summary>
        Public Property TextOriginal As String
            Get
                Return TextDesc
            End Get
            Set(ByVal value As String)
                TextDesc = value
            End Set
        End Property

        Public Property _Text As String
            Get
                Return TextDesc
            End Get
            Set(ByVal value As String)
                TextDesc = value
            End Set
        End Property

        ''' <summary>
        ''' Passes straight through to ToolTipText.
        ''' </summary>
        Public Property _ToolTip As String
            Get
                Return ToolTipText
            End Get
            Set(ByVal value As String)
                ToolTipText = value
            End Set
        End Property

        ''' <summary>
        ''' _Abstand and AbstandDescValue both read and write Abstand, the gap between the parts of
        ''' the row.
        ''' </summary>
        Public Property _Abstand As Integer
            Get
                Return Abstand
            End Get
            Set(ByVal value As Integer)
                Abstand = value
            End Set
        End Property

        Public Property AbstandDescValue As Integer
            Get
                Return Abstand
            End Get
            Set(ByVal value As Integer)
                Abstand = value
            End Set
        End Property

        ''' <summary>
        ''' Goes through WidthDesc, so setting it lays the row out again.
        ''' </summary>
        Public Property _WidthDesc As Integer
            Get
                Return WidthDesc
            End Get
            Set(ByVal value As Integer)
                WidthDesc = value
            End Set
        End Property

        ''' <summary>
        ''' Goes through WidthValue, so setting it lays the row out again.
        ''' </summary>
        Public Property _WidthValue As Integer
            Get
                Return WidthValue
            End Get
            Set(ByVal value As Integer)
                WidthValue = value
            End Set
        End Property

        ''' <summary>
        ''' Passes straight through to NurZahlen.
        ''' </summary>
        Public Property _NumericOnly As Boolean
            Get
                Return NurZahlen
            End Get
            Set(ByVal value As Boolean)
                NurZahlen = value
            End Set
        End Property

        ''' <summary>
        ''' Passes straight through to Maske.
        ''' </summary>
        Public Property _Anzeige As Maske
            Get
                Return Maske
            End Get
            Set(ByVal value As Maske)
                Maske = value
            End Set
        End Property

        ''' <summary>Whether the row lines its parts up by itself.</summary>
        Public Property _AutoAlign As Boolean

        ''' <summary>How far the row's contents are moved.</summary>
        Public Property LocationOffset As Point

    End Class

End Namespace
