Namespace Galnelio.Controls.Navigation

    ''' <summary>The wizard bar that steps through the pages of the main window.</summary>
    Public Class UserNavWizard
        Inherits DesignUserControl
    End Class

End Namespace
