Partial Public Class FrmInternetUpdate

    ''' <summary>
    ''' Only runs InitializeComponent; the form sets nothing else when it is constructed.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
