Namespace Galnelio.Controls.Menue

    ''' <summary>
    ''' A menu entry that shows the text of its TextKey from the program's text table, and its
    ''' DefaultText until such a language text replaces it.
    ''' </summary>
    Public Class ToolStripMenuItemLanguage
        Inherits System.Windows.Forms.ToolStripMenuItem

        Private m_DefaultText As String
        Private m_TextKey As String
        Private m_ToolTipTextKey As String

        Public Property DefaultText As String
            Get
                Return m_DefaultText
            End Get
            Set(ByVal value As String)
                m_DefaultText = value
                Anzeigen()
            End Set
        End Property

        ''' <summary>The key of the entry's text in the text table.</summary>
        Public Property TextKey As String
            Get
                Return m_TextKey
            End Get
            Set(ByVal value As String)
                m_TextKey = value
                Anzeigen()
            End Set
        End Property

        ''' <summary>The key of the entry's tooltip in the text table.</summary>
        Public Property ToolTipTextKey As String
            Get
                Return m_ToolTipTextKey
            End Get
            Set(ByVal value As String)
                m_ToolTipTextKey = value
                ToolTipText = Uebersetze(value, ToolTipText)
            End Set
        End Property

        Public Property ToolTipKey As String
            Get
                Return ToolTipTextKey
            End Get
            Set(ByVal value As String)
                ToolTipTextKey = value
            End Set
        End Property

        Private Sub Anzeigen()
            Text = Uebersetze(m_TextKey, If(m_DefaultText, Text))
        End Sub

    End Class

End Namespace
