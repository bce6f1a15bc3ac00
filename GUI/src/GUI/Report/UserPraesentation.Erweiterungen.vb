Namespace GUI.Report

    Partial Public Class UserPraesentation

        ''' <summary>The page shows the button that adds pictures and text to the printout.</summary>
        Public Sub New()
            buErweiterungen = New Galnelio.Controls.ButtonLanguage() With {.Name = "buErweiterungen", .Text = "Erweiterungen", .Location = New Point(10, 10), .Size = New Size(140, 23)}
            Controls.Add(buErweiterungen)
        End Sub

        ''' <summary>Opens the print extension: the further pictures with their captions and a free text.</summary>
        Private Sub buErweiterungen_Click(sender As Object, e As EventArgs) Handles buErweiterungen.Click
            Using dialog As New FrmAusdruckErweiterung()
                dialog.ShowDialog(FindForm())
            End Using
        End Sub

    End Class

End Namespace
