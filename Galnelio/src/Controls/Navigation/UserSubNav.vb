Namespace Galnelio.Controls.Navigation

    ''' <summary>
    ''' The sub-navigation bar of the main window. While it holds the focus it shows SelectedImage.
    ''' </summary>
    Public Class UserSubNav
        Inherits DesignUserControl

        Private m_SelectedImage As Image

        ''' <summary>
        ''' Nothing keeps the base class's image even while the control holds the focus.
        ''' </summary>
        Public Property SelectedImage As Image
            Get
                Return m_SelectedImage
            End Get
            Set(ByVal value As Image)
                m_SelectedImage = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Function AktuellesBild() As Image
            ' ContainsFocus is also true when a child control holds the focus, so the image
            ' changes for focus anywhere inside the bar.
            If ContainsFocus AndAlso m_SelectedImage IsNot Nothing Then Return m_SelectedImage
            Return MyBase.AktuellesBild()
        End Function

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            ' Repainting on entering and on leaving makes AktuellesBild be asked again, so the
            ' image switches with the focus.
            Invalidate()
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            Invalidate()
            MyBase.OnLeave(e)
        End Sub

    End Class

End Namespace
