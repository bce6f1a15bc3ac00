Namespace Galnelio.Controls

    ''' <summary>The program's panel.</summary>
    Public Class Panel
        Inherits System.Windows.Forms.Panel

        ''' <summary>The user data dialog sets it on its details panel from outside.</summary>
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
