Namespace Galnelio.Forms

    Partial Public Class FrmAnwenderdaten

        ''' <summary>
        ''' Builds the instance's designer-defined components through InitializeComponent as soon as
        ''' it is created.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

    End Class

End Namespace
