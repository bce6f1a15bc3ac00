Partial Class FrmAktivierungsAssistent
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAktivierungsAssistent))
        Me.BTN_Form_Next = New System.Windows.Forms.Button()
        Me.BTN_Form_Prev = New System.Windows.Forms.Button()
        Me.GB_Lizenzdaten = New System.Windows.Forms.GroupBox()
        Me.TXT_Zeile1 = New System.Windows.Forms.TextBox()
        Me.LBL_Zeile1 = New System.Windows.Forms.Label()
        Me.TXT_Zeile3 = New System.Windows.Forms.TextBox()
        Me.TXT_Zeile2 = New System.Windows.Forms.TextBox()
        Me.LBL_Zeile3 = New System.Windows.Forms.Label()
        Me.LBL_Zeile2 = New System.Windows.Forms.Label()
        Me.GB_Status = New System.Windows.Forms.GroupBox()
        Me.TXT_Status = New System.Windows.Forms.TextBox()
        Me.LBL_Status = New System.Windows.Forms.Label()
        Me.TXT_Hinweis = New System.Windows.Forms.TextBox()
        Me.GB_Hauptformular = New System.Windows.Forms.GroupBox()
        Me.UC_ErgebnisOnlineDeaktivierung = New AssistentErgebnisOnlineDeaktivierung()
        Me.UC_AusgabeSeriennummer = New AssistentAusgabeSeriennummer()
        Me.UC_Proxy = New AssistentProxy()
        Me.UC_Testzeitraum = New AssistentTestzeitraum()
        Me.UC_OfflineAktivierungPerTelefon = New AssistentOfflineAktivierungPerTelefon()
        Me.UC_AnforderungPerTelefon = New AssistentAnforderungPerTelefon()
        Me.UC_AnforderungPerFax = New AssistentAnforderungPerFax()
        Me.UC_AnforderungPerEmail = New AssistentAnforderungPerEmail()
        Me.UC_AuswahlAnforderungsMethode = New AssistentAuswahlAnforderungsMethode()
        Me.UC_ErgebnisOfflineAktivierung = New AssistentErgebnisOfflineAktivierung()
        Me.UC_OfflineAktivierung = New AssistentOfflineAktivierung()
        Me.UC_WarteAufErgebnisDerOnlineAktivitaeten = New AssistentWarteAufErgebnisDerOnlineAktivitaeten()
        Me.UC_Start = New AssistentStart()
        Me.UC_EingabeSeriennummer = New AssistentEingabeSeriennummer()
        Me.UC_ErgebnisOnlineAktivierung = New AssistentErgebnisOnlineAktivierung()
        Me.UC_AnforderungErfolgreich = New AssistentAnforderungErfolgreich()
        Me.UC_LizenzGueltig = New AssistentLizenzGueltig()
        Me.LBL_Fusszeile = New System.Windows.Forms.Label()
        Me.GB_Lizenzdaten.SuspendLayout()
        Me.GB_Status.SuspendLayout()
        Me.GB_Hauptformular.SuspendLayout()
        Me.SuspendLayout()
        '
        'BTN_Form_Next
        '
        Me.BTN_Form_Next.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTN_Form_Next.Enabled = False
        Me.BTN_Form_Next.Location = New System.Drawing.Point(822, 240)
        Me.BTN_Form_Next.Name = "BTN_Form_Next"
        Me.BTN_Form_Next.Size = New System.Drawing.Size(100, 23)
        Me.BTN_Form_Next.TabIndex = 8
        Me.BTN_Form_Next.Text = ""
        Me.BTN_Form_Next.UseVisualStyleBackColor = True
        '
        'BTN_Form_Prev
        '
        Me.BTN_Form_Prev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTN_Form_Prev.Enabled = False
        Me.BTN_Form_Prev.Location = New System.Drawing.Point(716, 240)
        Me.BTN_Form_Prev.Name = "BTN_Form_Prev"
        Me.BTN_Form_Prev.Size = New System.Drawing.Size(100, 23)
        Me.BTN_Form_Prev.TabIndex = 9
        Me.BTN_Form_Prev.Text = ""
        Me.BTN_Form_Prev.UseVisualStyleBackColor = True
        '
        'GB_Lizenzdaten
        '
        Me.GB_Lizenzdaten.Controls.Add(Me.TXT_Zeile1)
        Me.GB_Lizenzdaten.Controls.Add(Me.LBL_Zeile1)
        Me.GB_Lizenzdaten.Controls.Add(Me.TXT_Zeile3)
        Me.GB_Lizenzdaten.Controls.Add(Me.TXT_Zeile2)
        Me.GB_Lizenzdaten.Controls.Add(Me.LBL_Zeile3)
        Me.GB_Lizenzdaten.Controls.Add(Me.LBL_Zeile2)
        Me.GB_Lizenzdaten.Location = New System.Drawing.Point(16, 16)
        Me.GB_Lizenzdaten.Name = "GB_Lizenzdaten"
        Me.GB_Lizenzdaten.Size = New System.Drawing.Size(450, 100)
        Me.GB_Lizenzdaten.TabIndex = 21
        Me.GB_Lizenzdaten.TabStop = False
        Me.GB_Lizenzdaten.Text = ""
        '
        'TXT_Zeile1
        '
        Me.TXT_Zeile1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TXT_Zeile1.Location = New System.Drawing.Point(160, 20)
        Me.TXT_Zeile1.Name = "TXT_Zeile1"
        Me.TXT_Zeile1.ReadOnly = True
        Me.TXT_Zeile1.Size = New System.Drawing.Size(280, 20)
        Me.TXT_Zeile1.TabIndex = 7
        '
        'LBL_Zeile1
        '
        Me.LBL_Zeile1.Location = New System.Drawing.Point(12, 20)
        Me.LBL_Zeile1.Margin = New System.Windows.Forms.Padding(8)
        Me.LBL_Zeile1.Name = "LBL_Zeile1"
        Me.LBL_Zeile1.Size = New System.Drawing.Size(140, 20)
        Me.LBL_Zeile1.TabIndex = 6
        Me.LBL_Zeile1.Text = ""
        Me.LBL_Zeile1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXT_Zeile3
        '
        Me.TXT_Zeile3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TXT_Zeile3.Location = New System.Drawing.Point(161, 72)
        Me.TXT_Zeile3.Name = "TXT_Zeile3"
        Me.TXT_Zeile3.ReadOnly = True
        Me.TXT_Zeile3.Size = New System.Drawing.Size(279, 20)
        Me.TXT_Zeile3.TabIndex = 5
        '
        'TXT_Zeile2
        '
        Me.TXT_Zeile2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TXT_Zeile2.Location = New System.Drawing.Point(161, 46)
        Me.TXT_Zeile2.Name = "TXT_Zeile2"
        Me.TXT_Zeile2.ReadOnly = True
        Me.TXT_Zeile2.Size = New System.Drawing.Size(279, 20)
        Me.TXT_Zeile2.TabIndex = 4
        '
        'LBL_Zeile3
        '
        Me.LBL_Zeile3.Location = New System.Drawing.Point(12, 72)
        Me.LBL_Zeile3.Name = "LBL_Zeile3"
        Me.LBL_Zeile3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBL_Zeile3.Size = New System.Drawing.Size(140, 20)
        Me.LBL_Zeile3.TabIndex = 2
        Me.LBL_Zeile3.Text = ""
        Me.LBL_Zeile3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBL_Zeile2
        '
        Me.LBL_Zeile2.Location = New System.Drawing.Point(12, 46)
        Me.LBL_Zeile2.Name = "LBL_Zeile2"
        Me.LBL_Zeile2.Size = New System.Drawing.Size(140, 20)
        Me.LBL_Zeile2.TabIndex = 1
        Me.LBL_Zeile2.Text = ""
        Me.LBL_Zeile2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GB_Status
        '
        Me.GB_Status.Controls.Add(Me.TXT_Status)
        Me.GB_Status.Controls.Add(Me.LBL_Status)
        Me.GB_Status.Controls.Add(Me.TXT_Hinweis)
        Me.GB_Status.Location = New System.Drawing.Point(16, 128)
        Me.GB_Status.Margin = New System.Windows.Forms.Padding(8)
        Me.GB_Status.Name = "GB_Status"
        Me.GB_Status.Size = New System.Drawing.Size(450, 100)
        Me.GB_Status.TabIndex = 25
        Me.GB_Status.TabStop = False
        Me.GB_Status.Text = ""
        '
        'TXT_Status
        '
        Me.TXT_Status.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TXT_Status.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_Status.ForeColor = System.Drawing.Color.Red
        Me.TXT_Status.Location = New System.Drawing.Point(373, 66)
        Me.TXT_Status.Name = "TXT_Status"
        Me.TXT_Status.ReadOnly = True
        Me.TXT_Status.Size = New System.Drawing.Size(66, 20)
        Me.TXT_Status.TabIndex = 12
        Me.TXT_Status.Text = ""
        Me.TXT_Status.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBL_Status
        '
        Me.LBL_Status.ForeColor = System.Drawing.Color.Red
        Me.LBL_Status.Location = New System.Drawing.Point(11, 66)
        Me.LBL_Status.Name = "LBL_Status"
        Me.LBL_Status.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBL_Status.Size = New System.Drawing.Size(356, 20)
        Me.LBL_Status.TabIndex = 11
        Me.LBL_Status.Text = ""
        Me.LBL_Status.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXT_Hinweis
        '
        Me.TXT_Hinweis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TXT_Hinweis.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXT_Hinweis.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_Hinweis.Location = New System.Drawing.Point(12, 20)
        Me.TXT_Hinweis.Multiline = True
        Me.TXT_Hinweis.Name = "TXT_Hinweis"
        Me.TXT_Hinweis.ReadOnly = True
        Me.TXT_Hinweis.Size = New System.Drawing.Size(428, 74)
        Me.TXT_Hinweis.TabIndex = 9
        Me.TXT_Hinweis.Text = resources.GetString("TXT_Hinweis.Text")
        '
        'GB_Hauptformular
        '
        Me.GB_Hauptformular.Controls.Add(Me.UC_ErgebnisOnlineDeaktivierung)
        Me.GB_Hauptformular.Controls.Add(Me.UC_AusgabeSeriennummer)
        Me.GB_Hauptformular.Controls.Add(Me.UC_Proxy)
        Me.GB_Hauptformular.Controls.Add(Me.UC_Testzeitraum)
        Me.GB_Hauptformular.Controls.Add(Me.UC_OfflineAktivierungPerTelefon)
        Me.GB_Hauptformular.Controls.Add(Me.UC_AnforderungPerTelefon)
        Me.GB_Hauptformular.Controls.Add(Me.UC_AnforderungPerFax)
        Me.GB_Hauptformular.Controls.Add(Me.UC_AnforderungPerEmail)
        Me.GB_Hauptformular.Controls.Add(Me.UC_AuswahlAnforderungsMethode)
        Me.GB_Hauptformular.Controls.Add(Me.UC_ErgebnisOfflineAktivierung)
        Me.GB_Hauptformular.Controls.Add(Me.UC_OfflineAktivierung)
        Me.GB_Hauptformular.Controls.Add(Me.UC_WarteAufErgebnisDerOnlineAktivitaeten)
        Me.GB_Hauptformular.Controls.Add(Me.UC_Start)
        Me.GB_Hauptformular.Controls.Add(Me.UC_EingabeSeriennummer)
        Me.GB_Hauptformular.Controls.Add(Me.UC_ErgebnisOnlineAktivierung)
        Me.GB_Hauptformular.Controls.Add(Me.UC_AnforderungErfolgreich)
        Me.GB_Hauptformular.Controls.Add(Me.UC_LizenzGueltig)
        Me.GB_Hauptformular.Location = New System.Drawing.Point(477, 16)
        Me.GB_Hauptformular.Margin = New System.Windows.Forms.Padding(8)
        Me.GB_Hauptformular.Name = "GB_Hauptformular"
        Me.GB_Hauptformular.Size = New System.Drawing.Size(445, 212)
        Me.GB_Hauptformular.TabIndex = 26
        Me.GB_Hauptformular.TabStop = False
        Me.GB_Hauptformular.Text = ""
        '
        'UC_ErgebnisOnlineDeaktivierung
        '
        Me.UC_ErgebnisOnlineDeaktivierung.Beschreibung = ""
        Me.UC_ErgebnisOnlineDeaktivierung.Location = New System.Drawing.Point(8, 20)
        Me.UC_ErgebnisOnlineDeaktivierung.Name = "UC_ErgebnisOnlineDeaktivierung"
        Me.UC_ErgebnisOnlineDeaktivierung.Size = New System.Drawing.Size(430, 190)
        Me.UC_ErgebnisOnlineDeaktivierung.TabIndex = 18
        '
        'UC_AusgabeSeriennummer
        '
        Me.UC_AusgabeSeriennummer.Beschreibung = ""
        Me.UC_AusgabeSeriennummer.Location = New System.Drawing.Point(8, 20)
        Me.UC_AusgabeSeriennummer.Name = "UC_AusgabeSeriennummer"
        Me.UC_AusgabeSeriennummer.Seriennummer = Nothing
        Me.UC_AusgabeSeriennummer.Size = New System.Drawing.Size(430, 190)
        Me.UC_AusgabeSeriennummer.TabIndex = 17
        '
        'UC_Proxy
        '
        Me.UC_Proxy.Beschreibung = ""
        Me.UC_Proxy.Location = New System.Drawing.Point(8, 20)
        Me.UC_Proxy.Name = "UC_Proxy"
        Me.UC_Proxy.Proxy = Nothing
        Me.UC_Proxy.Size = New System.Drawing.Size(430, 190)
        Me.UC_Proxy.TabIndex = 13
        '
        'UC_Testzeitraum
        '
        Me.UC_Testzeitraum.Beschreibung = ""
        Me.UC_Testzeitraum.Location = New System.Drawing.Point(8, 20)
        Me.UC_Testzeitraum.Name = "UC_Testzeitraum"
        Me.UC_Testzeitraum.Size = New System.Drawing.Size(430, 190)
        Me.UC_Testzeitraum.TabIndex = 12
        '
        'UC_OfflineAktivierungPerTelefon
        '
        Me.UC_OfflineAktivierungPerTelefon.Beschreibung = ""
        Me.UC_OfflineAktivierungPerTelefon.Location = New System.Drawing.Point(8, 20)
        Me.UC_OfflineAktivierungPerTelefon.Name = "UC_OfflineAktivierungPerTelefon"
        Me.UC_OfflineAktivierungPerTelefon.Size = New System.Drawing.Size(430, 190)
        Me.UC_OfflineAktivierungPerTelefon.TabIndex = 11
        '
        'UC_AnforderungPerTelefon
        '
        Me.UC_AnforderungPerTelefon.Beschreibung = ""
        Me.UC_AnforderungPerTelefon.Location = New System.Drawing.Point(8, 20)
        Me.UC_AnforderungPerTelefon.Name = "UC_AnforderungPerTelefon"
        Me.UC_AnforderungPerTelefon.Size = New System.Drawing.Size(430, 190)
        Me.UC_AnforderungPerTelefon.TabIndex = 10
        '
        'UC_AnforderungPerFax
        '
        Me.UC_AnforderungPerFax.Beschreibung = ""
        Me.UC_AnforderungPerFax.Location = New System.Drawing.Point(8, 20)
        Me.UC_AnforderungPerFax.Name = "UC_AnforderungPerFax"
        Me.UC_AnforderungPerFax.Size = New System.Drawing.Size(430, 190)
        Me.UC_AnforderungPerFax.TabIndex = 9
        '
        'UC_AnforderungPerEmail
        '
        Me.UC_AnforderungPerEmail.Beschreibung = ""
        Me.UC_AnforderungPerEmail.Location = New System.Drawing.Point(8, 20)
        Me.UC_AnforderungPerEmail.Name = "UC_AnforderungPerEmail"
        Me.UC_AnforderungPerEmail.Size = New System.Drawing.Size(430, 190)
        Me.UC_AnforderungPerEmail.TabIndex = 8
        '
        'UC_AuswahlAnforderungsMethode
        '
        Me.UC_AuswahlAnforderungsMethode.Beschreibung = ""
        Me.UC_AuswahlAnforderungsMethode.Location = New System.Drawing.Point(8, 20)
        Me.UC_AuswahlAnforderungsMethode.Name = "UC_AuswahlAnforderungsMethode"
        Me.UC_AuswahlAnforderungsMethode.Size = New System.Drawing.Size(430, 190)
        Me.UC_AuswahlAnforderungsMethode.TabIndex = 7
        '
        'UC_ErgebnisOfflineAktivierung
        '
        Me.UC_ErgebnisOfflineAktivierung.Beschreibung = ""
        Me.UC_ErgebnisOfflineAktivierung.Location = New System.Drawing.Point(8, 20)
        Me.UC_ErgebnisOfflineAktivierung.Name = "UC_ErgebnisOfflineAktivierung"
        Me.UC_ErgebnisOfflineAktivierung.Size = New System.Drawing.Size(430, 190)
        Me.UC_ErgebnisOfflineAktivierung.TabIndex = 6
        '
        'UC_OfflineAktivierung
        '
        Me.UC_OfflineAktivierung.Beschreibung = ""
        Me.UC_OfflineAktivierung.Location = New System.Drawing.Point(8, 20)
        Me.UC_OfflineAktivierung.Name = "UC_OfflineAktivierung"
        Me.UC_OfflineAktivierung.Size = New System.Drawing.Size(430, 190)
        Me.UC_OfflineAktivierung.TabIndex = 5
        '
        'UC_WarteAufErgebnisDerOnlineAktivitaeten
        '
        Me.UC_WarteAufErgebnisDerOnlineAktivitaeten.ArtDerOnlineAktivitaet = AssistentWarteAufErgebnisDerOnlineAktivitaeten.enumArtDerOnlineAktivitaet.Unbekannt
        Me.UC_WarteAufErgebnisDerOnlineAktivitaeten.Beschreibung = ""
        Me.UC_WarteAufErgebnisDerOnlineAktivitaeten.Location = New System.Drawing.Point(8, 20)
        Me.UC_WarteAufErgebnisDerOnlineAktivitaeten.Name = "UC_WarteAufErgebnisDerOnlineAktivitaeten"
        Me.UC_WarteAufErgebnisDerOnlineAktivitaeten.Size = New System.Drawing.Size(430, 190)
        Me.UC_WarteAufErgebnisDerOnlineAktivitaeten.TabIndex = 4
        '
        'UC_Start
        '
        Me.UC_Start.Beschreibung = ""
        Me.UC_Start.Location = New System.Drawing.Point(8, 20)
        Me.UC_Start.Name = "UC_Start"
        Me.UC_Start.Size = New System.Drawing.Size(430, 190)
        Me.UC_Start.TabIndex = 2
        '
        'UC_EingabeSeriennummer
        '
        Me.UC_EingabeSeriennummer.Beschreibung = ""
        Me.UC_EingabeSeriennummer.Location = New System.Drawing.Point(8, 20)
        Me.UC_EingabeSeriennummer.Name = "UC_EingabeSeriennummer"
        Me.UC_EingabeSeriennummer.Seriennummer = Nothing
        Me.UC_EingabeSeriennummer.Size = New System.Drawing.Size(430, 190)
        Me.UC_EingabeSeriennummer.TabIndex = 3
        '
        'UC_ErgebnisOnlineAktivierung
        '
        Me.UC_ErgebnisOnlineAktivierung.Beschreibung = ""
        Me.UC_ErgebnisOnlineAktivierung.Location = New System.Drawing.Point(8, 20)
        Me.UC_ErgebnisOnlineAktivierung.Name = "UC_ErgebnisOnlineAktivierung"
        Me.UC_ErgebnisOnlineAktivierung.Size = New System.Drawing.Size(430, 190)
        Me.UC_ErgebnisOnlineAktivierung.TabIndex = 16
        '
        'UC_AnforderungErfolgreich
        '
        Me.UC_AnforderungErfolgreich.Beschreibung = ""
        Me.UC_AnforderungErfolgreich.Location = New System.Drawing.Point(8, 20)
        Me.UC_AnforderungErfolgreich.Name = "UC_AnforderungErfolgreich"
        Me.UC_AnforderungErfolgreich.Size = New System.Drawing.Size(430, 190)
        Me.UC_AnforderungErfolgreich.TabIndex = 15
        '
        'UC_LizenzGueltig
        '
        Me.UC_LizenzGueltig.Beschreibung = ""
        Me.UC_LizenzGueltig.Location = New System.Drawing.Point(8, 20)
        Me.UC_LizenzGueltig.Name = "UC_LizenzGueltig"
        Me.UC_LizenzGueltig.Size = New System.Drawing.Size(430, 190)
        Me.UC_LizenzGueltig.TabIndex = 14
        '
        'LBL_Fusszeile
        '
        Me.LBL_Fusszeile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LBL_Fusszeile.Font = New System.Drawing.Font("", 7.0!)
        Me.LBL_Fusszeile.Location = New System.Drawing.Point(25, 240)
        Me.LBL_Fusszeile.Name = "LBL_Fusszeile"
        Me.LBL_Fusszeile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBL_Fusszeile.Size = New System.Drawing.Size(431, 20)
        Me.LBL_Fusszeile.TabIndex = 8
        Me.LBL_Fusszeile.Text = ""
        Me.LBL_Fusszeile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmAktivierungsAssistent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(930, 269)
        Me.Controls.Add(Me.LBL_Fusszeile)
        Me.Controls.Add(Me.GB_Hauptformular)
        Me.Controls.Add(Me.GB_Status)
        Me.Controls.Add(Me.GB_Lizenzdaten)
        Me.Controls.Add(Me.BTN_Form_Prev)
        Me.Controls.Add(Me.BTN_Form_Next)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmAktivierungsAssistent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmAktivierungsAssistent"
        Me.GB_Lizenzdaten.ResumeLayout(False)
        Me.GB_Lizenzdaten.PerformLayout()
        Me.GB_Status.ResumeLayout(False)
        Me.GB_Status.PerformLayout()
        Me.GB_Hauptformular.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BTN_Form_Next As System.Windows.Forms.Button
    Friend WithEvents BTN_Form_Prev As System.Windows.Forms.Button
    Friend WithEvents GB_Lizenzdaten As System.Windows.Forms.GroupBox
    Friend WithEvents TXT_Zeile1 As System.Windows.Forms.TextBox
    Friend WithEvents LBL_Zeile1 As System.Windows.Forms.Label
    Friend WithEvents TXT_Zeile3 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_Zeile2 As System.Windows.Forms.TextBox
    Friend WithEvents LBL_Zeile3 As System.Windows.Forms.Label
    Friend WithEvents LBL_Zeile2 As System.Windows.Forms.Label
    Friend WithEvents GB_Status As System.Windows.Forms.GroupBox
    Friend WithEvents TXT_Status As System.Windows.Forms.TextBox
    Friend WithEvents LBL_Status As System.Windows.Forms.Label
    Friend WithEvents TXT_Hinweis As System.Windows.Forms.TextBox
    Friend WithEvents GB_Hauptformular As System.Windows.Forms.GroupBox
    Friend WithEvents UC_ErgebnisOnlineDeaktivierung As AssistentErgebnisOnlineDeaktivierung
    Friend WithEvents UC_AusgabeSeriennummer As AssistentAusgabeSeriennummer
    Friend WithEvents UC_Proxy As AssistentProxy
    Friend WithEvents UC_Testzeitraum As AssistentTestzeitraum
    Friend WithEvents UC_OfflineAktivierungPerTelefon As AssistentOfflineAktivierungPerTelefon
    Friend WithEvents UC_AnforderungPerTelefon As AssistentAnforderungPerTelefon
    Friend WithEvents UC_AnforderungPerFax As AssistentAnforderungPerFax
    Friend WithEvents UC_AnforderungPerEmail As AssistentAnforderungPerEmail
    Friend WithEvents UC_AuswahlAnforderungsMethode As AssistentAuswahlAnforderungsMethode
    Friend WithEvents UC_ErgebnisOfflineAktivierung As AssistentErgebnisOfflineAktivierung
    Friend WithEvents UC_OfflineAktivierung As AssistentOfflineAktivierung
    Friend WithEvents UC_WarteAufErgebnisDerOnlineAktivitaeten As AssistentWarteAufErgebnisDerOnlineAktivitaeten
    Friend WithEvents UC_Start As AssistentStart
    Friend WithEvents UC_EingabeSeriennummer As AssistentEingabeSeriennummer
    Friend WithEvents UC_ErgebnisOnlineAktivierung As AssistentErgebnisOnlineAktivierung
    Friend WithEvents UC_AnforderungErfolgreich As AssistentAnforderungErfolgreich
    Friend WithEvents UC_LizenzGueltig As AssistentLizenzGueltig
    Friend WithEvents LBL_Fusszeile As System.Windows.Forms.Label
End Class
