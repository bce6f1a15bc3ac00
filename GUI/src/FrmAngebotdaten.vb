Partial Public Class FrmAngebotdaten
    Inherits FrmBase

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAngebotdaten))
        Me.lvArtikel = New Galnelio.Controls.ListView
        Me.tbBeschreibung = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.cbxAuswahl = New Galnelio.Controls.ComboBoxLanguage
        Me.lblAuswahl = New Galnelio.Controls.LabelLanguage
        Me.tbPreis = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.btnHinzufuegen = New Galnelio.Controls.ButtonLanguage
        Me.ucProduktgruppenfilter = New UserpartProduktgruppenfilter
        Me.btnEntfernen = New Galnelio.Controls.ButtonLanguage
        Me.ucArtikelsuche = New UserpartArtikelsuche
        Me.pnlTrennlinie = New System.Windows.Forms.Panel
        Me.lblInfo = New Galnelio.Controls.LabelLanguage
        Me.btnDetails = New Galnelio.Controls.ButtonLanguage
        Me.SuspendLayout()
        'btnOK
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.Location = New System.Drawing.Point(627, 390)
        'btnAbbrechen
        Me.btnAbbrechen.Image = CType(resources.GetObject("btnAbbrechen.Image"), System.Drawing.Image)
        Me.btnAbbrechen.Location = New System.Drawing.Point(738, 375)
        'btnHilfe
        Me.btnHilfe.Image = CType(resources.GetObject("btnHilfe.Image"), System.Drawing.Image)
        Me.btnHilfe.Location = New System.Drawing.Point(738, 360)
        'lvArtikel
        Me.lvArtikel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvArtikel.BackColor = System.Drawing.Color.FromArgb(241, 242, 236)
        Me.lvArtikel.BackColor = System.Drawing.Color.FromArgb(241, 242, 236)
        Me.lvArtikel.Font = New System.Drawing.Font("", 9.0!)
        Me.lvArtikel.ForeColor = System.Drawing.Color.FromArgb(71, 71, 71)
        Me.lvArtikel.Location = New System.Drawing.Point(13, 70)
        Me.lvArtikel.Name = "lvArtikel"
        Me.lvArtikel.RowHeight = 16
        Me.lvArtikel.Size = New System.Drawing.Size(828, 229)
        Me.lvArtikel.ShowGroups = False
        Me.lvArtikel.TabIndex = 0
        Me.lvArtikel.UseCompatibleStateImageBehavior = False
        Me.lvArtikel.View = System.Windows.Forms.View.Details
        'tbBeschreibung
        Me.tbBeschreibung.ActualHeight = 23
        Me.tbBeschreibung.AllowDrop = True
        Me.tbBeschreibung.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbBeschreibung.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.tbBeschreibung.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.tbBeschreibung.Font = New System.Drawing.Font("", 9.0!)
        Me.tbBeschreibung.ForeColor = System.Drawing.Color.FromArgb(71, 71, 71)
        Me.tbBeschreibung.InputBackColor = System.Drawing.Color.White
        Me.tbBeschreibung.Location = New System.Drawing.Point(378, 350)
        Me.tbBeschreibung.Name = "tbBeschreibung"
        Me.tbBeschreibung.SelectAllOnFocus = True
        Me.tbBeschreibung.PasswordChar = ChrW(0)
        Me.tbBeschreibung.Size = New System.Drawing.Size(260, 23)
        Me.tbBeschreibung.TabIndex = 6
        Me.tbBeschreibung.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.tbBeschreibung.Text = Nothing
        Me.tbBeschreibung.DescriptionText = ""
        Me.tbBeschreibung.UnitText = ""
        Me.tbBeschreibung.ValueText = ""
        Me.tbBeschreibung.DescriptionWidth = 150
        Me.tbBeschreibung.UnitWidth = 0
        'cbxAuswahl
        Me.cbxAuswahl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbxAuswahl.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.cbxAuswahl.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.cbxAuswahl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxAuswahl.Font = New System.Drawing.Font("", 9.0!)
        Me.cbxAuswahl.ForeColor = System.Drawing.Color.White
        Me.cbxAuswahl.FormattingEnabled = True
        Me.cbxAuswahl.Location = New System.Drawing.Point(183, 346)
        Me.cbxAuswahl.Name = "cbxAuswahl"
        Me.cbxAuswahl.Size = New System.Drawing.Size(189, 22)
        Me.cbxAuswahl.TabIndex = 8
        'lblAuswahl
        Me.lblAuswahl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAuswahl.AutoSize = True
        Me.lblAuswahl.BackColor = System.Drawing.Color.Transparent
        Me.lblAuswahl.Font = New System.Drawing.Font("", 9.0!)
        Me.lblAuswahl.ForeColor = System.Drawing.Color.FromArgb(71, 71, 71)
        Me.lblAuswahl.ForeColor = System.Drawing.Color.FromArgb(71, 71, 71)
        Me.lblAuswahl.Location = New System.Drawing.Point(22, 354)
        Me.lblAuswahl.Name = "lblAuswahl"
        Me.lblAuswahl.Size = New System.Drawing.Size(133, 14)
        Me.lblAuswahl.TabIndex = 9
        Me.lblAuswahl.Text = ""
        Me.lblAuswahl.TextKey = ""
        'tbPreis
        Me.tbPreis.ActualHeight = 23
        Me.tbPreis.AllowDrop = True
        Me.tbPreis.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPreis.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.tbPreis.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.tbPreis.Font = New System.Drawing.Font("", 9.0!)
        Me.tbPreis.ForeColor = System.Drawing.Color.FromArgb(71, 71, 71)
        Me.tbPreis.InputBackColor = System.Drawing.Color.White
        Me.tbPreis.Location = New System.Drawing.Point(378, 315)
        Me.tbPreis.Name = "tbPreis"
        Me.tbPreis.SelectAllOnFocus = True
        Me.tbPreis.PasswordChar = ChrW(0)
        Me.tbPreis.Size = New System.Drawing.Size(290, 23)
        Me.tbPreis.TabIndex = 7
        Me.tbPreis.Text = ""
        Me.tbPreis.DescriptionText = ""
        Me.tbPreis.UnitText = ""
        Me.tbPreis.ValueText = ""
        Me.tbPreis.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.tbPreis.DescriptionWidth = 150
        Me.tbPreis.UnitWidth = 30
        'btnHinzufuegen
        Me.btnHinzufuegen.AllowDrop = True
        Me.btnHinzufuegen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHinzufuegen.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnHinzufuegen.Image = CType(resources.GetObject("btnHinzufuegen.Image"), System.Drawing.Image)
        Me.btnHinzufuegen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHinzufuegen.UseVisualStyleBackColor = False
        Me.btnHinzufuegen.ForeColor = System.Drawing.Color.White
        Me.btnHinzufuegen.Location = New System.Drawing.Point(659, 315)
        Me.btnHinzufuegen.Name = "btnHinzufuegen"
        Me.btnHinzufuegen.ResourceKey = Nothing
        Me.btnHinzufuegen.ResourceGroup = Nothing
        Me.btnHinzufuegen.ResourceToolTip = Nothing
        Me.btnHinzufuegen.Size = New System.Drawing.Size(184, 23)
        Me.btnHinzufuegen.TabIndex = 10
        Me.btnHinzufuegen.Text = ""
        'ucProduktgruppenfilter
        Me.ucProduktgruppenfilter.AllowDrop = True
        Me.ucProduktgruppenfilter.Location = New System.Drawing.Point(22, 33)
        Me.ucProduktgruppenfilter.Name = "ucProduktgruppenfilter"
        Me.ucProduktgruppenfilter.Size = New System.Drawing.Size(330, 28)
        Me.ucProduktgruppenfilter.TabIndex = 12
        Me.ucProduktgruppenfilter.Text = Nothing
        'btnEntfernen
        Me.btnEntfernen.AllowDrop = True
        Me.btnEntfernen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEntfernen.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnEntfernen.Image = CType(resources.GetObject("btnEntfernen.Image"), System.Drawing.Image)
        Me.btnEntfernen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEntfernen.UseVisualStyleBackColor = False
        Me.btnEntfernen.ForeColor = System.Drawing.Color.White
        Me.btnEntfernen.Location = New System.Drawing.Point(22, 380)
        Me.btnEntfernen.Name = "btnEntfernen"
        Me.btnEntfernen.ResourceKey = Nothing
        Me.btnEntfernen.ResourceGroup = Nothing
        Me.btnEntfernen.ResourceToolTip = Nothing
        Me.btnEntfernen.Size = New System.Drawing.Size(191, 23)
        Me.btnEntfernen.TabIndex = 23
        Me.btnEntfernen.Text = ""
        'ucArtikelsuche
        Me.ucArtikelsuche.AllowDrop = True
        Me.ucArtikelsuche.Location = New System.Drawing.Point(513, 33)
        Me.ucArtikelsuche.Name = "ucArtikelsuche"
        Me.ucArtikelsuche.Size = New System.Drawing.Size(330, 28)
        Me.ucArtikelsuche.TabIndex = 11
        Me.ucArtikelsuche.Text = Nothing
        'pnlTrennlinie
        Me.pnlTrennlinie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTrennlinie.BackColor = System.Drawing.Color.Silver
        Me.pnlTrennlinie.Location = New System.Drawing.Point(0, 305)
        Me.pnlTrennlinie.Name = "pnlTrennlinie"
        Me.pnlTrennlinie.Size = New System.Drawing.Size(853, 3)
        Me.pnlTrennlinie.TabIndex = 24
        'lblInfo
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo.Font = New System.Drawing.Font("", 9.0!)
        Me.lblInfo.ForeColor = System.Drawing.Color.FromArgb(71, 71, 71)
        Me.lblInfo.ForeColor = System.Drawing.Color.FromArgb(71, 71, 71)
        Me.lblInfo.Location = New System.Drawing.Point(22, 315)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(350, 23)
        Me.lblInfo.TabIndex = 25
        Me.lblInfo.TextKey = Nothing
        'btnDetails
        Me.btnDetails.AllowDrop = True
        Me.btnDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDetails.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnDetails.Image = CType(resources.GetObject("btnDetails.Image"), System.Drawing.Image)
        Me.btnDetails.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDetails.UseVisualStyleBackColor = False
        Me.btnDetails.ForeColor = System.Drawing.Color.White
        Me.btnDetails.Location = New System.Drawing.Point(219, 379)
        Me.btnDetails.Name = "btnDetails"
        Me.btnDetails.ResourceKey = Nothing
        Me.btnDetails.ResourceGroup = Nothing
        Me.btnDetails.ResourceToolTip = Nothing
        Me.btnDetails.Size = New System.Drawing.Size(170, 23)
        Me.btnDetails.TabIndex = 26
        Me.btnDetails.Text = ""
        Me.btnDetails.ToolTipText = ""
        'FrmAngebotdaten
        Me.ClientSize = New System.Drawing.Size(853, 430)
        Me.Controls.Add(Me.btnDetails)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.pnlTrennlinie)
        Me.Controls.Add(Me.ucProduktgruppenfilter)
        Me.Controls.Add(Me.ucArtikelsuche)
        Me.Controls.Add(Me.btnHinzufuegen)
        Me.Controls.Add(Me.lvArtikel)
        Me.Controls.Add(Me.tbBeschreibung)
        Me.Controls.Add(Me.tbPreis)
        Me.Controls.Add(Me.cbxAuswahl)
        Me.Controls.Add(Me.lblAuswahl)
        Me.Controls.Add(Me.btnEntfernen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MinimumSize = New System.Drawing.Size(850, 380)
        Me.Name = "FrmAngebotdaten"
        Me.Controls.SetChildIndex(Me.btnEntfernen, 0)
        Me.Controls.SetChildIndex(Me.btnHilfe, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnAbbrechen, 0)
        Me.Controls.SetChildIndex(Me.lblAuswahl, 0)
        Me.Controls.SetChildIndex(Me.cbxAuswahl, 0)
        Me.Controls.SetChildIndex(Me.tbPreis, 0)
        Me.Controls.SetChildIndex(Me.tbBeschreibung, 0)
        Me.Controls.SetChildIndex(Me.lvArtikel, 0)
        Me.Controls.SetChildIndex(Me.btnHinzufuegen, 0)
        Me.Controls.SetChildIndex(Me.ucArtikelsuche, 0)
        Me.Controls.SetChildIndex(Me.ucProduktgruppenfilter, 0)
        Me.Controls.SetChildIndex(Me.pnlTrennlinie, 0)
        Me.Controls.SetChildIndex(Me.lblInfo, 0)
        Me.Controls.SetChildIndex(Me.btnDetails, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
