Namespace Galnelio.Controls.RadioButton

    ''' <summary>A radio button shown as a picture, such as a roof shape, that stays pressed while it is chosen.</summary>
    Public Class RadioButtonPicture
        Inherits RadioButton

        Public Sub New()
            Appearance = Appearance.Button
            ImageAlign = ContentAlignment.MiddleCenter
        End Sub

    End Class

End Namespace
