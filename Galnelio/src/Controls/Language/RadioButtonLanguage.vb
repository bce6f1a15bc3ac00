Namespace Galnelio.Controls

    ''' <summary>The RadioButton.RadioButtonLanguage under the name that some pages use.</summary>
    Public Class RadioButtonLanguage
        Inherits Galnelio.Controls.RadioButton.RadioButtonLanguage
    End Class

End Namespace
