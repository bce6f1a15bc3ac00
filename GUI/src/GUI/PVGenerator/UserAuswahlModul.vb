Namespace GUI.PVGenerator

    Partial Public Class UserAuswahlModul

        Public Sub New()
            InitializeComponent()
            ' The items can only be added after InitializeComponent, since the combo box exists
            ' only from then.
            ControlComboBoxModulListe.Items.AddRange(getPVModulDatabase().ToArray())
            ' The captions are literal strings set after InitializeComponent, so they replace any
            ' text given in the designer.
            ControlTitle.Text = "PV-Modul-Auswahl"
            ControlLabelSystemList.Text = "System"
            ControlLabelModulList.Text = "PV-Modul"
            ControlButtonFilter.Text = "Filter"
            ControlButtonNav.Text = "Modulauswahl"
            ' The filter lies over the choice; its button shows and hides it.
            ControlFilter.Visible = False
        End Sub

        ''' <summary>
        ''' Toggles the filter, which the constructor leaves hidden, so the first click shows it.
        ''' </summary>
        Private Sub ControlButtonFilter_Click(sender As Object, e As EventArgs) Handles ControlButtonFilter.Click
            ControlFilter.Visible = Not ControlFilter.Visible
        End Sub

        ''' <summary>The program's one roof drawing, whose module the list chooses.</summary>
        Public Property Dach As Galnelio.Dachzeichnung.UserRoofComplete

        ''' <summary>The chosen module becomes the roof drawing's module.</summary>
        Private Sub ControlComboBoxModulListe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ControlComboBoxModulListe.SelectedIndexChanged
            ' Dach and its Dachzeichnung must be set before the user picks a module, otherwise
            ' this line throws a NullReferenceException. An item that is not a PVModul becomes
            ' Nothing through TryCast, and a cleared selection also yields Nothing.
            Dach.Dachzeichnung.PVModul = TryCast(ControlComboBoxModulListe.SelectedItem, Galnelio.Artikel.PVModul)
        End Sub

        ' The controls that InitializeComponent creates.
        Friend WithEvents ControlText As Galnelio.Controls.Label
        Friend WithEvents ControlLabelBezeichnung As Galnelio.Controls.LabelLanguage
        ''' <summary>
        ''' TxtWert1 to TxtWert9 are labels despite their prefix, and they are declared in mixed
        ''' order.
        ''' </summary>
        Friend WithEvents TxtWert2 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents TxtWert4 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents TxtWert9 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents TxtWert7 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents TxtWert5 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents TxtWert3 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents TxtWert1 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents TxtWert8 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents TxtWert6 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents ControlComboBoxModulListe As Galnelio.Controls.ComboBox
        Friend WithEvents ControlLabelModulList As Galnelio.Controls.LabelLanguage
        Friend WithEvents ControlComboBoxSystemList As Galnelio.Controls.ComboBox
        Friend WithEvents ControlPictureInfo As Galnelio.Controls.PictureBoxLanguage
        Friend WithEvents ControlLabelSystemList As Galnelio.Controls.LabelLanguage
        Friend WithEvents ControlTitle As Galnelio.Controls.LabelLanguage
        Friend WithEvents ControlButtonNav As Galnelio.Controls.ButtonNavLanguage
        Friend WithEvents ControlButtonFilter As Galnelio.Controls.ButtonNavLanguage
        Friend WithEvents ControlFilter As GUI.PVGenerator.UserFilterPVModule

        ''' <summary>Opens the module selection, with its filter and the lists of modules and systems; the module chosen there is chosen here.</summary>
        Private Sub ControlButtonNav_Click(sender As Object, e As EventArgs) Handles ControlButtonNav.Click
            ' Using disposes the modal dialog once it closes, because ShowDialog alone only hides
            ' it.
            Using dialog As New FrmAuswahlModul()
                ' The dialog gets the same item objects, so setting its SelectedItem finds the
                ' current item, and the item read back is one of this list's own items.
                dialog.ComboBox1.Items.AddRange(ControlComboBoxModulListe.Items.Cast(Of Object).ToArray())
                ' If nothing is selected here, the dialog also starts with no selection.
                dialog.ComboBox1.SelectedItem = ControlComboBoxModulListe.SelectedItem
                ' Only OK with a selection copies it back, and SelectedIndexChanged then sets the
                ' roof drawing's module only if the index actually changes. Cancel or an empty
                ' selection leaves the current module unchanged.
                If dialog.ShowDialog(FindForm()) = DialogResult.OK AndAlso dialog.ComboBox1.SelectedItem IsNot Nothing Then ControlComboBoxModulListe.SelectedItem = dialog.ComboBox1.SelectedItem
            End Using
        End Sub

    End Class

End Namespace
