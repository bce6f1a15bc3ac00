Namespace Galnelio.Controls.Diagramm

    Partial Public Class Diagramm

        ''' <summary>Draws the diagram anew, so that its captions follow the chosen language.</summary>
        Public Sub setLanguage() Implements Galnelio.Language.IControlMultiLanguage.setLanguage
            Invalidate()
        End Sub

    End Class

End Namespace
