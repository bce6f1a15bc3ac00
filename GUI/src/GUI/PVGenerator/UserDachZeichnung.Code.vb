Imports Galnelio.Dachzeichnung

Namespace GUI.PVGenerator

    Partial Public Class UserDachZeichnung

        ''' <summary>The page shows the program's one roof drawing p_Dach on its whole area, under the menu p_Menu, whose entries it handles.</summary>
        Public Sub New(ByVal p_Dach As UserRoofComplete, ByVal p_Menu As UserMenuDachzeichnung)
            Dach = p_Dach
            MenuDachzeichnung = p_Menu
            p_Dach.Dock = DockStyle.Fill
            Controls.Add(p_Dach)
            verbindeModule()
            verbindeStatik()
            verbindeVerschattung()
        End Sub

        ''' <summary>The program's one roof drawing, shared with the pages of the roof and its obstacles.</summary>
        Public ReadOnly Property Dach As UserRoofComplete

        Public ReadOnly Property MenuDachzeichnung As UserMenuDachzeichnung

        ''' <summary>Joins the menu's module entries to the drawing.</summary>
        Partial Private Sub verbindeModule()
        End Sub

        ''' <summary>Joins the menu's statics entries to the drawing.</summary>
        Partial Private Sub verbindeStatik()
        End Sub

        ''' <summary>Joins the menu's shading entries to the drawing.</summary>
        Partial Private Sub verbindeVerschattung()
        End Sub

    End Class

End Namespace
