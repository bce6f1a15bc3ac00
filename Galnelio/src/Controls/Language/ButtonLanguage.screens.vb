Namespace Galnelio.Controls

    Partial Public Class ButtonLanguage

        ''' <summary>The name of the font family that the button's text is written in.</summary>
        Public Property FontFamily As String
            Get
                Return Font.FontFamily.Name
            End Get
            Set(ByVal value As String)
                Font = New Font(value, Font.Size, Font.Style)
            End Set
        End Property

    End Class

End Namespace
