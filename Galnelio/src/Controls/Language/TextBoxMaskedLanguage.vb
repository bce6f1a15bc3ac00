Imports System.ComponentModel
Imports System.Globalization
Imports Galnelio.Globals.Enums

Namespace Galnelio.Controls

    ''' <summary>
    ''' A text box that takes only what its mask (Maske) lets through while it is typed, and shows
    ''' a number as the mask, or a Format, says, with its Unit after it. On leaving it the number
    ''' is brought into Minimum..Maximum (CheckRange), shown rounded (RoundValue) and, with
    ''' EmptyIfZero, a zero as an empty field; with ValueRequired it cannot be left empty.
    ''' </summary>
    Public Class TextBoxMaskedLanguage
        Inherits TextBox

        Private m_Maske As Maske = Maske.Text
        Private m_TextID As String

        Public Property FormatProvider As CultureInfo = CultureInfo.CurrentCulture
        Public Property Minimum As Decimal = Decimal.MinValue
        Public Property Maximum As Decimal = Decimal.MaxValue
        Public Property CheckRange As Boolean
        Public Property PositiveOnly As Boolean
        Public Property RoundValue As Boolean = True
        Public Property EmptyIfZero As Boolean
        Public Property ValueRequired As Boolean
        Public Property Unit As String
        ''' <summary>A number format that replaces the mask's, such as "0.00"; empty for the mask's.</summary>
        Public Property Format As String

        Public Property Maske As Maske
            Get
                Return m_Maske
            End Get
            Set(ByVal value As Maske)
                m_Maske = value
                If IstZahl() AndAlso Zahl().HasValue Then Me.Value = Zahl().Value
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

        Public Property MinValue As Decimal
            Get
                Return Minimum
            End Get
            Set(ByVal value As Decimal)
                Minimum = value
            End Set
        End Property

        ''' <summary>The key of the field's tooltip in the text table.</summary>
        Public Property TextID As String
            Get
                Return m_TextID
            End Get
            Set(ByVal value As String)
                m_TextID = value
                SetzeToolTip(Me, Uebersetze(value, Nothing))
            End Set
        End Property

        Public Property DrawBorder As Boolean
            Get
                Return BorderStyle <> BorderStyle.None
            End Get
            Set(ByVal value As Boolean)
                BorderStyle = If(value, BorderStyle.Fixed3D, BorderStyle.None)
            End Set
        End Property

        ''' <summary>The number in the field; 0 where it holds none.</summary>
        Public Property Value As Decimal
            Get
                Return If(Zahl(), 0D)
            End Get
            Set(ByVal value As Decimal)
                If EmptyIfZero AndAlso value = 0D Then
                    Text = ""
                Else
                    Text = Formatiere(value, m_Maske, FormatProvider, Format) & If(String.IsNullOrEmpty(Unit), "", " " & Unit)
                End If
            End Set
        End Property

        ''' <summary>The number in the text; Nothing where there is none.</summary>
        Private Function Zahl() As Decimal?
            Return LiesZahl(OhneEinheit(Text), FormatProvider)
        End Function

        Private Function OhneEinheit(ByVal p_Text As String) As String
            Return If(String.IsNullOrEmpty(Unit), p_Text, p_Text.Replace(Unit, "").TrimEnd())
        End Function

        Private Function IstZahl() As Boolean
            Return Nachkommastellen(m_Maske) >= 0
        End Function

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not Char.IsControl(e.KeyChar) Then
                Dim neu As String = OhneEinheit(Text.Remove(SelectionStart, SelectionLength).Insert(SelectionStart, e.KeyChar))
                If Not Erlaubt(neu, m_Maske, FormatProvider) OrElse (PositiveOnly AndAlso e.KeyChar = "-"c) Then e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            If ValueRequired AndAlso Text.Trim() = "" Then
                e.Cancel = True
            ElseIf IstZahl() AndAlso Text.Trim() <> "" Then
                Dim zahl As Decimal = Value
                If CheckRange Then zahl = System.Math.Min(System.Math.Max(zahl, Minimum), Maximum)
                If RoundValue OrElse zahl <> Value Then Value = zahl
            End If
            MyBase.OnValidating(e)
        End Sub

    End Class

End Namespace
