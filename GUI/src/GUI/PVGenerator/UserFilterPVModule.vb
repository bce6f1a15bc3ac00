Namespace GUI.PVGenerator

    Partial Public Class UserFilterPVModule

        ''' <summary>
        ''' Runs only InitializeComponent; the control adds no further setup here.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

    End Class

End Namespace
