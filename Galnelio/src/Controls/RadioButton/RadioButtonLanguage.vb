Namespace Galnelio.Controls.RadioButton

    ''' <summary>
    ''' A radio button that shows the text of its TextKey (or TextId) from the program's text
    ''' table, and its own text where the table has none.
    ''' </summary>
    Public Class RadioButtonLanguage
        Inherits RadioButton

        Private m_TextKey As String
        Private m_TextOriginal As String

        Public Property TextKey As String
            Get
                Return m_TextKey
            End Get
            Set(ByVal value As String)
                m_TextKey = value
                MyBase.Text = Uebersetze(m_TextKey, m_TextOriginal)
            End Set
        End Property

        ''' <summary>The text key as a number; 0 is none.</summary>
        Public Property TextId As Integer
            Get
                Return CInt(Val(m_TextKey))
            End Get
            Set(ByVal value As Integer)
                If value <> 0 Then TextKey = CStr(value)
            End Set
        End Property

        ''' <summary>The name under which the text is imported into the text table.</summary>
        Public Property ImportName As String

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                m_TextOriginal = value
                TextKey = m_TextKey
            End Set
        End Property

    End Class

End Namespace
