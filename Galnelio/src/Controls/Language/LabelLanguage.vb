Namespace Galnelio.Controls

    ''' <summary>
    ''' A label that shows the text of its TextKey from the program's text table, and its own text
    ''' (TextOriginal) where the table has none.
    ''' </summary>
    Public Class LabelLanguage
        Inherits System.Windows.Forms.Label

        Private m_TextKey As String
        Private m_TextOriginal As String
        Private m_TextSuffix As String
        Private m_Translate As Boolean = True

        ''' <summary>The key of the label's text in the text table.</summary>
        Public Property TextKey As String
            Get
                Return m_TextKey
            End Get
            Set(ByVal value As String)
                m_TextKey = value
                Anzeigen()
            End Set
        End Property

        Public Property TextID As String
            Get
                Return TextKey
            End Get
            Set(ByVal value As String)
                TextKey = value
            End Set
        End Property

        Public Property StringID As String
            Get
                Return TextKey
            End Get
            Set(ByVal value As String)
                TextKey = value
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

        Public Property TextLanguageKey As String
            Get
                Return TextKey
            End Get
            Set(ByVal value As String)
                TextKey = value
            End Set
        End Property

        Public Property Language As String
            Get
                Return TextKey
            End Get
            Set(ByVal value As String)
                TextKey = value
            End Set
        End Property

        ''' <summary>The text shown where the text table has none for the key.</summary>
        Public Property TextOriginal As String
            Get
                Return m_TextOriginal
            End Get
            Set(ByVal value As String)
                m_TextOriginal = value
                Anzeigen()
            End Set
        End Property

        Public Property _Text As String
            Get
                Return TextOriginal
            End Get
            Set(ByVal value As String)
                If value IsNot Nothing Then TextOriginal = value
            End Set
        End Property

        Public Property FullString As String
            Get
                Return TextOriginal
            End Get
            Set(ByVal value As String)
                If value IsNot Nothing Then TextOriginal = value
            End Set
        End Property

        ''' <summary>Whether the text is looked up in the text table.</summary>
        Public Property Translate As Boolean
            Get
                Return m_Translate
            End Get
            Set(ByVal value As Boolean)
                m_Translate = value
                Anzeigen()
            End Set
        End Property

        Public Property UseLanguage As Boolean
            Get
                Return Translate
            End Get
            Set(ByVal value As Boolean)
                Translate = value
            End Set
        End Property

        ''' <summary>Text put after the label's text, such as a colon.</summary>
        Public Property TextSuffix As String
            Get
                Return m_TextSuffix
            End Get
            Set(ByVal value As String)
                m_TextSuffix = value
                Anzeigen()
            End Set
        End Property

        ''' <summary>Whether a long text breaks into lines within the label's width.</summary>
        Public Property TextLineBreak As Boolean
            Get
                Return Not AutoSize
            End Get
            Set(ByVal value As Boolean)
                AutoSize = Not value
            End Set
        End Property

        ''' <summary>The name under which the label's text is imported into the text table.</summary>
        Public Property ImportName As String

        Public Property ToolTipText As String
            Get
                Return HoleToolTip(Me)
            End Get
            Set(ByVal value As String)
                SetzeToolTip(Me, value)
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                TextOriginal = value
            End Set
        End Property

        Private Sub Anzeigen()
            MyBase.Text = Uebersetze(m_TextKey, m_TextOriginal, m_Translate) & m_TextSuffix
        End Sub

    End Class

End Namespace
