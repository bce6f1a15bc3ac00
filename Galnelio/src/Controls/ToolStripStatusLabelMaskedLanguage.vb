Imports Galnelio.Globals.Enums

Namespace Galnelio.Controls

    ''' <summary>
    ''' A field of the status bar that shows its text through a mask: a number is shown with the
    ''' decimal places and thousands separators that the mask names, other text as it is.
    ''' </summary>
    Public Class ToolStripStatusLabelMaskedLanguage
        Inherits ToolStripStatusLabel

        Private m_Maske As Maske = Maske.Text

        Public Property Maske As Maske
            Get
                Return m_Maske
            End Get
            Set(ByVal value As Maske)
                m_Maske = value
                Text = MyBase.Text
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = Formatiere(value, m_Maske)
            End Set
        End Property

        ''' <summary>
        ''' Formats p_Text as the mask says; text that is no number, and the text masks, stay as they are.
        ''' </summary>
        Public Shared Function Formatiere(ByVal p_Text As String, ByVal p_Maske As Maske) As String
            Dim zahl As Decimal? = Maskierung.LiesZahl(p_Text, Globalization.CultureInfo.CurrentCulture)
            If Maskierung.Nachkommastellen(p_Maske) < 0 OrElse Not zahl.HasValue Then Return p_Text
            Return Maskierung.Formatiere(zahl.Value, p_Maske, Globalization.CultureInfo.CurrentCulture)
        End Function

    End Class

End Namespace
