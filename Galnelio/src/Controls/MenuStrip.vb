Namespace Galnelio.Controls

    ''' <summary>
    ''' The program's menu bar: a MenuStrip that draws a border in BorderColor around itself.
    ''' A bar that holds top menus draws them on one dark background, for their white text.
    ''' </summary>
    Public Class MenuStrip
        Inherits System.Windows.Forms.MenuStrip

        Private m_BorderColor As Color = Color.Empty

        ''' <summary>The colour of the border line; Color.Empty draws none.</summary>
        Public Property BorderColor As Color
            Get
                Return m_BorderColor
            End Get
            Set(ByVal value As Color)
                m_BorderColor = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            ZeichneRahmen(e.Graphics, Me, m_BorderColor)
        End Sub

        Protected Overrides Sub OnItemAdded(ByVal e As ToolStripItemEventArgs)
            MyBase.OnItemAdded(e)
            If TypeOf e.Item Is Menue.ToolStripTopMenuItemLanguage AndAlso Not TypeOf Renderer Is TopMenuRenderer Then Renderer = New TopMenuRenderer()
        End Sub

        ''' <summary>Draws the bar and its top menus dark, the open or pointed-at top menu a little lighter.</summary>
        Private Class TopMenuRenderer
            Inherits ToolStripProfessionalRenderer

            Private Shared ReadOnly Dunkel As Color = Color.FromArgb(64, 64, 64)
            Private Shared ReadOnly DunkelGewaehlt As Color = Color.FromArgb(100, 100, 100)

            Protected Overrides Sub OnRenderToolStripBackground(ByVal e As ToolStripRenderEventArgs)
                If TypeOf e.ToolStrip Is MenuStrip Then
                    e.Graphics.Clear(Dunkel)
                Else
                    MyBase.OnRenderToolStripBackground(e)
                End If
            End Sub

            Protected Overrides Sub OnRenderMenuItemBackground(ByVal e As ToolStripItemRenderEventArgs)
                If TypeOf e.Item Is Menue.ToolStripTopMenuItemLanguage Then
                    Using pinsel As New SolidBrush(If(e.Item.Selected OrElse e.Item.Pressed, DunkelGewaehlt, Dunkel))
                        e.Graphics.FillRectangle(pinsel, New Rectangle(Point.Empty, e.Item.Size))
                    End Using
                Else
                    MyBase.OnRenderMenuItemBackground(e)
                End If
            End Sub

        End Class

    End Class

End Namespace
