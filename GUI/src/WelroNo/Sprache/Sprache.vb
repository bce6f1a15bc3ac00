Namespace WelroNo.Sprache

    ''' <summary>
    ''' The program's text table (Galnelio.Sprache.Sprache) under the name the WelroNo files use.
    ''' </summary>
    Public Module Sprache
        Public Function getText(ByVal p_TextKey As String) As String
            Return Galnelio.Sprache.Sprache.getText(p_TextKey)
        End Function
    End Module

End Namespace
