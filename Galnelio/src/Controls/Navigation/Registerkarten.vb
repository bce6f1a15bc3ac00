Namespace Galnelio.Controls.Navigation

    ''' <summary>
    ''' A row of tabs (Registerkarten): each tab shows its text in TextColor, the chosen tab in
    ''' SelectedFont.
    ''' </summary>
    Public Class Registerkarten
        Inherits System.Windows.Forms.TabControl

        Private m_SelectedFont As Font
        Private m_TextColor As Color = Color.Empty

        Public Sub New()
            DrawMode = TabDrawMode.OwnerDrawFixed
        End Sub

        ''' <summary>The font of the chosen tab; Nothing is the control's own font, in bold.</summary>
        Public Property SelectedFont As Font
            Get
                Return m_SelectedFont
            End Get
            Set(ByVal value As Font)
                m_SelectedFont = value
                Invalidate()
            End Set
        End Property

        Public Property TextColor As Color
            Get
                Return m_TextColor
            End Get
            Set(ByVal value As Color)
                m_TextColor = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            Dim gewaehlt As Boolean = e.Index = SelectedIndex
            Dim schrift As Font = If(gewaehlt, If(m_SelectedFont, New Font(Font, FontStyle.Bold)), Font)
            TextRenderer.DrawText(e.Graphics, TabPages(e.Index).Text, schrift, e.Bounds, If(m_TextColor.IsEmpty, ForeColor, m_TextColor), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            If schrift IsNot Font AndAlso schrift IsNot m_SelectedFont Then schrift.Dispose()
            MyBase.OnDrawItem(e)
        End Sub

    End Class

End Namespace
