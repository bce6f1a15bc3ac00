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
            ZeichneRahmen(e.Graphics, Me, m_BorderColor)
        End Sub

    End Class

End Namespace
