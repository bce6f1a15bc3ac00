Namespace Galnelio.Controls

    ''' <summary>A combo box whose entries are text keys: each shows its text from the program's text table.</summary>
    Public Class ComboBoxLanguage
        Inherits ComboBox

        Public Sub New()
            FormattingEnabled = True
        End Sub

        Protected Overrides Sub OnFormat(ByVal e As ListControlConvertEventArgs)
            MyBase.OnFormat(e)
            Dim text As String = TryCast(e.Value, String)
            If text IsNot Nothing Then e.Value = Uebersetze(text, text)
        End Sub

    End Class

End Namespace
