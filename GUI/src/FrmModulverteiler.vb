Partial Public Class FrmModulverteiler

    ''' <summary>
    ''' InitializeComponent builds the controls, so nothing may touch them before it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
