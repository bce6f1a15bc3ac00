Namespace GUI.Warenkorb

    Partial Public Class UserPreiskalkulation_WelroNo

        ''' <summary>
        ''' Builds the designer-defined components through InitializeComponent whenever a new
        ''' instance is created.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

    End Class

End Namespace
