Namespace GUI.Auslegung

    Partial Public Class UserMenuStrangverschaltung

        ''' <summary>
        ''' Only InitializeComponent runs here; tsmCable_Click is attached through Handles once
        ''' InitializeComponent assigns tsmCable.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

        ' The controls that InitializeComponent creates.
        Friend WithEvents msMenu As Galnelio.Controls.MenuStrip
        ''' <summary>
        ''' Being WithEvents, assigning a menu item field moves its Handles-bound handlers, so
        ''' tsmCable_Click follows whatever item the tsmCable field holds.
        ''' </summary>
        Friend WithEvents tsbDrucken As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents tsbVerschalten As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents tsbAssistent As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents tsbStrangbelegungAusgeben As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        ''' <summary>
        ''' The three separators are plain Windows Forms items, not language items like the rest.
        ''' </summary>
        Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents tsicProjekt As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents tsicStrangverschaltung As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents mtsMain As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents TsmIntern As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents TsmAuslegung As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents tsmGrid As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents tsmLine As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents tsmSingleString As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents tsmModules As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents tsmLoadBearingCubes As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents tsmLoadBearingCubeLayout As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents tsmString As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents tsmCables As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        ''' <summary>
        ''' tsmCable is the only item with a handler in this class, and the others are declared
        ''' without one.
        ''' </summary>
        Friend WithEvents tsmCable As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents tsmAddCable As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents tsmInverter As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents tsmAudit As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents tsicBeenden As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents tsbZusatz1 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents tsbZusatz2 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents tsbEingabe As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Friend WithEvents tsbStrangverschaltung As Galnelio.Controls.Menue.ToolStripMenuItemLanguage

        ''' <summary>The cable entry of the string wiring opens the cabling of the design.</summary>
        Private Sub tsmCable_Click(sender As Object, e As EventArgs) Handles tsmCable.Click
            ' Using disposes the dialog after ShowDialog returns, because a form shown modally is
            ' hidden, not disposed, when it closes.
            Using dialog As New FrmVerkabelung()
                ' FindForm gives the form holding this menu as owner, so the dialog stays in front
                ' of it and blocks it until closed. If the control sits on no form, FindForm
                ' returns Nothing and the dialog has no owner. The dialog's result is not used.
                dialog.ShowDialog(FindForm())
            End Using
        End Sub

    End Class

End Namespace
