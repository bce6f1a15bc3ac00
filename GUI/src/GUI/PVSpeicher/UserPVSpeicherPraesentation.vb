Namespace GUI.PVSpeicher

    Partial Public Class UserPVSpeicherPraesentation

        ''' <summary>
        ''' The page is built by InitializeComponent alone; nothing else runs here.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

    End Class

End Namespace
