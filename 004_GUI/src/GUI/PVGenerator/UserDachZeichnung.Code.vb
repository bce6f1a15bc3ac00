Namespace GUI.PVGenerator

    Partial Public Class UserDachZeichnung

        ''' <summary>The page shows the roof drawing of 001 on its whole area.</summary>
        Public Sub New()
            Controls.Add(New Galnelio.Dachzeichnung.UserRoofComplete() With {.Dock = DockStyle.Fill})
        End Sub

    End Class

End Namespace
