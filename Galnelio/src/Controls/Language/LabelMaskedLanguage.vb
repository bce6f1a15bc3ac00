Imports System.Globalization
Imports Galnelio.Globals.Enums

Namespace Galnelio.Controls

    ''' <summary>A label that shows a number (Value) as its mask, or a Format, says; with RoundValue the value is kept rounded to the mask's places.</summary>
    Public Class LabelMaskedLanguage
        Inherits LabelLanguage

        ''' <summary>
        ''' Maske.Text has Nachkommastellen -1, so Value goes unrounded until a number mask is set.
        ''' </summary>
        Private m_Maske As Maske = Maske.Text
        Private m_Format As String
        Private m_Value As Decimal

        Public Property RoundValue As Boolean

        Public Property Maske As Maske
            Get
                Return m_Maske
            End Get
            Set(ByVal value As Maske)
                m_Maske = value
                ' Reassigning re-rounds and redraws the stored number. Rounded digits are gone
                ' from m_Value, so a later mask with more places cannot restore them.
                Me.Value = m_Value
            End Set
        End Property

        Public Property Format As String
            Get
                Return m_Format
            End Get
            Set(ByVal value As String)
                m_Format = value
                Me.Value = m_Value
            End Set
        End Property

        Public Property Value As Decimal
            Get
                Return m_Value
            End Get
            Set(ByVal value As Decimal)
                Dim stellen As Integer = Nachkommastellen(m_Maske)
                ' Decimal midpoints round to even: 2.345 under two places is kept as 2.34.
                m_Value = If(RoundValue AndAlso stellen >= 0, System.Math.Round(value, stellen), value)
                ' Lands in TextOriginal through LabelLanguage.Text, so TextSuffix follows the
                ' number.
                Text = Formatiere(m_Value, m_Maske, CultureInfo.CurrentCulture, m_Format)
            End Set
        End Property

    End Class

End Namespace
