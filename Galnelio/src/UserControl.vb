Namespace Galnelio

    ''' <summary>The base of every page of the program; it disposes of the components that its page's designer creates.</summary>
    Public Class UserControl
        Inherits System.Windows.Forms.UserControl

        Protected components As System.ComponentModel.IContainer

        ''' <summary>A page's own page sets this from outside.</summary>
        Public Shadows Property DoubleBuffered As Boolean
            Get
                Return MyBase.DoubleBuffered
            End Get
            Set(ByVal value As Boolean)
                MyBase.DoubleBuffered = value
            End Set
        End Property

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
