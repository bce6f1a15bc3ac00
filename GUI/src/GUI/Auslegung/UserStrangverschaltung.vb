Namespace GUI.Auslegung

    Partial Public Class UserStrangverschaltung

        ''' <summary>
        ''' Only InitializeComponent runs here, and this class adds nothing else.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

    End Class

End Namespace
