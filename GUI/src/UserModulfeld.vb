Partial Public Class UserModulfeld

    ''' <summary>
    ''' Builds the designer's controls before anything else uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
