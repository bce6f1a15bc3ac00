Namespace Galnelio.Controls

    ''' <summary>A number field with up and down arrows.</summary>
    Public Class Spinner
        Inherits System.Windows.Forms.NumericUpDown

        ''' <summary>The storage filter gives its spinners a transparent back colour: they keep a window's colour then.</summary>
        Public Shadows Property BackColor As Color
            Get
                Return MyBase.BackColor
            End Get
            Set(ByVal value As Color)
                MyBase.BackColor = If(value.A < 255, SystemColors.Window, value)
            End Set
        End Property

    End Class

End Namespace
