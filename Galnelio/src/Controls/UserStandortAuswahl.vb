Namespace Galnelio.Controls

    ''' <summary>The place picker of the location page and the program settings.</summary>
    Public Class UserStandortAuswahl
        Inherits System.Windows.Forms.UserControl
    End Class

End Namespace
