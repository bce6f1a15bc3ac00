Partial Public Class UserGestellsystemMiveTro

    ''' <summary>
    ''' Creates the panel's controls through InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
