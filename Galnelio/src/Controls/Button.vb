Namespace Galnelio.Controls

    ''' <summary>The program's button.</summary>
    Public Class Button
        Inherits System.Windows.Forms.Button

        ''' <summary>
        ''' Mono sets a button's text 4 px inside its padding on each side and leaves out a line that
        ''' doesn't fit there whole, so the designers' 18 and 20 px buttons showed none: the padding
        ''' gives 2 px of that back above and below, which leaves the text inside the 2 px border.
        ''' </summary>
        Protected Overrides ReadOnly Property DefaultPadding As Padding
            Get
                Return New Padding(0, -2, 0, -2)
            End Get
        End Property

    End Class

End Namespace
