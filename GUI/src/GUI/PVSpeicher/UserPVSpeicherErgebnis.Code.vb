Namespace GUI.PVSpeicher

    Partial Public Class UserPVSpeicherErgebnis

        ''' <summary>
        ''' The page's controls come from InitializeComponent; this constructor adds nothing.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

    End Class

End Namespace
