Imports Galnelio.Controls

Namespace Galnelio

    ''' <summary>
    ''' The search of a database editor's list: a line for the text that the articles of the list
    ''' are searched for.
    ''' </summary>
    Public Class UserpartArtikelsuche
        Inherits System.Windows.Forms.UserControl

        Private ReadOnly m_Suche As New Galnelio.Controls.TextBox() With {.Name = "txtSuche", .Dock = DockStyle.Fill}

        Public Sub New()
            Controls.Add(m_Suche)
            Controls.Add(New LabelLanguage() With {.Name = "lblSuche", .TextKey = "Suche", .Text = "Suche", .Dock = DockStyle.Left, .Width = 60, .TextAlign = ContentAlignment.MiddleLeft})
        End Sub

        ''' <summary>The text that is searched for.</summary>
        Public ReadOnly Property Suchtext As String
            Get
                Return m_Suche.Text
            End Get
        End Property

    End Class

End Namespace

''' <summary>The Galnelio.UserpartArtikelsuche under the name that the PV module and offer editors use.</summary>
Public Class UserpartArtikelsuche
    Inherits Galnelio.UserpartArtikelsuche
End Class

''' <summary>The choice of the product group whose articles an editor lists.</summary>
Public Class UserpartProduktgruppenfilter
    Inherits System.Windows.Forms.UserControl

    Private ReadOnly m_Produktgruppe As New ComboBoxLanguage() With {.Name = "cmbProduktgruppe", .Dock = DockStyle.Fill, .DropDownStyle = ComboBoxStyle.DropDownList}

    Public Sub New()
        Controls.Add(m_Produktgruppe)
        Controls.Add(New LabelLanguage() With {.Name = "lblProduktgruppe", .TextKey = "Produktgruppe", .Text = "Produktgruppe", .Dock = DockStyle.Left, .Width = 90, .TextAlign = ContentAlignment.MiddleLeft})
    End Sub

End Class
