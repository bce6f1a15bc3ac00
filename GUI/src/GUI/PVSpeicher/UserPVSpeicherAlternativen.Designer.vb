Namespace GUI.PVSpeicher
Partial Class UserPVSpeicherAlternativen
    Inherits UserPVSpeicherErgebnis

    Friend WithEvents grpUebersicht As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents lvListe As Galnelio.Controls.ListView

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserPVSpeicherAlternativen))
        Me.btnLoeschen = New Galnelio.Controls.ButtonLanguage()
        Me.lvListe = New Galnelio.Controls.ListView()
        Me.grpUebersicht = New Galnelio.Controls.GroupBoxLanguage()
        Me.btnAlternativeUebernehmen = New Galnelio.Controls.ButtonLanguage()
        Me.btnInfo = New Galnelio.Controls.ButtonLanguage()
        Me.btnHilfe = New Galnelio.Controls.ButtonLanguage()
        Me.btnOeffnen = New Galnelio.Controls.ButtonLanguage()
        Me.grpContainer.SuspendLayout()
        Me.grpErgebnis.SuspendLayout()
        Me.grpUebersicht.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpContainer
        '
        Me.grpContainer.Controls.Add(Me.btnHilfe)
        Me.grpContainer.Size = New System.Drawing.Size(871, 301)
        Me.grpContainer.Controls.Add(Me.btnOeffnen)
        Me.grpContainer.Controls.Add(Me.btnInfo)
        Me.grpContainer.Controls.Add(Me.btnAlternativeUebernehmen)
        Me.grpContainer.Controls.SetChildIndex(Me.lblUeberschrift, 0)
        Me.grpContainer.Controls.SetChildIndex(Me.btnWeiter, 0)
        Me.grpContainer.Controls.SetChildIndex(Me.picLogo, 0)
        Me.grpContainer.Controls.SetChildIndex(Me.lblBeschreibung, 0)
        Me.grpContainer.Controls.SetChildIndex(Me.grpErgebnis, 0)
        Me.grpContainer.Controls.SetChildIndex(Me.pnlTrenner, 0)
        Me.grpContainer.Controls.SetChildIndex(Me.lblStatus, 0)
        Me.grpContainer.Controls.SetChildIndex(Me.btnHilfe, 0)
        Me.grpContainer.Controls.SetChildIndex(Me.btnZurueck, 0)
        '
        'picInfo
        '
        Me.picInfo.Size = New System.Drawing.Size(20, 25)
        '
        'grpErgebnis
        '
        Me.grpErgebnis.Size = New System.Drawing.Size(851, 185)
        '
        'pnlErgebnis
        '
        Me.pnlErgebnis.Size = New System.Drawing.Size(845, 183)
        '
        'btnWeiter
        '
        Me.btnWeiter.FontFamily = "Verdana"
        '
        'btnZurueck
        '
        Me.btnZurueck.FontFamily = "Verdana"
        '
        'grpUebersicht
        '
        Me.grpUebersicht.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpUebersicht.BackColor = System.Drawing.Color.FromArgb(241, 242, 236)
        Me.grpUebersicht.BackColor = System.Drawing.Color.FromArgb(241, 242, 236)
        Me.grpUebersicht.Controls.Add(Me.lvListe)
        Me.grpUebersicht.Controls.Add(Me.btnLoeschen)
        Me.grpUebersicht.ChangeFontStyleOnMouseOver = False
        Me.grpUebersicht.Location = New System.Drawing.Point(0, 0)
        Me.grpUebersicht.Name = "grpUebersicht"
        Me.grpUebersicht.Size = New System.Drawing.Size(871, 301)
        Me.grpUebersicht.TabIndex = 3
        Me.grpUebersicht.Text = Nothing
        '
        'btnLoeschen
        '
        Me.btnLoeschen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoeschen.Image = CType(resources.GetObject("btnLoeschen.Image"), System.Drawing.Image)
        Me.btnLoeschen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLoeschen.Location = New System.Drawing.Point(726, 268)
        Me.btnLoeschen.Margin = New System.Windows.Forms.Padding(0, 10, 20, 20)
        Me.btnLoeschen.Name = "btnLoeschen"
        Me.btnLoeschen.Size = New System.Drawing.Size(125, 23)
        Me.btnLoeschen.TabIndex = 2
        Me.btnLoeschen.Text = "-"
        '
        'lvListe
        '
        Me.lvListe.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvListe.BackColor = System.Drawing.Color.FromArgb(241, 242, 236)
        Me.lvListe.BackColor = System.Drawing.Color.FromArgb(241, 242, 236)
        Me.lvListe.FullRowSelect = True
        Me.lvListe.GridLines = True
        Me.lvListe.Location = New System.Drawing.Point(20, 5)
        Me.lvListe.Margin = New System.Windows.Forms.Padding(20, 5, 20, 0)
        Me.lvListe.MultiSelect = False
        Me.lvListe.Name = "lvListe"
        Me.lvListe.RowHeight = 16
        Me.lvListe.Size = New System.Drawing.Size(831, 253)
        Me.lvListe.TabIndex = 0
        Me.lvListe.UseCompatibleStateImageBehavior = False
        Me.lvListe.View = System.Windows.Forms.View.Details
        '
        'btnHilfe
        '
        Me.btnHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHilfe.Image = CType(resources.GetObject("btnHilfe.Image"), System.Drawing.Image)
        Me.btnHilfe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHilfe.Location = New System.Drawing.Point(726, 268)
        Me.btnHilfe.Name = "btnHilfe"
        Me.btnHilfe.Size = New System.Drawing.Size(125, 23)
        Me.btnHilfe.TabIndex = 42
        Me.btnHilfe.Text = "-"
        '
        'btnOeffnen
        '
        Me.btnOeffnen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOeffnen.UseVisualStyleBackColor = True
        Me.btnOeffnen.Name = "btnOeffnen"
        Me.btnOeffnen.Location = New System.Drawing.Point(733, 268)
        Me.btnOeffnen.Size = New System.Drawing.Size(120, 23)
        Me.btnOeffnen.TabIndex = 33
        Me.btnOeffnen.Text = "-"
        Me.btnOeffnen.UseVisualStyleBackColor = False
        '
        'btnAlternativeUebernehmen
        '
        Me.btnAlternativeUebernehmen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAlternativeUebernehmen.Name = "btnAlternativeUebernehmen"
        Me.btnAlternativeUebernehmen.Location = New System.Drawing.Point(614, 268)
        Me.btnAlternativeUebernehmen.Size = New System.Drawing.Size(120, 23)
        Me.btnAlternativeUebernehmen.TabIndex = 17
        Me.btnAlternativeUebernehmen.Text = "-"
        '
        'btnInfo
        '
        Me.btnInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInfo.Location = New System.Drawing.Point(495, 268)
        Me.btnInfo.Size = New System.Drawing.Size(120, 23)
        Me.btnInfo.TabIndex = 34
        Me.btnInfo.Text = "-"
        Me.btnInfo.UseVisualStyleBackColor = False
        '
        'UserPVSpeicherAlternativen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.grpUebersicht)
        Me.Name = "UserPVSpeicherAlternativen"
        Me.Size = New System.Drawing.Size(873, 301)
        Me.Text = "-"
        Me.Controls.SetChildIndex(Me.grpContainer, 0)
        Me.Controls.SetChildIndex(Me.grpUebersicht, 0)
        Me.grpContainer.ResumeLayout(False)
        Me.grpErgebnis.ResumeLayout(False)
        Me.grpUebersicht.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
