Namespace Galnelio.Controls

    ''' <summary>
    ''' The base of the main window's navigation controls. With DesignAktiv it draws its design,
    ''' the BackgroundImage, and HoverImage instead while the mouse is over it; without, only its
    ''' BackColor.
    ''' </summary>
    Public Class DesignUserControl
        Inherits System.Windows.Forms.UserControl

        Private m_DesignAktiv As Boolean = True
        Private m_HoverImage As Image
        Private m_MouseOver As Boolean

        Public Property DesignAktiv As Boolean
            Get
                Return m_DesignAktiv
            End Get
            Set(ByVal value As Boolean)
                m_DesignAktiv = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The image shown while the mouse is over the control.</summary>
        Public Property HoverImage As Image
            Get
                Return m_HoverImage
            End Get
            Set(ByVal value As Image)
                m_HoverImage = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The image that the control shows now.</summary>
        Protected Overridable Function AktuellesBild() As Image
            If m_MouseOver AndAlso m_HoverImage IsNot Nothing Then Return m_HoverImage
            Return BackgroundImage
        End Function

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            If Not m_DesignAktiv Then e.Graphics.Clear(BackColor) : Return
            Dim bild As Image = AktuellesBild()
            If bild Is BackgroundImage Then MyBase.OnPaintBackground(e) : Return
            e.Graphics.Clear(BackColor)
            If bild IsNot Nothing Then e.Graphics.DrawImage(bild, ClientRectangle)
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            m_MouseOver = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            m_MouseOver = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

    End Class

End Namespace
