Namespace GUI.PVGenerator

    Partial Public Class UserMenuDachzeichnung

        Public Sub New()
            InitializeComponent()
        End Sub

    End Class

End Namespace
