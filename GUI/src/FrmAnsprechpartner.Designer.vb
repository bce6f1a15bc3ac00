Partial Class FrmAnsprechpartner
    Inherits FrmDatabase

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAnsprechpartner))
        Me.lvAnsprechpartner = New Galnelio.Controls.ListView()
        Me.lvBearbeiten = New Galnelio.Controls.ListView()
        Me.txtAnsprechpartner = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.txtEmail = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.txtFax = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.txtFirma = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.txtTelefon = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.btnBearbeiten = New Galnelio.Controls.ButtonLanguage()
        Me.btnLoeschen = New Galnelio.Controls.ButtonLanguage()
        Me.btnNeu = New Galnelio.Controls.ButtonLanguage()
        Me.btnSchliessen = New Galnelio.Controls.ButtonLanguage()
        Me.btnSpeichern = New Galnelio.Controls.ButtonLanguage()
        Me.btnUebernehmen = New Galnelio.Controls.ButtonLanguage()
        Me.lvVerwendung = New Galnelio.Controls.ListView()
        Me.btnBearbeitenSchliessen = New Galnelio.Controls.ButtonLanguage()
        Me.btnVerwendungAbbrechen = New Galnelio.Controls.ButtonLanguage()
        Me.btnVerwendungOK = New Galnelio.Controls.ButtonLanguage()
        Me.btnVerwerfen = New Galnelio.Controls.ButtonLanguage()
        Me.pnlMain.SuspendLayout()
        Me.pnlListe.SuspendLayout()
        Me.pnlBearbeiten.SuspendLayout()
        Me.pnlVerwendung.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.BackgroundImage = CType(resources.GetObject("pnlHeader.BackgroundImage"), System.Drawing.Image)
        Me.pnlHeader.Size = New System.Drawing.Size(674, 37)
        '
        'pnlMain
        '
        Me.pnlMain.Size = New System.Drawing.Size(674, 313)
        '
        'pnlListe
        '
        Me.pnlListe.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlListe.Controls.Add(Me.btnUebernehmen)
        Me.pnlListe.Controls.Add(Me.btnSchliessen)
        Me.pnlListe.Controls.Add(Me.btnLoeschen)
        Me.pnlListe.Controls.Add(Me.btnBearbeiten)
        Me.pnlListe.Controls.Add(Me.btnNeu)
        Me.pnlListe.Controls.Add(Me.lvAnsprechpartner)
        Me.pnlListe.Location = New System.Drawing.Point(0, 0)
        Me.pnlListe.Size = New System.Drawing.Size(672, 313)
        '
        'pnlBearbeiten
        '
        Me.pnlBearbeiten.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBearbeiten.Controls.Add(Me.btnSpeichern)
        Me.pnlBearbeiten.Controls.Add(Me.btnVerwerfen)
        Me.pnlBearbeiten.Controls.Add(Me.btnBearbeitenSchliessen)
        Me.pnlBearbeiten.Controls.Add(Me.txtFirma)
        Me.pnlBearbeiten.Controls.Add(Me.txtAnsprechpartner)
        Me.pnlBearbeiten.Controls.Add(Me.txtTelefon)
        Me.pnlBearbeiten.Controls.Add(Me.txtFax)
        Me.pnlBearbeiten.Controls.Add(Me.txtEmail)
        Me.pnlBearbeiten.Location = New System.Drawing.Point(0, 0)
        Me.pnlBearbeiten.Size = New System.Drawing.Size(672, 313)
        '
        'pnlVerwendung
        '
        Me.pnlVerwendung.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlVerwendung.Controls.Add(Me.lvVerwendung)
        Me.pnlVerwendung.Controls.Add(Me.btnVerwendungOK)
        Me.pnlVerwendung.Controls.Add(Me.btnVerwendungAbbrechen)
        Me.pnlVerwendung.Location = New System.Drawing.Point(0, 0)
        Me.pnlVerwendung.Size = New System.Drawing.Size(672, 313)
        '
        'tlpControl
        '
        Me.tlpControl.Location = New System.Drawing.Point(0, 0)
        '
        'btnDatabaseSave
        '
        Me.btnDatabaseSave.Location = New System.Drawing.Point(444, 350)
        '
        'btnLanguageCode1
        '
        Me.btnLanguageCode1.BackgroundImage = CType(resources.GetObject("btnLanguageCode1.BackgroundImage"), System.Drawing.Image)
        Me.btnLanguageCode1.Location = New System.Drawing.Point(557, 352)
        '
        'btnLastModification
        '
        Me.btnLastModification.Location = New System.Drawing.Point(316, 350)
        '
        'lvAnsprechpartner
        '
        Me.lvAnsprechpartner.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.lvAnsprechpartner.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.lvAnsprechpartner.Location = New System.Drawing.Point(20, 20)
        Me.lvAnsprechpartner.Name = "lvAnsprechpartner"
        Me.lvAnsprechpartner.RowHeight = 16
        Me.lvAnsprechpartner.Size = New System.Drawing.Size(630, 247)
        Me.lvAnsprechpartner.TabIndex = 0
        Me.lvAnsprechpartner.UseCompatibleStateImageBehavior = False
        '
        'lvBearbeiten
        '
        Me.lvBearbeiten.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.lvBearbeiten.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.lvBearbeiten.Location = New System.Drawing.Point(20, 20)
        Me.lvBearbeiten.Name = "lvBearbeiten"
        Me.lvBearbeiten.RowHeight = 16
        Me.lvBearbeiten.Size = New System.Drawing.Size(630, 188)
        Me.lvBearbeiten.TabIndex = 0
        Me.lvBearbeiten.UseCompatibleStateImageBehavior = False
        '
        'txtFirma
        '
        Me.txtFirma.Nachkommastellen = 0
        Me.txtFirma.ZeilenHoehe = 23
        Me.txtFirma.AutoSize = True
        Me.txtFirma.Location = New System.Drawing.Point(20, 43)
        Me.txtFirma.MaxLength = 30
        Me.txtFirma.Name = "txtFirma"
        Me.txtFirma.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFirma.Size = New System.Drawing.Size(627, 23)
        Me.txtFirma.TabIndex = 1
        Me.txtFirma.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtFirma.Maske = Galnelio.Globals.Enums.Maske.Text
        Me.txtFirma.Text = Nothing
        Me.txtFirma.BeschriftungText = "Firma"
        Me.txtFirma.EinheitText = ""
        Me.txtFirma.WertText = ""
        Me.txtFirma.BeschriftungBreite = 177
        Me.txtFirma.EinheitBreite = 0
        Me.txtFirma.WertBreite = 450
        '
        'txtAnsprechpartner
        '
        Me.txtAnsprechpartner.Nachkommastellen = 0
        Me.txtAnsprechpartner.ZeilenHoehe = 23
        Me.txtAnsprechpartner.AutoSize = True
        Me.txtAnsprechpartner.Location = New System.Drawing.Point(20, 14)
        Me.txtAnsprechpartner.MaxLength = 30
        Me.txtAnsprechpartner.Name = "txtAnsprechpartner"
        Me.txtAnsprechpartner.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtAnsprechpartner.Size = New System.Drawing.Size(627, 23)
        Me.txtAnsprechpartner.TabIndex = 0
        Me.txtAnsprechpartner.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtAnsprechpartner.Text = Nothing
        Me.txtAnsprechpartner.Maske = Galnelio.Globals.Enums.Maske.Text
        Me.txtAnsprechpartner.BeschriftungText = "Ansprechpartner"
        Me.txtAnsprechpartner.EinheitText = ""
        Me.txtAnsprechpartner.WertText = ""
        Me.txtAnsprechpartner.BeschriftungBreite = 177
        Me.txtAnsprechpartner.EinheitBreite = 0
        Me.txtAnsprechpartner.WertBreite = 450
        '
        'txtTelefon
        '
        Me.txtTelefon.Nachkommastellen = 0
        Me.txtTelefon.ZeilenHoehe = 23
        Me.txtTelefon.AutoSize = True
        Me.txtTelefon.Location = New System.Drawing.Point(20, 72)
        Me.txtTelefon.MaxLength = 30
        Me.txtTelefon.Name = "txtTelefon"
        Me.txtTelefon.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtTelefon.Size = New System.Drawing.Size(627, 23)
        Me.txtTelefon.TabIndex = 2
        Me.txtTelefon.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtTelefon.Text = Nothing
        Me.txtTelefon.BeschriftungText = "Telefon"
        Me.txtTelefon.EinheitText = ""
        Me.txtTelefon.WertText = ""
        Me.txtTelefon.BeschriftungBreite = 177
        Me.txtTelefon.EinheitBreite = 0
        Me.txtTelefon.WertBreite = 450
        '
        'txtFax
        '
        Me.txtFax.Nachkommastellen = 0
        Me.txtFax.ZeilenHoehe = 23
        Me.txtFax.AutoSize = True
        Me.txtFax.Location = New System.Drawing.Point(20, 101)
        Me.txtFax.MaxLength = 30
        Me.txtFax.Name = "txtFax"
        Me.txtFax.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFax.Size = New System.Drawing.Size(627, 23)
        Me.txtFax.TabIndex = 3
        Me.txtFax.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtFax.Text = Nothing
        Me.txtFax.BeschriftungText = "Fax"
        Me.txtFax.EinheitText = ""
        Me.txtFax.WertText = ""
        Me.txtFax.BeschriftungBreite = 177
        Me.txtFax.EinheitBreite = 0
        Me.txtFax.WertBreite = 450
        '
        'txtEmail
        '
        Me.txtEmail.Nachkommastellen = 0
        Me.txtEmail.ZeilenHoehe = 23
        Me.txtEmail.AutoSize = True
        Me.txtEmail.Location = New System.Drawing.Point(20, 130)
        Me.txtEmail.MaxLength = 75
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtEmail.Size = New System.Drawing.Size(627, 23)
        Me.txtEmail.TabIndex = 4
        Me.txtEmail.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtEmail.Text = Nothing
        Me.txtEmail.BeschriftungText = "E-Mail"
        Me.txtEmail.EinheitText = ""
        Me.txtEmail.WertText = ""
        Me.txtEmail.BeschriftungBreite = 177
        Me.txtEmail.EinheitBreite = 0
        Me.txtEmail.WertBreite = 450
        '
        'btnLoeschen
        '
        Me.btnLoeschen.AutoSize = True
        Me.btnLoeschen.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnLoeschen.BackgroundImage = CType(resources.GetObject("btnLoeschen.BackgroundImage"), System.Drawing.Image)
        Me.btnLoeschen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLoeschen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLoeschen.Location = New System.Drawing.Point(242, 280)
        Me.btnLoeschen.Name = "btnLoeschen"
        Me.btnLoeschen.Size = New System.Drawing.Size(105, 23)
        Me.btnLoeschen.TabIndex = 0
        Me.btnLoeschen.Text = "Löschen"
        Me.btnLoeschen.ToolTipText = Nothing
        '
        'btnSpeichern
        '
        Me.btnSpeichern.AutoSize = True
        Me.btnSpeichern.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnSpeichern.BackgroundImage = CType(resources.GetObject("btnSpeichern.BackgroundImage"), System.Drawing.Image)
        Me.btnSpeichern.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpeichern.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSpeichern.Location = New System.Drawing.Point(20, 280)
        Me.btnSpeichern.Name = "btnSpeichern"
        Me.btnSpeichern.Size = New System.Drawing.Size(105, 23)
        Me.btnSpeichern.TabIndex = 5
        Me.btnSpeichern.Text = "Speichern"
        Me.btnSpeichern.ToolTipText = Nothing
        '
        'btnVerwerfen
        '
        Me.btnVerwerfen.AutoSize = True
        Me.btnVerwerfen.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnVerwerfen.BackgroundImage = CType(resources.GetObject("btnVerwerfen.BackgroundImage"), System.Drawing.Image)
        Me.btnVerwerfen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVerwerfen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnVerwerfen.Location = New System.Drawing.Point(131, 280)
        Me.btnVerwerfen.Name = "btnVerwerfen"
        Me.btnVerwerfen.Size = New System.Drawing.Size(105, 23)
        Me.btnVerwerfen.TabIndex = 14
        Me.btnVerwerfen.Text = "Verwerfen"
        Me.btnVerwerfen.ToolTipText = Nothing
        '
        'btnSchliessen
        '
        Me.btnSchliessen.AutoSize = True
        Me.btnSchliessen.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnSchliessen.BackgroundImage = CType(resources.GetObject("btnSchliessen.BackgroundImage"), System.Drawing.Image)
        Me.btnSchliessen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSchliessen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSchliessen.Location = New System.Drawing.Point(545, 280)
        Me.btnSchliessen.Name = "btnSchliessen"
        Me.btnSchliessen.Size = New System.Drawing.Size(105, 23)
        Me.btnSchliessen.TabIndex = 168
        Me.btnSchliessen.Text = "Schließen"
        Me.btnSchliessen.ToolTipText = Nothing
        '
        'btnBearbeitenSchliessen
        '
        Me.btnBearbeitenSchliessen.AutoSize = True
        Me.btnBearbeitenSchliessen.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnBearbeitenSchliessen.BackgroundImage = CType(resources.GetObject("btnBearbeitenSchliessen.BackgroundImage"), System.Drawing.Image)
        Me.btnBearbeitenSchliessen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBearbeitenSchliessen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnBearbeitenSchliessen.Location = New System.Drawing.Point(545, 280)
        Me.btnBearbeitenSchliessen.Name = "btnBearbeitenSchliessen"
        Me.btnBearbeitenSchliessen.Size = New System.Drawing.Size(105, 23)
        Me.btnBearbeitenSchliessen.TabIndex = 170
        Me.btnBearbeitenSchliessen.Text = "Schließen"
        Me.btnBearbeitenSchliessen.ToolTipText = Nothing
        '
        'btnVerwendungAbbrechen
        '
        Me.btnVerwendungAbbrechen.AutoSize = True
        Me.btnVerwendungAbbrechen.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnVerwendungAbbrechen.BackgroundImage = CType(resources.GetObject("btnVerwendungAbbrechen.BackgroundImage"), System.Drawing.Image)
        Me.btnVerwendungAbbrechen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVerwendungAbbrechen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnVerwendungAbbrechen.Location = New System.Drawing.Point(131, 280)
        Me.btnVerwendungAbbrechen.Name = "btnVerwendungAbbrechen"
        Me.btnVerwendungAbbrechen.Size = New System.Drawing.Size(105, 23)
        Me.btnVerwendungAbbrechen.TabIndex = 167
        Me.btnVerwendungAbbrechen.Text = "Abbrechen"
        Me.btnVerwendungAbbrechen.ToolTipText = Nothing
        Me.btnVerwendungAbbrechen.UseVisualStyleBackColor = False
        '
        'btnVerwendungOK
        '
        Me.btnVerwendungOK.AutoSize = True
        Me.btnVerwendungOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnVerwendungOK.BackgroundImage = CType(resources.GetObject("btnVerwendungOK.BackgroundImage"), System.Drawing.Image)
        Me.btnVerwendungOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVerwendungOK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnVerwendungOK.Location = New System.Drawing.Point(20, 280)
        Me.btnVerwendungOK.Name = "btnVerwendungOK"
        Me.btnVerwendungOK.Size = New System.Drawing.Size(105, 23)
        Me.btnVerwendungOK.TabIndex = 166
        Me.btnVerwendungOK.Text = "OK"
        Me.btnVerwendungOK.ToolTipText = Nothing
        Me.btnVerwendungOK.UseVisualStyleBackColor = False
        '
        'lvVerwendung
        '
        Me.lvVerwendung.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.lvVerwendung.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.lvVerwendung.Location = New System.Drawing.Point(20, 20)
        Me.lvVerwendung.Name = "lvVerwendung"
        Me.lvVerwendung.RowHeight = 16
        Me.lvVerwendung.Size = New System.Drawing.Size(630, 247)
        Me.lvVerwendung.TabIndex = 169
        Me.lvVerwendung.UseCompatibleStateImageBehavior = False
        '
        'btnBearbeiten
        '
        Me.btnBearbeiten.AutoSize = True
        Me.btnBearbeiten.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnBearbeiten.BackgroundImage = CType(resources.GetObject("btnBearbeiten.BackgroundImage"), System.Drawing.Image)
        Me.btnBearbeiten.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBearbeiten.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnBearbeiten.Location = New System.Drawing.Point(131, 280)
        Me.btnBearbeiten.Name = "btnBearbeiten"
        Me.btnBearbeiten.Size = New System.Drawing.Size(105, 23)
        Me.btnBearbeiten.TabIndex = 168
        Me.btnBearbeiten.Text = "Bearbeiten"
        Me.btnBearbeiten.ToolTipText = Nothing
        '
        'btnNeu
        '
        Me.btnNeu.AutoSize = True
        Me.btnNeu.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnNeu.BackgroundImage = CType(resources.GetObject("btnNeu.BackgroundImage"), System.Drawing.Image)
        Me.btnNeu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNeu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNeu.Location = New System.Drawing.Point(20, 280)
        Me.btnNeu.Name = "btnNeu"
        Me.btnNeu.Size = New System.Drawing.Size(105, 23)
        Me.btnNeu.TabIndex = 167
        Me.btnNeu.Text = "Neu"
        Me.btnNeu.ToolTipText = Nothing
        '
        'btnUebernehmen
        '
        Me.btnUebernehmen.AutoSize = True
        Me.btnUebernehmen.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnUebernehmen.BackgroundImage = CType(resources.GetObject("btnUebernehmen.BackgroundImage"), System.Drawing.Image)
        Me.btnUebernehmen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUebernehmen.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnUebernehmen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnUebernehmen.Location = New System.Drawing.Point(353, 280)
        Me.btnUebernehmen.Name = "btnUebernehmen"
        Me.btnUebernehmen.Size = New System.Drawing.Size(105, 23)
        Me.btnUebernehmen.TabIndex = 171
        Me.btnUebernehmen.Text = "Übernehmen"
        Me.btnUebernehmen.ToolTipText = Nothing
        '
        'FrmAnsprechpartner
        '
        Me.ClientSize = New System.Drawing.Size(672, 385)
        Me.Name = "FrmAnsprechpartner"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlListe.ResumeLayout(False)
        Me.pnlBearbeiten.ResumeLayout(False)
        Me.pnlVerwendung.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
