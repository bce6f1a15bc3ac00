Namespace Galnelio.Controls.Navigation

    ''' <summary>
    ''' The navigation frame of the main window. It joins the container that it is created with,
    ''' so it is disposed with its form's components.
    ''' </summary>
    Public Class UserMainFrame
        Inherits DesignUserControl

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

    End Class

End Namespace
