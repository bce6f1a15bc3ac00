Namespace Galnelio.Controls

    ''' <summary>A navigation button of a page: a ButtonLanguage whose DoubleBuffered its page sets.</summary>
    Public Class ButtonNavLanguage
        Inherits ButtonLanguage

        Public Shadows Property DoubleBuffered As Boolean
            Get
                Return MyBase.DoubleBuffered
            End Get
            Set(ByVal value As Boolean)
                MyBase.DoubleBuffered = value
            End Set
        End Property

    End Class

End Namespace
