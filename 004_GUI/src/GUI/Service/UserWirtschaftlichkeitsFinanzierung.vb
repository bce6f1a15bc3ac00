Namespace GUI.Service

    Partial Public Class UserWirtschaftlichkeitsFinanzierung

        ''' <summary>The page shows the button that manages the credits of the financing.</summary>
        Public Sub New()
            buKrediteVerwalten = New Galnelio.Controls.ButtonLanguage() With {.Name = "buKrediteVerwalten", .Text = "Kredite verwalten", .Location = New Point(10, 10), .Size = New Size(140, 23)}
            Controls.Add(buKrediteVerwalten)
        End Sub

        ''' <summary>Opens the credit conditions: bank, term, interest, repayment-free years.</summary>
        Private Sub buKrediteVerwalten_Click(sender As Object, e As EventArgs) Handles buKrediteVerwalten.Click
            Using dialog As New FrmKreditkonditionen()
                dialog.ShowDialog(FindForm())
            End Using
        End Sub

    End Class

End Namespace
