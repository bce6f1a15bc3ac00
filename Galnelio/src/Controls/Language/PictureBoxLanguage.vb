Namespace Galnelio.Controls

    ''' <summary>A picture, such as an info sign, whose tooltip is the text of its TextKey from the program's text table.</summary>
    Public Class PictureBoxLanguage
        Inherits System.Windows.Forms.PictureBox

        Private m_TextKey As String

        Public Property TextKey As String
            Get
                Return m_TextKey
            End Get
            Set(ByVal value As String)
                m_TextKey = value
                SetzeToolTip(Me, Uebersetze(value, Nothing))
            End Set
        End Property

        Public Property LanguageKey As String
            Get
                Return TextKey
            End Get
            Set(ByVal value As String)
                TextKey = value
            End Set
        End Property

    End Class

End Namespace
