Namespace Galnelio.Controls

    ''' <summary>
    ''' The program's menu bar: a MenuStrip that draws a border in BorderColor around itself.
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
            If m_BorderColor.IsEmpty Then Return
            Using pen As New Pen(m_BorderColor)
                e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
            End Using
        End Sub

    End Class

End Namespace
