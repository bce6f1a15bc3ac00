Namespace Galnelio.Controls.Menue

    ''' <summary>A menu entry whose DefaultText is shown until a language text replaces it.</summary>
    Public Class ToolStripMenuItemLanguage
        Inherits System.Windows.Forms.ToolStripMenuItem

        Private m_DefaultText As String

        Public Property DefaultText As String
            Get
                Return m_DefaultText
            End Get
            Set(ByVal value As String)
                m_DefaultText = value
                Text = value
            End Set
        End Property

    End Class

End Namespace
