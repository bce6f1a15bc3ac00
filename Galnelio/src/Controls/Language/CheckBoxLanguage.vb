Namespace Galnelio.Controls

    ''' <summary>
    ''' A check box that shows the text of its TextKey from the program's text table, and its own
    ''' text where the table has none; ForeColorChecked colours its text while it is checked.
    ''' </summary>
    Public Class CheckBoxLanguage
        Inherits System.Windows.Forms.CheckBox

        ''' <summary>
        ''' Key and original text are both kept so Anzeigen can rebuild the shown text whatever
        ''' order they are set in.
        ''' </summary>
        Private m_TextKey As String
        Private m_TextOriginal As String
        Private m_Translate As Boolean = True
        ''' <summary>
        ''' Both colours start Empty and are handed to Umfaerben together with Checked.
        ''' </summary>
        Private m_ForeColorChecked As Color = Color.Empty
        Private m_ForeColor As Color = Color.Empty

        Public Property TextKey As String
            Get
                Return m_TextKey
            End Get
            Set(ByVal value As String)
                m_TextKey = value
                Anzeigen()
            End Set
        End Property

        ''' <summary>
        ''' TextID, StringID and Language are other names for TextKey.
        ''' </summary>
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

        Public Property Language As String
            Get
                Return TextKey
            End Get
            Set(ByVal value As String)
                TextKey = value
            End Set
        End Property

        ''' <summary>
        ''' _Text and FullString return the text as set and ignore Nothing, so neither can clear it.
        ''' </summary>
        Public Property _Text As String
            Get
                Return m_TextOriginal
            End Get
            Set(ByVal value As String)
                If value IsNot Nothing Then Text = value
            End Set
        End Property

        Public Property FullString As String
            Get
                Return m_TextOriginal
            End Get
            Set(ByVal value As String)
                If value IsNot Nothing Then Text = value
            End Set
        End Property

        Public Property Translate As Boolean
            Get
                Return m_Translate
            End Get
            Set(ByVal value As Boolean)
                m_Translate = value
                Anzeigen()
            End Set
        End Property

        ''' <summary>The colour of the text while the box is checked.</summary>
        Public Property ForeColorChecked As Color
            Get
                Return m_ForeColorChecked
            End Get
            Set(ByVal value As Color)
                ' Applied at once, so a box that is already checked takes the new colour without
                ' waiting for a check change.
                m_ForeColorChecked = value
                Faerben()
            End Set
        End Property

        ''' <summary>
        ''' Reading gives the shown text; writing stores the original and lets Anzeigen pick what is
        ''' shown.
        ''' </summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                m_TextOriginal = value
                Anzeigen()
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            ' The colour is set before the base raises CheckedChanged, so handlers already see the
            ' new colour.
            Faerben()
            MyBase.OnCheckedChanged(e)
        End Sub

        Private Sub Faerben()
            Umfaerben(Me, m_ForeColor, m_ForeColorChecked, Checked)
        End Sub

        Private Sub Anzeigen()
            ' Writes MyBase.Text so the Text override, which would replace the stored original, is
            ' bypassed.
            MyBase.Text = Uebersetze(m_TextKey, m_TextOriginal, m_Translate)
        End Sub

    End Class

End Namespace
