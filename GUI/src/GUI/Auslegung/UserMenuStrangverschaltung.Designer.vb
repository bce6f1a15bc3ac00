Namespace GUI.Auslegung
Partial Class UserMenuStrangverschaltung
    Inherits Galnelio.UserControl

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserMenuStrangverschaltung))
        Me.msMenu = New Galnelio.Controls.MenuStrip
        Me.tsbDrucken = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsbVerschalten = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsbAssistent = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsbStrangbelegungAusgeben = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsicProjekt = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsicStrangverschaltung = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mtsMain = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.TsmIntern = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.TsmAuslegung = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsmGrid = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsmLine = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsmSingleString = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsmModules = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsmLoadBearingCubes = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsmLoadBearingCubeLayout = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsmString = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsmCables = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsmCable = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsmAddCable = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsmInverter = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsmAudit = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsicBeenden = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsbZusatz1 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsbZusatz2 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsbEingabe = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.tsbStrangverschaltung = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage
        Me.msMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'msMenu
        '
        Me.msMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(139, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.msMenu.BackgroundImage = CType(resources.GetObject("msMenu.BackgroundImage"), System.Drawing.Image)
        Me.msMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.msMenu.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.msMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbEingabe, Me.tsbStrangverschaltung, Me.tsbDrucken, Me.tsbVerschalten, Me.tsbAssistent, Me.tsbStrangbelegungAusgeben, Me.ToolStripSeparator1, Me.tsicProjekt, Me.tsicStrangverschaltung, Me.ToolStripSeparator2, Me.mtsMain})
        Me.msMenu.Location = New System.Drawing.Point(0, 0)
        Me.msMenu.Name = "msMenu"
        Me.msMenu.Padding = New System.Windows.Forms.Padding(2)
        Me.msMenu.ShowItemToolTips = True
        Me.msMenu.Size = New System.Drawing.Size(778, 34)
        Me.msMenu.TabIndex = 0
        '
        'tsbDrucken
        '
        Me.tsbDrucken.AutoSize = False
        Me.tsbDrucken.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDrucken.Name = "tsbDrucken"
        Me.tsbDrucken.Size = New System.Drawing.Size(32, 32)
        Me.tsbDrucken.Text = Nothing
        Me.tsbDrucken.ToolTipKey = ""
        Me.tsbDrucken.ToolTipText = ""
        '
        'tsbVerschalten
        '
        Me.tsbVerschalten.AutoSize = False
        Me.tsbVerschalten.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbVerschalten.Name = "tsbVerschalten"
        Me.tsbVerschalten.Size = New System.Drawing.Size(32, 32)
        Me.tsbVerschalten.Text = Nothing
        Me.tsbVerschalten.ToolTipKey = ""
        Me.tsbVerschalten.ToolTipText = ""
        '
        'tsbAssistent
        '
        Me.tsbAssistent.AutoSize = False
        Me.tsbAssistent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAssistent.Name = "tsbAssistent"
        Me.tsbAssistent.Size = New System.Drawing.Size(32, 32)
        Me.tsbAssistent.Text = Nothing
        Me.tsbAssistent.ToolTipKey = ""
        Me.tsbAssistent.ToolTipText = ""
        '
        'tsbStrangbelegungAusgeben
        '
        Me.tsbStrangbelegungAusgeben.AutoSize = False
        Me.tsbStrangbelegungAusgeben.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbStrangbelegungAusgeben.Name = "tsbStrangbelegungAusgeben"
        Me.tsbStrangbelegungAusgeben.Size = New System.Drawing.Size(32, 32)
        Me.tsbStrangbelegungAusgeben.Text = Nothing
        Me.tsbStrangbelegungAusgeben.ToolTipKey = ""
        Me.tsbStrangbelegungAusgeben.ToolTipText = ""
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 30)
        '
        'tsicProjekt
        '
        Me.tsicProjekt.Name = "tsicProjekt"
        Me.tsicProjekt.Size = New System.Drawing.Size(12, 30)
        Me.tsicProjekt.Text = Nothing
        Me.tsicProjekt.ToolTipKey = ""
        Me.tsicProjekt.ToolTipText = ""
        '
        'tsicStrangverschaltung
        '
        Me.tsicStrangverschaltung.Name = "tsicStrangverschaltung"
        Me.tsicStrangverschaltung.Size = New System.Drawing.Size(12, 30)
        Me.tsicStrangverschaltung.Text = Nothing
        Me.tsicStrangverschaltung.ToolTipKey = ""
        Me.tsicStrangverschaltung.ToolTipText = ""
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 30)
        '
        'mtsMain
        '
        Me.mtsMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmIntern, Me.TsmAuslegung, Me.ToolStripSeparator3, Me.tsicBeenden})
        Me.mtsMain.Name = "mtsMain"
        Me.mtsMain.Size = New System.Drawing.Size(12, 30)
        Me.mtsMain.Text = Nothing
        Me.mtsMain.ToolTipKey = ""
        Me.mtsMain.ToolTipText = ""
        '
        'TsmIntern
        '
        Me.TsmIntern.Name = "TsmIntern"
        Me.TsmIntern.Size = New System.Drawing.Size(164, 22)
        Me.TsmIntern.Tag = ""
        Me.TsmIntern.Text = ""
        Me.TsmIntern.ToolTipText = Nothing
        '
        'TsmAuslegung
        '
        Me.TsmAuslegung.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmGrid, Me.tsmLine, Me.tsmSingleString, Me.tsmModules, Me.tsmLoadBearingCubes, Me.tsmLoadBearingCubeLayout, Me.tsmString, Me.tsmCables, Me.tsmCable, Me.tsmAddCable, Me.tsmInverter, Me.tsmAudit})
        Me.TsmAuslegung.Name = "TsmAuslegung"
        Me.TsmAuslegung.Size = New System.Drawing.Size(164, 22)
        Me.TsmAuslegung.Tag = ""
        Me.TsmAuslegung.Text = ""
        Me.TsmAuslegung.ToolTipText = Nothing
        '
        'tsmGrid
        '
        Me.tsmGrid.Name = "tsmGrid"
        Me.tsmGrid.Size = New System.Drawing.Size(131, 22)
        Me.tsmGrid.Tag = ""
        Me.tsmGrid.Text = ""
        Me.tsmGrid.ToolTipText = Nothing
        '
        'tsmLine
        '
        Me.tsmLine.Name = "tsmLine"
        Me.tsmLine.Size = New System.Drawing.Size(131, 22)
        Me.tsmLine.Tag = ""
        Me.tsmLine.Text = ""
        Me.tsmLine.ToolTipText = Nothing
        '
        'tsmSingleString
        '
        Me.tsmSingleString.Name = "tsmSingleString"
        Me.tsmSingleString.Size = New System.Drawing.Size(131, 22)
        Me.tsmSingleString.Tag = ""
        Me.tsmSingleString.Text = ""
        Me.tsmSingleString.ToolTipText = Nothing
        '
        'tsmModules
        '
        Me.tsmModules.Name = "tsmModules"
        Me.tsmModules.Size = New System.Drawing.Size(131, 22)
        Me.tsmModules.Tag = ""
        Me.tsmModules.Text = ""
        Me.tsmModules.ToolTipText = Nothing
        '
        'tsmLoadBearingCubes
        '
        Me.tsmLoadBearingCubes.Name = "tsmLoadBearingCubes"
        Me.tsmLoadBearingCubes.Size = New System.Drawing.Size(131, 22)
        Me.tsmLoadBearingCubes.Tag = ""
        Me.tsmLoadBearingCubes.Text = ""
        Me.tsmLoadBearingCubes.ToolTipText = Nothing
        '
        'tsmLoadBearingCubeLayout
        '
        Me.tsmLoadBearingCubeLayout.Name = "tsmLoadBearingCubeLayout"
        Me.tsmLoadBearingCubeLayout.Size = New System.Drawing.Size(131, 22)
        Me.tsmLoadBearingCubeLayout.Tag = ""
        Me.tsmLoadBearingCubeLayout.Text = ""
        Me.tsmLoadBearingCubeLayout.ToolTipText = Nothing
        '
        'tsmString
        '
        Me.tsmString.Name = "tsmString"
        Me.tsmString.Size = New System.Drawing.Size(131, 22)
        Me.tsmString.Tag = ""
        Me.tsmString.Text = ""
        Me.tsmString.ToolTipText = Nothing
        '
        'tsmCables
        '
        Me.tsmCables.Name = "tsmCables"
        Me.tsmCables.Size = New System.Drawing.Size(131, 22)
        Me.tsmCables.Tag = ""
        Me.tsmCables.Text = ""
        Me.tsmCables.ToolTipText = Nothing
        '
        'tsmCable
        '
        Me.tsmCable.Name = "tsmCable"
        Me.tsmCable.Size = New System.Drawing.Size(131, 22)
        Me.tsmCable.Tag = ""
        Me.tsmCable.Text = ""
        Me.tsmCable.ToolTipText = Nothing
        '
        'tsmAddCable
        '
        Me.tsmAddCable.Name = "tsmAddCable"
        Me.tsmAddCable.Size = New System.Drawing.Size(131, 22)
        Me.tsmAddCable.Tag = ""
        Me.tsmAddCable.Text = ""
        Me.tsmAddCable.ToolTipText = Nothing
        '
        'tsmInverter
        '
        Me.tsmInverter.Name = "tsmInverter"
        Me.tsmInverter.Size = New System.Drawing.Size(131, 22)
        Me.tsmInverter.Tag = ""
        Me.tsmInverter.Text = ""
        Me.tsmInverter.ToolTipText = Nothing
        '
        'tsmAudit
        '
        Me.tsmAudit.Name = "tsmAudit"
        Me.tsmAudit.Size = New System.Drawing.Size(131, 22)
        Me.tsmAudit.Tag = ""
        Me.tsmAudit.Text = ""
        Me.tsmAudit.ToolTipText = Nothing
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(161, 6)
        '
        'tsicBeenden
        '
        Me.tsicBeenden.Name = "tsicBeenden"
        Me.tsicBeenden.Size = New System.Drawing.Size(164, 22)
        Me.tsicBeenden.Tag = ""
        Me.tsicBeenden.Text = ""
        Me.tsicBeenden.ToolTipText = Nothing
        '
        'tsbZusatz1
        '
        Me.tsbZusatz1.AutoSize = False
        Me.tsbZusatz1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbZusatz1.Name = "tsbZusatz1"
        Me.tsbZusatz1.Size = New System.Drawing.Size(32, 32)
        Me.tsbZusatz1.Text = Nothing
        Me.tsbZusatz1.ToolTipKey = ""
        Me.tsbZusatz1.ToolTipText = ""
        '
        'tsbZusatz2
        '
        Me.tsbZusatz2.AutoSize = False
        Me.tsbZusatz2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbZusatz2.Name = "tsbZusatz2"
        Me.tsbZusatz2.Size = New System.Drawing.Size(32, 32)
        Me.tsbZusatz2.Text = Nothing
        Me.tsbZusatz2.ToolTipKey = ""
        Me.tsbZusatz2.ToolTipText = ""
        '
        'tsbEingabe
        '
        Me.tsbEingabe.AutoSize = False
        Me.tsbEingabe.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEingabe.Name = "tsbEingabe"
        Me.tsbEingabe.Size = New System.Drawing.Size(32, 32)
        Me.tsbEingabe.Text = Nothing
        Me.tsbEingabe.ToolTipKey = ""
        Me.tsbEingabe.ToolTipText = ""
        '
        'tsbStrangverschaltung
        '
        Me.tsbStrangverschaltung.AutoSize = False
        Me.tsbStrangverschaltung.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbStrangverschaltung.Name = "tsbStrangverschaltung"
        Me.tsbStrangverschaltung.Size = New System.Drawing.Size(32, 32)
        Me.tsbStrangverschaltung.Text = Nothing
        Me.tsbStrangverschaltung.ToolTipKey = ""
        Me.tsbStrangverschaltung.ToolTipText = ""
        '
        'UserMenuStrangverschaltung
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.msMenu)
        Me.Name = "UserMenuStrangverschaltung"
        Me.Size = New System.Drawing.Size(778, 34)
        Me.msMenu.ResumeLayout(False)
        Me.msMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
