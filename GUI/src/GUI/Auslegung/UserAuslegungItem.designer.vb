Namespace GUI.Auslegung
Partial Class UserAuslegungItem
    Inherits System.Windows.Forms.UserControl

    'The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label11 = New Galnelio.Controls.Label()
        Me.Label10 = New Galnelio.Controls.LabelLanguage()
        Me.lDachhoeheFrom = New Galnelio.Controls.LabelLanguage()
        Me.lWindgeschwindigkeitFrom = New Galnelio.Controls.LabelLanguage()
        Me.lWindzoneFrom = New Galnelio.Controls.LabelLanguage()
        Me.lBeschreibungFrom = New Galnelio.Controls.LabelLanguage()
        Me.lOrtFrom = New Galnelio.Controls.LabelLanguage()
        Me.lblDachneigungFrom = New Galnelio.Controls.LabelLanguage()
        Me.pbStirnanzahlUnten = New Galnelio.Controls.PictureBox()
        Me.Label1 = New Galnelio.Controls.Label()
        Me.Label2 = New Galnelio.Controls.Label()
        Me.pbDachneigung = New Galnelio.Controls.PictureBox()
        Me.pbGebaeudehoehe = New Galnelio.Controls.PictureBox()
        Me.pbDachhoehe = New Galnelio.Controls.PictureBox()
        Me.pbSchneelastNachOption = New Galnelio.Controls.PictureBox()
        Me.pbBeschreibung = New Galnelio.Controls.PictureBox()
        Me.pbWindzone = New Galnelio.Controls.PictureBox()
        Me.pbSchneelastNachWert = New Galnelio.Controls.PictureBox()
        Me.pbWindgeschwindigkeit = New Galnelio.Controls.PictureBox()
        Me.pbOrt = New Galnelio.Controls.PictureBox()
        Me.pbBemerkung = New Galnelio.Controls.PictureBox()
        Me.Label12 = New Galnelio.Controls.LabelLanguage()
        CType(Me.pbStirnanzahlUnten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDachneigung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbGebaeudehoehe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDachhoehe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSchneelastNachOption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBeschreibung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbWindzone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSchneelastNachWert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbWindgeschwindigkeit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbOrt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBemerkung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("", 9.0!)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(12, 177)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(314, 20)
        Me.Label11.TabIndex = 54
        Me.Label11.UseCompatibleTextRendering = True
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("", 9.0!)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(398, 205)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(252, 20)
        Me.Label10.TabIndex = 46
        Me.Label10.Text = "m²"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.TextKey = "m²"
        Me.Label10.UseCompatibleTextRendering = True
        '
        'lDachhoeheFrom
        '
        Me.lDachhoeheFrom.BackColor = System.Drawing.Color.Transparent
        Me.lDachhoeheFrom.Font = New System.Drawing.Font("", 9.0!)
        Me.lDachhoeheFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lDachhoeheFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lDachhoeheFrom.Location = New System.Drawing.Point(93, -5)
        Me.lDachhoeheFrom.Name = "lDachhoeheFrom"
        Me.lDachhoeheFrom.Size = New System.Drawing.Size(137, 20)
        Me.lDachhoeheFrom.TabIndex = 53
        Me.lDachhoeheFrom.Text = "Mit Gebäude"
        Me.lDachhoeheFrom.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lDachhoeheFrom.TextKey = "Mit Gebäude"
        Me.lDachhoeheFrom.UseCompatibleTextRendering = True
        Me.lDachhoeheFrom.Visible = False
        '
        'lWindgeschwindigkeitFrom
        '
        Me.lWindgeschwindigkeitFrom.BackColor = System.Drawing.Color.Transparent
        Me.lWindgeschwindigkeitFrom.Font = New System.Drawing.Font("", 9.0!)
        Me.lWindgeschwindigkeitFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lWindgeschwindigkeitFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lWindgeschwindigkeitFrom.Location = New System.Drawing.Point(207, -5)
        Me.lWindgeschwindigkeitFrom.Name = "lWindgeschwindigkeitFrom"
        Me.lWindgeschwindigkeitFrom.Size = New System.Drawing.Size(137, 20)
        Me.lWindgeschwindigkeitFrom.TabIndex = 52
        Me.lWindgeschwindigkeitFrom.Text = "Umgebungswind"
        Me.lWindgeschwindigkeitFrom.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lWindgeschwindigkeitFrom.TextKey = "Umgebungswind"
        Me.lWindgeschwindigkeitFrom.UseCompatibleTextRendering = True
        Me.lWindgeschwindigkeitFrom.Visible = False
        '
        'lWindzoneFrom
        '
        Me.lWindzoneFrom.BackColor = System.Drawing.Color.Transparent
        Me.lWindzoneFrom.Font = New System.Drawing.Font("", 9.0!)
        Me.lWindzoneFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lWindzoneFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lWindzoneFrom.Location = New System.Drawing.Point(337, -5)
        Me.lWindzoneFrom.Name = "lWindzoneFrom"
        Me.lWindzoneFrom.Size = New System.Drawing.Size(137, 20)
        Me.lWindzoneFrom.TabIndex = 51
        Me.lWindzoneFrom.Text = "Windzone"
        Me.lWindzoneFrom.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lWindzoneFrom.TextKey = "Windzone"
        Me.lWindzoneFrom.UseCompatibleTextRendering = True
        Me.lWindzoneFrom.Visible = False
        '
        'lBeschreibungFrom
        '
        Me.lBeschreibungFrom.BackColor = System.Drawing.Color.Transparent
        Me.lBeschreibungFrom.Font = New System.Drawing.Font("", 9.0!)
        Me.lBeschreibungFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lBeschreibungFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lBeschreibungFrom.Location = New System.Drawing.Point(471, -5)
        Me.lBeschreibungFrom.Name = "lBeschreibungFrom"
        Me.lBeschreibungFrom.Size = New System.Drawing.Size(88, 20)
        Me.lBeschreibungFrom.TabIndex = 50
        Me.lBeschreibungFrom.Text = "Beschreibung"
        Me.lBeschreibungFrom.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lBeschreibungFrom.TextKey = "Beschreibung"
        Me.lBeschreibungFrom.UseCompatibleTextRendering = True
        Me.lBeschreibungFrom.Visible = False
        '
        'lOrtFrom
        '
        Me.lOrtFrom.BackColor = System.Drawing.Color.Transparent
        Me.lOrtFrom.Font = New System.Drawing.Font("", 9.0!)
        Me.lOrtFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lOrtFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lOrtFrom.Location = New System.Drawing.Point(563, -5)
        Me.lOrtFrom.Name = "lOrtFrom"
        Me.lOrtFrom.Size = New System.Drawing.Size(134, 20)
        Me.lOrtFrom.TabIndex = 49
        Me.lOrtFrom.Text = "2 m²"
        Me.lOrtFrom.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lOrtFrom.TextKey = "2 m²"
        Me.lOrtFrom.UseCompatibleTextRendering = True
        Me.lOrtFrom.Visible = False
        '
        'lblDachneigungFrom
        '
        Me.lblDachneigungFrom.BackColor = System.Drawing.Color.Transparent
        Me.lblDachneigungFrom.Font = New System.Drawing.Font("", 9.0!)
        Me.lblDachneigungFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblDachneigungFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblDachneigungFrom.Location = New System.Drawing.Point(3, -5)
        Me.lblDachneigungFrom.Name = "lblDachneigungFrom"
        Me.lblDachneigungFrom.Size = New System.Drawing.Size(81, 20)
        Me.lblDachneigungFrom.TabIndex = 48
        Me.lblDachneigungFrom.Text = "Zieldachneigung"
        Me.lblDachneigungFrom.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblDachneigungFrom.TextKey = "Zieldachneigung"
        Me.lblDachneigungFrom.UseCompatibleTextRendering = True
        Me.lblDachneigungFrom.Visible = False
        '
        'pbStirnanzahlUnten
        '
        Me.pbStirnanzahlUnten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbStirnanzahlUnten.Location = New System.Drawing.Point(12, 15)
        Me.pbStirnanzahlUnten.Name = "pbStirnanzahlUnten"
        Me.pbStirnanzahlUnten.Size = New System.Drawing.Size(72, 161)
        Me.pbStirnanzahlUnten.TabIndex = 38
        Me.pbStirnanzahlUnten.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(656, 205)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(27, 20)
        Me.Label1.TabIndex = 47
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.UseCompatibleTextRendering = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(370, 177)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(316, 27)
        Me.Label2.TabIndex = 43
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label2.UseCompatibleTextRendering = True
        '
        'pbDachneigung
        '
        Me.pbDachneigung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbDachneigung.Location = New System.Drawing.Point(594, 15)
        Me.pbDachneigung.Name = "pbDachneigung"
        Me.pbDachneigung.Size = New System.Drawing.Size(92, 161)
        Me.pbDachneigung.TabIndex = 29
        Me.pbDachneigung.TabStop = False
        '
        'pbGebaeudehoehe
        '
        Me.pbGebaeudehoehe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbGebaeudehoehe.Location = New System.Drawing.Point(544, 15)
        Me.pbGebaeudehoehe.Name = "pbGebaeudehoehe"
        Me.pbGebaeudehoehe.Size = New System.Drawing.Size(50, 161)
        Me.pbGebaeudehoehe.TabIndex = 30
        Me.pbGebaeudehoehe.TabStop = False
        '
        'pbDachhoehe
        '
        Me.pbDachhoehe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbDachhoehe.Location = New System.Drawing.Point(494, 15)
        Me.pbDachhoehe.Name = "pbDachhoehe"
        Me.pbDachhoehe.Size = New System.Drawing.Size(50, 161)
        Me.pbDachhoehe.TabIndex = 31
        Me.pbDachhoehe.TabStop = False
        '
        'pbSchneelastNachOption
        '
        Me.pbSchneelastNachOption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbSchneelastNachOption.Location = New System.Drawing.Point(444, 15)
        Me.pbSchneelastNachOption.Name = "pbSchneelastNachOption"
        Me.pbSchneelastNachOption.Size = New System.Drawing.Size(50, 161)
        Me.pbSchneelastNachOption.TabIndex = 32
        Me.pbSchneelastNachOption.TabStop = False
        '
        'pbBeschreibung
        '
        Me.pbBeschreibung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbBeschreibung.Location = New System.Drawing.Point(364, 15)
        Me.pbBeschreibung.Name = "pbBeschreibung"
        Me.pbBeschreibung.Size = New System.Drawing.Size(80, 161)
        Me.pbBeschreibung.TabIndex = 33
        Me.pbBeschreibung.TabStop = False
        '
        'pbWindzone
        '
        Me.pbWindzone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbWindzone.Location = New System.Drawing.Point(314, 15)
        Me.pbWindzone.Name = "pbWindzone"
        Me.pbWindzone.Size = New System.Drawing.Size(50, 161)
        Me.pbWindzone.TabIndex = 34
        Me.pbWindzone.TabStop = False
        '
        'pbSchneelastNachWert
        '
        Me.pbSchneelastNachWert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbSchneelastNachWert.Location = New System.Drawing.Point(184, 15)
        Me.pbSchneelastNachWert.Name = "pbSchneelastNachWert"
        Me.pbSchneelastNachWert.Size = New System.Drawing.Size(50, 161)
        Me.pbSchneelastNachWert.TabIndex = 36
        Me.pbSchneelastNachWert.TabStop = False
        '
        'pbWindgeschwindigkeit
        '
        Me.pbWindgeschwindigkeit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbWindgeschwindigkeit.Location = New System.Drawing.Point(234, 15)
        Me.pbWindgeschwindigkeit.Name = "pbWindgeschwindigkeit"
        Me.pbWindgeschwindigkeit.Size = New System.Drawing.Size(80, 161)
        Me.pbWindgeschwindigkeit.TabIndex = 35
        Me.pbWindgeschwindigkeit.TabStop = False
        '
        'pbOrt
        '
        Me.pbOrt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbOrt.Location = New System.Drawing.Point(134, 15)
        Me.pbOrt.Name = "pbOrt"
        Me.pbOrt.Size = New System.Drawing.Size(50, 161)
        Me.pbOrt.TabIndex = 37
        Me.pbOrt.TabStop = False
        '
        'pbBemerkung
        '
        Me.pbBemerkung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbBemerkung.Location = New System.Drawing.Point(84, 15)
        Me.pbBemerkung.Name = "pbBemerkung"
        Me.pbBemerkung.Size = New System.Drawing.Size(50, 161)
        Me.pbBemerkung.TabIndex = 39
        Me.pbBemerkung.TabStop = False
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("", 9.0!)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(12, 205)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(231, 20)
        Me.Label12.TabIndex = 42
        Me.Label12.TextKey = Nothing
        Me.Label12.UseCompatibleTextRendering = True
        '
        'UserAuslegungItem
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lDachhoeheFrom)
        Me.Controls.Add(Me.lWindgeschwindigkeitFrom)
        Me.Controls.Add(Me.lWindzoneFrom)
        Me.Controls.Add(Me.lBeschreibungFrom)
        Me.Controls.Add(Me.lOrtFrom)
        Me.Controls.Add(Me.lblDachneigungFrom)
        Me.Controls.Add(Me.pbStirnanzahlUnten)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pbDachneigung)
        Me.Controls.Add(Me.pbGebaeudehoehe)
        Me.Controls.Add(Me.pbDachhoehe)
        Me.Controls.Add(Me.pbSchneelastNachOption)
        Me.Controls.Add(Me.pbBeschreibung)
        Me.Controls.Add(Me.pbWindzone)
        Me.Controls.Add(Me.pbSchneelastNachWert)
        Me.Controls.Add(Me.pbWindgeschwindigkeit)
        Me.Controls.Add(Me.pbOrt)
        Me.Controls.Add(Me.pbBemerkung)
        Me.Controls.Add(Me.Label12)
        Me.Name = "UserAuslegungItem"
        Me.Size = New System.Drawing.Size(700, 225)
        CType(Me.pbStirnanzahlUnten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbDachneigung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbGebaeudehoehe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbDachhoehe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSchneelastNachOption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBeschreibung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbWindzone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSchneelastNachWert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbWindgeschwindigkeit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbOrt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBemerkung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
