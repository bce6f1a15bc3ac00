Namespace Galnelio.Controls

    ''' <summary>The PanelWithPictureBox of a page in the chosen language, such as a load zone map of one country.</summary>
    Public Class PanelWithPictureBoxLanguage
        Inherits PanelWithPictureBox
    End Class

End Namespace
