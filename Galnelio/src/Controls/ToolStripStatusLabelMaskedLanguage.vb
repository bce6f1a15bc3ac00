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
            Dim format As String
            Select Case p_Maske
                Case Maske.ZahlNachStellen1 : format = "F1"
                Case Maske.ZahlNachStellen2 : format = "F2"
                Case Maske.ZahlNachStellen3 : format = "F3"
                Case Maske.ZahlNachStellen4 : format = "F4"
                Case Maske.ZahlNachStellen6 : format = "F6"
                Case Maske.ZahlNachStellen1MitTausendertrennzeichen : format = "N1"
                Case Maske.ZahlNachStellen2MitTausendertrennzeichen : format = "N2"
                Case Maske.ZahlNachStellen3MitTausendertrennzeichen : format = "N3"
                Case Maske.ZahlNachStellen6MitTausendertrennzeichen : format = "N6"
                Case Maske.ZahlOhneNachkommaStellen : format = "F0"
                Case Maske.ZahlOhneNachkommaStellenMitTausendertrennzeichen : format = "N0"
                Case Maske.ZahlMitNoetigenAberMaximal8NachStellenGetrimmt : format = "0.########"
                Case Else : Return p_Text
            End Select
            Dim zahl As Decimal
            If Not Decimal.TryParse(p_Text, zahl) Then Return p_Text
            Return zahl.ToString(format)
        End Function

    End Class

End Namespace
