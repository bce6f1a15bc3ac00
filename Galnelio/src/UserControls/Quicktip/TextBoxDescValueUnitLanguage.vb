Namespace Galnelio.UserControls.Quicktip

    ''' <summary>The Galnelio.Controls.TextBoxDescValueUnitLanguage under the name that the generator and obstacle pages use.</summary>
    Public Class TextBoxDescValueUnitLanguage
        Inherits Galnelio.Controls.TextBoxDescValueUnitLanguage
    End Class

End Namespace
