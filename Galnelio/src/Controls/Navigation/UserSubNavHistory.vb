Namespace Galnelio.Controls.Navigation

    ''' <summary>The history of the main window's navigation, back and forward.</summary>
    Public Class UserSubNavHistory
        Inherits DesignUserControl
    End Class

End Namespace
