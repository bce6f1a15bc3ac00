Namespace GUI.Warenkorb
Partial Class UserPreiskalkulation_WelroNo
    Inherits Galnelio.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserPreiskalkulation_WelroNo))
        Me.GrpPreiskalkulation = New Galnelio.Controls.GroupBoxLanguage()
        Me.BtnMitte = New Galnelio.Controls.ButtonLanguage()
        Me.BtnLinks = New Galnelio.Controls.ButtonLanguage()
        Me.TlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.TlpKalkulation = New System.Windows.Forms.TableLayoutPanel()
        Me.LblEinheitUnterkopf = New Galnelio.Controls.LabelLanguage()
        Me.LblWertUnterkopf = New Galnelio.Controls.LabelMaskedLanguage()
        Me.LblUnterueberschrift = New Galnelio.Controls.LabelLanguage()
        Me.TxtSumme3 = New Galnelio.Controls.TextBoxMaskedLanguage()
        Me.LblEinheit5 = New Galnelio.Controls.LabelLanguage()
        Me.LblEinheit4 = New Galnelio.Controls.LabelLanguage()
        Me.LblEinheit3 = New Galnelio.Controls.LabelLanguage()
        Me.LblEinheit2 = New Galnelio.Controls.LabelLanguage()
        Me.LblEinheit1 = New Galnelio.Controls.LabelLanguage()
        Me.TxtPreis5 = New Galnelio.Controls.TextBoxMaskedLanguage()
        Me.LblPos5 = New Galnelio.Controls.LabelLanguage()
        Me.TxtPreis1 = New Galnelio.Controls.TextBoxMaskedLanguage()
        Me.LblPos1 = New Galnelio.Controls.LabelLanguage()
        Me.TxtBezeichnung1 = New Galnelio.Controls.TextBoxMaskedLanguage()
        Me.LblPos2 = New Galnelio.Controls.LabelLanguage()
        Me.LblPos3 = New Galnelio.Controls.LabelLanguage()
        Me.LblPos4 = New Galnelio.Controls.LabelLanguage()
        Me.TxtBezeichnung2 = New Galnelio.Controls.TextBoxMaskedLanguage()
        Me.TxtBezeichnung3 = New Galnelio.Controls.TextBoxMaskedLanguage()
        Me.TxtBezeichnung4 = New Galnelio.Controls.TextBoxMaskedLanguage()
        Me.TxtBezeichnung5 = New Galnelio.Controls.TextBoxMaskedLanguage()
        Me.TxtPreis2 = New Galnelio.Controls.TextBoxMaskedLanguage()
        Me.TxtPreis3 = New Galnelio.Controls.TextBoxMaskedLanguage()
        Me.TxtPreis4 = New Galnelio.Controls.TextBoxMaskedLanguage()
        Me.LblSummeEinheit3 = New Galnelio.Controls.LabelLanguage()
        Me.LblGesamtEinheit = New Galnelio.Controls.LabelLanguage()
        Me.LblGesamt = New Galnelio.Controls.LabelLanguage()
        Me.LblGesamtWert = New Galnelio.Controls.LabelMaskedLanguage()
        Me.LblSumme1 = New Galnelio.Controls.LabelLanguage()
        Me.LblSummeWert1 = New Galnelio.Controls.LabelMaskedLanguage()
        Me.LblSummeEinheit1 = New Galnelio.Controls.LabelLanguage()
        Me.LblSummeEinheit2 = New Galnelio.Controls.LabelLanguage()
        Me.LblSummeWert2 = New Galnelio.Controls.LabelMaskedLanguage()
        Me.LblSumme2 = New Galnelio.Controls.LabelLanguage()
        Me.LblSumme3 = New Galnelio.Controls.LabelLanguage()
        Me.TlpKopf = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnRechts = New Galnelio.Controls.ButtonLanguage()
        Me.LblWertKopf = New Galnelio.Controls.LabelMaskedLanguage()
        Me.LblEinheitKopf = New Galnelio.Controls.LabelLanguage()
        Me.LblUeberschrift = New Galnelio.Controls.LabelLanguage()
        Me.GrpPreiskalkulation.SuspendLayout()
        Me.TlpMain.SuspendLayout()
        Me.TlpKalkulation.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrpPreiskalkulation
        '
        Me.GrpPreiskalkulation.AutoSize = True
        Me.GrpPreiskalkulation.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.GrpPreiskalkulation.Controls.Add(Me.BtnRechts)
        Me.GrpPreiskalkulation.Controls.Add(Me.TlpMain)
        Me.GrpPreiskalkulation.Controls.Add(Me.BtnLinks)
        Me.GrpPreiskalkulation.Controls.Add(Me.BtnMitte)
        Me.GrpPreiskalkulation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpPreiskalkulation.Enabled = False
        Me.GrpPreiskalkulation.Location = New System.Drawing.Point(0, 0)
        Me.GrpPreiskalkulation.Margin = New System.Windows.Forms.Padding(0)
        Me.GrpPreiskalkulation.Name = "GrpPreiskalkulation"
        Me.GrpPreiskalkulation.Padding = New System.Windows.Forms.Padding(8, 28, 8, 0)
        Me.GrpPreiskalkulation.Size = New System.Drawing.Size(681, 388)
        Me.GrpPreiskalkulation.TabIndex = 0
        Me.GrpPreiskalkulation.Text = "GrpPreiskalkulation"
        Me.GrpPreiskalkulation.TextID = Nothing
        '
        'BtnMitte
        '
        Me.BtnMitte.AllowDrop = True
        Me.BtnMitte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnMitte.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.BtnMitte.BackgroundImage = CType(resources.GetObject("BtnMitte.BackgroundImage"), System.Drawing.Image)
        Me.BtnMitte.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnMitte.Enabled = False
        Me.BtnMitte.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnMitte.Location = New System.Drawing.Point(190, 362)
        Me.BtnMitte.Name = "BtnMitte"
        Me.BtnMitte.PictureClick = Nothing
        Me.BtnMitte.PictureHover = Nothing
        Me.BtnMitte.PictureNormal = Nothing
        Me.BtnMitte.Size = New System.Drawing.Size(159, 23)
        Me.BtnMitte.TabIndex = 5
        Me.BtnMitte.Text = "BtnMitte"
        '
        'BtnLinks
        '
        Me.BtnLinks.AllowDrop = True
        Me.BtnLinks.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnLinks.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.BtnLinks.BackgroundImage = CType(resources.GetObject("BtnLinks.BackgroundImage"), System.Drawing.Image)
        Me.BtnLinks.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnLinks.Enabled = False
        Me.BtnLinks.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnLinks.Location = New System.Drawing.Point(11, 362)
        Me.BtnLinks.Name = "BtnLinks"
        Me.BtnLinks.PictureClick = Nothing
        Me.BtnLinks.PictureHover = Nothing
        Me.BtnLinks.PictureNormal = Nothing
        Me.BtnLinks.Size = New System.Drawing.Size(160, 23)
        Me.BtnLinks.TabIndex = 1
        Me.BtnLinks.Text = "BtnLinks"
        '
        'TlpMain
        '
        Me.TlpMain.AutoSize = True
        Me.TlpMain.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TlpMain.ColumnCount = 1
        Me.TlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TlpMain.Controls.Add(Me.TlpKalkulation, 0, 1)
        Me.TlpMain.Controls.Add(Me.TlpKopf, 0, 0)
        Me.TlpMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.TlpMain.Location = New System.Drawing.Point(3, 3)
        Me.TlpMain.Name = "TlpMain"
        Me.TlpMain.RowCount = 2
        Me.TlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TlpMain.Size = New System.Drawing.Size(667, 303)
        Me.TlpMain.TabIndex = 0
        '
        'TlpKalkulation
        '
        Me.TlpKalkulation.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TlpKalkulation.AutoSize = True
        Me.TlpKalkulation.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TlpKalkulation.ColumnCount = 4
        Me.TlpKalkulation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TlpKalkulation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TlpKalkulation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TlpKalkulation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TlpKalkulation.Controls.Add(Me.LblEinheitUnterkopf, 3, 1)
        Me.TlpKalkulation.Controls.Add(Me.LblWertUnterkopf, 2, 1)
        Me.TlpKalkulation.Controls.Add(Me.LblUnterueberschrift, 1, 1)
        Me.TlpKalkulation.Controls.Add(Me.TxtSumme3, 2, 11)
        Me.TlpKalkulation.Controls.Add(Me.LblEinheit5, 3, 7)
        Me.TlpKalkulation.Controls.Add(Me.LblEinheit4, 3, 6)
        Me.TlpKalkulation.Controls.Add(Me.LblEinheit3, 3, 5)
        Me.TlpKalkulation.Controls.Add(Me.LblEinheit2, 3, 4)
        Me.TlpKalkulation.Controls.Add(Me.LblEinheit1, 3, 3)
        Me.TlpKalkulation.Controls.Add(Me.TxtPreis5, 2, 7)
        Me.TlpKalkulation.Controls.Add(Me.LblPos5, 0, 7)
        Me.TlpKalkulation.Controls.Add(Me.TxtPreis1, 2, 3)
        Me.TlpKalkulation.Controls.Add(Me.LblPos1, 0, 3)
        Me.TlpKalkulation.Controls.Add(Me.TxtBezeichnung1, 1, 3)
        Me.TlpKalkulation.Controls.Add(Me.LblPos2, 0, 4)
        Me.TlpKalkulation.Controls.Add(Me.LblPos3, 0, 5)
        Me.TlpKalkulation.Controls.Add(Me.LblPos4, 0, 6)
        Me.TlpKalkulation.Controls.Add(Me.TxtBezeichnung2, 1, 4)
        Me.TlpKalkulation.Controls.Add(Me.TxtBezeichnung3, 1, 5)
        Me.TlpKalkulation.Controls.Add(Me.TxtBezeichnung4, 1, 6)
        Me.TlpKalkulation.Controls.Add(Me.TxtBezeichnung5, 1, 7)
        Me.TlpKalkulation.Controls.Add(Me.TxtPreis2, 2, 4)
        Me.TlpKalkulation.Controls.Add(Me.TxtPreis3, 2, 5)
        Me.TlpKalkulation.Controls.Add(Me.TxtPreis4, 2, 6)
        Me.TlpKalkulation.Controls.Add(Me.LblSummeEinheit3, 3, 11)
        Me.TlpKalkulation.Controls.Add(Me.LblGesamtEinheit, 3, 13)
        Me.TlpKalkulation.Controls.Add(Me.LblGesamt, 1, 13)
        Me.TlpKalkulation.Controls.Add(Me.LblGesamtWert, 2, 13)
        Me.TlpKalkulation.Controls.Add(Me.LblSumme1, 1, 9)
        Me.TlpKalkulation.Controls.Add(Me.LblSummeWert1, 2, 9)
        Me.TlpKalkulation.Controls.Add(Me.LblSummeEinheit1, 3, 9)
        Me.TlpKalkulation.Controls.Add(Me.LblSummeEinheit2, 3, 10)
        Me.TlpKalkulation.Controls.Add(Me.LblSummeWert2, 2, 10)
        Me.TlpKalkulation.Controls.Add(Me.LblSumme2, 1, 10)
        Me.TlpKalkulation.Controls.Add(Me.LblSumme3, 1, 11)
        Me.TlpKalkulation.Controls.Add(Me.LblWertKopf, 2, 0)
        Me.TlpKalkulation.Controls.Add(Me.LblEinheitKopf, 3, 0)
        Me.TlpKalkulation.Controls.Add(Me.LblUeberschrift, 1, 0)
        Me.TlpKalkulation.Cursor = System.Windows.Forms.Cursors.Default
        Me.TlpKalkulation.Location = New System.Drawing.Point(0, 15)
        Me.TlpKalkulation.Margin = New System.Windows.Forms.Padding(0, 15, 0, 0)
        Me.TlpKalkulation.Name = "TlpKalkulation"
        Me.TlpKalkulation.RowCount = 14
        Me.TlpKalkulation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TlpKalkulation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TlpKalkulation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TlpKalkulation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TlpKalkulation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TlpKalkulation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TlpKalkulation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TlpKalkulation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TlpKalkulation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TlpKalkulation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TlpKalkulation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TlpKalkulation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TlpKalkulation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TlpKalkulation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TlpKalkulation.Size = New System.Drawing.Size(667, 288)
        Me.TlpKalkulation.TabIndex = 2
        '
        'LblEinheitUnterkopf
        '
        Me.LblEinheitUnterkopf.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblEinheitUnterkopf.AutoSize = True
        Me.LblEinheitUnterkopf.BackColor = System.Drawing.Color.Transparent
        Me.LblEinheitUnterkopf.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblEinheitUnterkopf.ForeColor = System.Drawing.Color.Black
        Me.LblEinheitUnterkopf.ForeColor = System.Drawing.Color.Black
        Me.LblEinheitUnterkopf.Location = New System.Drawing.Point(547, 31)
        Me.LblEinheitUnterkopf.MinimumSize = New System.Drawing.Size(30, 13)
        Me.LblEinheitUnterkopf.Name = "LblEinheitUnterkopf"
        Me.LblEinheitUnterkopf.Size = New System.Drawing.Size(30, 13)
        Me.LblEinheitUnterkopf.TabIndex = 12
        Me.LblEinheitUnterkopf.Text = "-"
        Me.LblEinheitUnterkopf.TextID = "-"
        Me.LblEinheitUnterkopf.UseCompatibleTextRendering = True
        '
        'LblWertUnterkopf
        '
        Me.LblWertUnterkopf.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LblWertUnterkopf.AutoSize = True
        Me.LblWertUnterkopf.BackColor = System.Drawing.Color.Transparent
        Me.LblWertUnterkopf.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblWertUnterkopf.ForeColor = System.Drawing.Color.Black
        Me.LblWertUnterkopf.Format = Nothing
        Me.LblWertUnterkopf.Location = New System.Drawing.Point(492, 26)
        Me.LblWertUnterkopf.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.LblWertUnterkopf.MinimumSize = New System.Drawing.Size(49, 13)
        Me.LblWertUnterkopf.Name = "LblWertUnterkopf"
        Me.LblWertUnterkopf.Size = New System.Drawing.Size(49, 22)
        Me.LblWertUnterkopf.TabIndex = 1
        Me.LblWertUnterkopf.Text = "0"
        Me.LblWertUnterkopf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblWertUnterkopf.UseCompatibleTextRendering = True
        Me.LblWertUnterkopf.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'LblUnterueberschrift
        '
        Me.LblUnterueberschrift.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LblUnterueberschrift.AutoSize = True
        Me.LblUnterueberschrift.BackColor = System.Drawing.Color.Transparent
        Me.LblUnterueberschrift.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblUnterueberschrift.ForeColor = System.Drawing.Color.Black
        Me.LblUnterueberschrift.ForeColor = System.Drawing.Color.Black
        Me.LblUnterueberschrift.Location = New System.Drawing.Point(38, 26)
        Me.LblUnterueberschrift.Name = "LblUnterueberschrift"
        Me.LblUnterueberschrift.Size = New System.Drawing.Size(272, 22)
        Me.LblUnterueberschrift.TabIndex = 0
        Me.LblUnterueberschrift.Text = "LblUnterueberschrift"
        Me.LblUnterueberschrift.TextID = "LblUnterueberschrift"
        Me.LblUnterueberschrift.UseCompatibleTextRendering = True
        '
        'TxtSumme3
        '
        Me.TxtSumme3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtSumme3.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtSumme3.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtSumme3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtSumme3.CheckRange = True
        Me.TxtSumme3.EmptyIfZero = True
        Me.TxtSumme3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.TxtSumme3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtSumme3.Location = New System.Drawing.Point(444, 236)
        Me.TxtSumme3.Margin = New System.Windows.Forms.Padding(125, 3, 0, 3)
        Me.TxtSumme3.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.TxtSumme3.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.TxtSumme3.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.TxtSumme3.Name = "TxtSumme3"
        Me.TxtSumme3.ReadOnly = True
        Me.TxtSumme3.RoundValue = True
        Me.TxtSumme3.Size = New System.Drawing.Size(100, 17)
        Me.TxtSumme3.TabIndex = 23
        Me.TxtSumme3.Text = "0"
        Me.TxtSumme3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtSumme3.TextID = ""
        Me.TxtSumme3.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'LblEinheit5
        '
        Me.LblEinheit5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblEinheit5.AutoSize = True
        Me.LblEinheit5.BackColor = System.Drawing.Color.Transparent
        Me.LblEinheit5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblEinheit5.ForeColor = System.Drawing.Color.Black
        Me.LblEinheit5.ForeColor = System.Drawing.Color.Black
        Me.LblEinheit5.Location = New System.Drawing.Point(547, 161)
        Me.LblEinheit5.MinimumSize = New System.Drawing.Size(30, 13)
        Me.LblEinheit5.Name = "LblEinheit5"
        Me.LblEinheit5.Size = New System.Drawing.Size(30, 13)
        Me.LblEinheit5.TabIndex = 19
        Me.LblEinheit5.Text = "-"
        Me.LblEinheit5.TextID = "-"
        Me.LblEinheit5.UseCompatibleTextRendering = True
        '
        'LblEinheit4
        '
        Me.LblEinheit4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblEinheit4.AutoSize = True
        Me.LblEinheit4.BackColor = System.Drawing.Color.Transparent
        Me.LblEinheit4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblEinheit4.ForeColor = System.Drawing.Color.Black
        Me.LblEinheit4.ForeColor = System.Drawing.Color.Black
        Me.LblEinheit4.Location = New System.Drawing.Point(547, 136)
        Me.LblEinheit4.MinimumSize = New System.Drawing.Size(30, 13)
        Me.LblEinheit4.Name = "LblEinheit4"
        Me.LblEinheit4.Size = New System.Drawing.Size(30, 13)
        Me.LblEinheit4.TabIndex = 15
        Me.LblEinheit4.Text = "-"
        Me.LblEinheit4.TextID = "-"
        Me.LblEinheit4.UseCompatibleTextRendering = True
        '
        'LblEinheit3
        '
        Me.LblEinheit3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblEinheit3.AutoSize = True
        Me.LblEinheit3.BackColor = System.Drawing.Color.Transparent
        Me.LblEinheit3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblEinheit3.ForeColor = System.Drawing.Color.Black
        Me.LblEinheit3.ForeColor = System.Drawing.Color.Black
        Me.LblEinheit3.Location = New System.Drawing.Point(547, 111)
        Me.LblEinheit3.MinimumSize = New System.Drawing.Size(30, 13)
        Me.LblEinheit3.Name = "LblEinheit3"
        Me.LblEinheit3.Size = New System.Drawing.Size(30, 13)
        Me.LblEinheit3.TabIndex = 11
        Me.LblEinheit3.Text = "-"
        Me.LblEinheit3.TextID = "-"
        Me.LblEinheit3.UseCompatibleTextRendering = True
        '
        'LblEinheit2
        '
        Me.LblEinheit2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblEinheit2.AutoSize = True
        Me.LblEinheit2.BackColor = System.Drawing.Color.Transparent
        Me.LblEinheit2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblEinheit2.ForeColor = System.Drawing.Color.Black
        Me.LblEinheit2.ForeColor = System.Drawing.Color.Black
        Me.LblEinheit2.Location = New System.Drawing.Point(547, 86)
        Me.LblEinheit2.MinimumSize = New System.Drawing.Size(30, 13)
        Me.LblEinheit2.Name = "LblEinheit2"
        Me.LblEinheit2.Size = New System.Drawing.Size(30, 13)
        Me.LblEinheit2.TabIndex = 7
        Me.LblEinheit2.Text = "-"
        Me.LblEinheit2.TextID = "-"
        Me.LblEinheit2.UseCompatibleTextRendering = True
        '
        'LblEinheit1
        '
        Me.LblEinheit1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblEinheit1.AutoSize = True
        Me.LblEinheit1.BackColor = System.Drawing.Color.Transparent
        Me.LblEinheit1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblEinheit1.ForeColor = System.Drawing.Color.Black
        Me.LblEinheit1.ForeColor = System.Drawing.Color.Black
        Me.LblEinheit1.Location = New System.Drawing.Point(547, 61)
        Me.LblEinheit1.MinimumSize = New System.Drawing.Size(30, 13)
        Me.LblEinheit1.Name = "LblEinheit1"
        Me.LblEinheit1.Size = New System.Drawing.Size(30, 13)
        Me.LblEinheit1.TabIndex = 3
        Me.LblEinheit1.Text = "-"
        Me.LblEinheit1.TextID = "-"
        Me.LblEinheit1.UseCompatibleTextRendering = True
        '
        'TxtPreis5
        '
        Me.TxtPreis5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtPreis5.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtPreis5.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtPreis5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtPreis5.CheckRange = True
        Me.TxtPreis5.EmptyIfZero = True
        Me.TxtPreis5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.TxtPreis5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtPreis5.Location = New System.Drawing.Point(444, 158)
        Me.TxtPreis5.Margin = New System.Windows.Forms.Padding(125, 3, 0, 3)
        Me.TxtPreis5.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.TxtPreis5.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.TxtPreis5.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.TxtPreis5.Name = "TxtPreis5"
        Me.TxtPreis5.ReadOnly = True
        Me.TxtPreis5.RoundValue = True
        Me.TxtPreis5.Size = New System.Drawing.Size(100, 17)
        Me.TxtPreis5.TabIndex = 18
        Me.TxtPreis5.Text = "0"
        Me.TxtPreis5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtPreis5.TextID = ""
        Me.TxtPreis5.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'LblPos5
        '
        Me.LblPos5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LblPos5.AutoSize = True
        Me.LblPos5.BackColor = System.Drawing.Color.Transparent
        Me.LblPos5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblPos5.ForeColor = System.Drawing.Color.Black
        Me.LblPos5.ForeColor = System.Drawing.Color.Black
        Me.LblPos5.Location = New System.Drawing.Point(3, 156)
        Me.LblPos5.Name = "LblPos5"
        Me.LblPos5.Size = New System.Drawing.Size(29, 22)
        Me.LblPos5.TabIndex = 16
        Me.LblPos5.Text = "LblPos5"
        Me.LblPos5.TextID = "LblPos5"
        Me.LblPos5.UseCompatibleTextRendering = True
        '
        'TxtPreis1
        '
        Me.TxtPreis1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtPreis1.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtPreis1.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtPreis1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtPreis1.CheckRange = True
        Me.TxtPreis1.EmptyIfZero = True
        Me.TxtPreis1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.TxtPreis1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtPreis1.Location = New System.Drawing.Point(444, 58)
        Me.TxtPreis1.Margin = New System.Windows.Forms.Padding(125, 3, 0, 3)
        Me.TxtPreis1.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.TxtPreis1.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.TxtPreis1.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.TxtPreis1.Name = "TxtPreis1"
        Me.TxtPreis1.ReadOnly = True
        Me.TxtPreis1.RoundValue = True
        Me.TxtPreis1.Size = New System.Drawing.Size(100, 17)
        Me.TxtPreis1.TabIndex = 2
        Me.TxtPreis1.Text = "0"
        Me.TxtPreis1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtPreis1.TextID = ""
        Me.TxtPreis1.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'LblPos1
        '
        Me.LblPos1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LblPos1.AutoSize = True
        Me.LblPos1.BackColor = System.Drawing.Color.Transparent
        Me.LblPos1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblPos1.ForeColor = System.Drawing.Color.Black
        Me.LblPos1.ForeColor = System.Drawing.Color.Black
        Me.LblPos1.Location = New System.Drawing.Point(3, 56)
        Me.LblPos1.Name = "LblPos1"
        Me.LblPos1.Size = New System.Drawing.Size(29, 22)
        Me.LblPos1.TabIndex = 0
        Me.LblPos1.Text = "LblPos1"
        Me.LblPos1.TextID = "LblPos1"
        Me.LblPos1.UseCompatibleTextRendering = True
        '
        'TxtBezeichnung1
        '
        Me.TxtBezeichnung1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtBezeichnung1.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBezeichnung1.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBezeichnung1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtBezeichnung1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.TxtBezeichnung1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBezeichnung1.Location = New System.Drawing.Point(38, 59)
        Me.TxtBezeichnung1.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtBezeichnung1.Name = "TxtBezeichnung1"
        Me.TxtBezeichnung1.ReadOnly = True
        Me.TxtBezeichnung1.Size = New System.Drawing.Size(278, 17)
        Me.TxtBezeichnung1.TabIndex = 1
        Me.TxtBezeichnung1.TextID = ""
        Me.TxtBezeichnung1.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.TxtBezeichnung1.WordWrap = False
        '
        'LblPos2
        '
        Me.LblPos2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LblPos2.AutoSize = True
        Me.LblPos2.BackColor = System.Drawing.Color.Transparent
        Me.LblPos2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblPos2.ForeColor = System.Drawing.Color.Black
        Me.LblPos2.ForeColor = System.Drawing.Color.Black
        Me.LblPos2.Location = New System.Drawing.Point(3, 81)
        Me.LblPos2.Name = "LblPos2"
        Me.LblPos2.Size = New System.Drawing.Size(29, 22)
        Me.LblPos2.TabIndex = 4
        Me.LblPos2.Text = "LblPos2"
        Me.LblPos2.TextID = "LblPos2"
        Me.LblPos2.UseCompatibleTextRendering = True
        '
        'LblPos3
        '
        Me.LblPos3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LblPos3.AutoSize = True
        Me.LblPos3.BackColor = System.Drawing.Color.Transparent
        Me.LblPos3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblPos3.ForeColor = System.Drawing.Color.Black
        Me.LblPos3.ForeColor = System.Drawing.Color.Black
        Me.LblPos3.Location = New System.Drawing.Point(3, 106)
        Me.LblPos3.Name = "LblPos3"
        Me.LblPos3.Size = New System.Drawing.Size(29, 22)
        Me.LblPos3.TabIndex = 8
        Me.LblPos3.Text = "LblPos3"
        Me.LblPos3.TextID = "LblPos3"
        Me.LblPos3.UseCompatibleTextRendering = True
        '
        'LblPos4
        '
        Me.LblPos4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LblPos4.AutoSize = True
        Me.LblPos4.BackColor = System.Drawing.Color.Transparent
        Me.LblPos4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblPos4.ForeColor = System.Drawing.Color.Black
        Me.LblPos4.ForeColor = System.Drawing.Color.Black
        Me.LblPos4.Location = New System.Drawing.Point(3, 131)
        Me.LblPos4.Name = "LblPos4"
        Me.LblPos4.Size = New System.Drawing.Size(29, 22)
        Me.LblPos4.TabIndex = 12
        Me.LblPos4.Text = "LblPos4"
        Me.LblPos4.TextID = "LblPos4"
        Me.LblPos4.UseCompatibleTextRendering = True
        '
        'TxtBezeichnung2
        '
        Me.TxtBezeichnung2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtBezeichnung2.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBezeichnung2.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBezeichnung2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtBezeichnung2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.TxtBezeichnung2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBezeichnung2.Location = New System.Drawing.Point(38, 84)
        Me.TxtBezeichnung2.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtBezeichnung2.Name = "TxtBezeichnung2"
        Me.TxtBezeichnung2.ReadOnly = True
        Me.TxtBezeichnung2.Size = New System.Drawing.Size(278, 17)
        Me.TxtBezeichnung2.TabIndex = 5
        Me.TxtBezeichnung2.TextID = ""
        Me.TxtBezeichnung2.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'TxtBezeichnung3
        '
        Me.TxtBezeichnung3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtBezeichnung3.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBezeichnung3.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBezeichnung3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtBezeichnung3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.TxtBezeichnung3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBezeichnung3.Location = New System.Drawing.Point(38, 109)
        Me.TxtBezeichnung3.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtBezeichnung3.Name = "TxtBezeichnung3"
        Me.TxtBezeichnung3.ReadOnly = True
        Me.TxtBezeichnung3.Size = New System.Drawing.Size(278, 17)
        Me.TxtBezeichnung3.TabIndex = 9
        Me.TxtBezeichnung3.TextID = ""
        Me.TxtBezeichnung3.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'TxtBezeichnung4
        '
        Me.TxtBezeichnung4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtBezeichnung4.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBezeichnung4.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBezeichnung4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtBezeichnung4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.TxtBezeichnung4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBezeichnung4.Location = New System.Drawing.Point(38, 134)
        Me.TxtBezeichnung4.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtBezeichnung4.Name = "TxtBezeichnung4"
        Me.TxtBezeichnung4.ReadOnly = True
        Me.TxtBezeichnung4.Size = New System.Drawing.Size(278, 17)
        Me.TxtBezeichnung4.TabIndex = 13
        Me.TxtBezeichnung4.TextID = ""
        Me.TxtBezeichnung4.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'TxtBezeichnung5
        '
        Me.TxtBezeichnung5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtBezeichnung5.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBezeichnung5.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBezeichnung5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtBezeichnung5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.TxtBezeichnung5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBezeichnung5.Location = New System.Drawing.Point(38, 159)
        Me.TxtBezeichnung5.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtBezeichnung5.Name = "TxtBezeichnung5"
        Me.TxtBezeichnung5.ReadOnly = True
        Me.TxtBezeichnung5.Size = New System.Drawing.Size(278, 17)
        Me.TxtBezeichnung5.TabIndex = 17
        Me.TxtBezeichnung5.TextID = ""
        Me.TxtBezeichnung5.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'TxtPreis2
        '
        Me.TxtPreis2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtPreis2.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtPreis2.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtPreis2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtPreis2.CheckRange = True
        Me.TxtPreis2.EmptyIfZero = True
        Me.TxtPreis2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.TxtPreis2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtPreis2.Location = New System.Drawing.Point(444, 83)
        Me.TxtPreis2.Margin = New System.Windows.Forms.Padding(125, 3, 0, 3)
        Me.TxtPreis2.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.TxtPreis2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.TxtPreis2.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.TxtPreis2.Name = "TxtPreis2"
        Me.TxtPreis2.ReadOnly = True
        Me.TxtPreis2.RoundValue = True
        Me.TxtPreis2.Size = New System.Drawing.Size(100, 17)
        Me.TxtPreis2.TabIndex = 6
        Me.TxtPreis2.Text = "0"
        Me.TxtPreis2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtPreis2.TextID = ""
        Me.TxtPreis2.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'TxtPreis3
        '
        Me.TxtPreis3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtPreis3.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtPreis3.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtPreis3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtPreis3.CheckRange = True
        Me.TxtPreis3.EmptyIfZero = True
        Me.TxtPreis3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.TxtPreis3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtPreis3.Location = New System.Drawing.Point(444, 108)
        Me.TxtPreis3.Margin = New System.Windows.Forms.Padding(125, 3, 0, 3)
        Me.TxtPreis3.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.TxtPreis3.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.TxtPreis3.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.TxtPreis3.Name = "TxtPreis3"
        Me.TxtPreis3.ReadOnly = True
        Me.TxtPreis3.RoundValue = True
        Me.TxtPreis3.Size = New System.Drawing.Size(100, 17)
        Me.TxtPreis3.TabIndex = 10
        Me.TxtPreis3.Text = "0"
        Me.TxtPreis3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtPreis3.TextID = ""
        Me.TxtPreis3.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'TxtPreis4
        '
        Me.TxtPreis4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtPreis4.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtPreis4.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtPreis4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtPreis4.CheckRange = True
        Me.TxtPreis4.EmptyIfZero = True
        Me.TxtPreis4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.TxtPreis4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtPreis4.Location = New System.Drawing.Point(444, 133)
        Me.TxtPreis4.Margin = New System.Windows.Forms.Padding(125, 3, 0, 3)
        Me.TxtPreis4.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.TxtPreis4.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.TxtPreis4.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.TxtPreis4.Name = "TxtPreis4"
        Me.TxtPreis4.ReadOnly = True
        Me.TxtPreis4.RoundValue = True
        Me.TxtPreis4.Size = New System.Drawing.Size(100, 17)
        Me.TxtPreis4.TabIndex = 14
        Me.TxtPreis4.Text = "0"
        Me.TxtPreis4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtPreis4.TextID = ""
        Me.TxtPreis4.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'LblSummeEinheit3
        '
        Me.LblSummeEinheit3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblSummeEinheit3.AutoSize = True
        Me.LblSummeEinheit3.BackColor = System.Drawing.Color.Transparent
        Me.LblSummeEinheit3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblSummeEinheit3.ForeColor = System.Drawing.Color.Black
        Me.LblSummeEinheit3.ForeColor = System.Drawing.Color.Black
        Me.LblSummeEinheit3.Location = New System.Drawing.Point(547, 234)
        Me.LblSummeEinheit3.Name = "LblSummeEinheit3"
        Me.LblSummeEinheit3.Size = New System.Drawing.Size(117, 22)
        Me.LblSummeEinheit3.TabIndex = 24
        Me.LblSummeEinheit3.Text = "LblSummeEinheit3"
        Me.LblSummeEinheit3.TextID = "LblSummeEinheit3"
        Me.LblSummeEinheit3.UseCompatibleTextRendering = True
        '
        'LblGesamtEinheit
        '
        Me.LblGesamtEinheit.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblGesamtEinheit.AutoSize = True
        Me.LblGesamtEinheit.BackColor = System.Drawing.Color.Transparent
        Me.LblGesamtEinheit.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblGesamtEinheit.ForeColor = System.Drawing.Color.Black
        Me.LblGesamtEinheit.ForeColor = System.Drawing.Color.Black
        Me.LblGesamtEinheit.Location = New System.Drawing.Point(547, 264)
        Me.LblGesamtEinheit.Name = "LblGesamtEinheit"
        Me.LblGesamtEinheit.Size = New System.Drawing.Size(117, 22)
        Me.LblGesamtEinheit.TabIndex = 25
        Me.LblGesamtEinheit.Text = "-"
        Me.LblGesamtEinheit.TextID = "-"
        Me.LblGesamtEinheit.UseCompatibleTextRendering = True
        '
        'LblGesamt
        '
        Me.LblGesamt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LblGesamt.AutoSize = True
        Me.LblGesamt.BackColor = System.Drawing.Color.Transparent
        Me.LblGesamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblGesamt.ForeColor = System.Drawing.Color.Black
        Me.LblGesamt.ForeColor = System.Drawing.Color.Black
        Me.LblGesamt.Location = New System.Drawing.Point(38, 269)
        Me.LblGesamt.MinimumSize = New System.Drawing.Size(150, 13)
        Me.LblGesamt.Name = "LblGesamt"
        Me.LblGesamt.Size = New System.Drawing.Size(91, 13)
        Me.LblGesamt.TabIndex = 26
        Me.LblGesamt.Text = "LblGesamt"
        Me.LblGesamt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblGesamt.TextID = "LblGesamt"
        Me.LblGesamt.UseCompatibleTextRendering = True
        '
        'LblGesamtWert
        '
        Me.LblGesamtWert.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LblGesamtWert.AutoSize = True
        Me.LblGesamtWert.BackColor = System.Drawing.Color.Transparent
        Me.LblGesamtWert.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblGesamtWert.ForeColor = System.Drawing.Color.Black
        Me.LblGesamtWert.Format = Nothing
        Me.LblGesamtWert.Location = New System.Drawing.Point(514, 264)
        Me.LblGesamtWert.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LblGesamtWert.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.LblGesamtWert.Name = "LblGesamtWert"
        Me.LblGesamtWert.RoundValue = True
        Me.LblGesamtWert.Size = New System.Drawing.Size(30, 22)
        Me.LblGesamtWert.TabIndex = 27
        Me.LblGesamtWert.Text = "0"
        Me.LblGesamtWert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblGesamtWert.UseCompatibleTextRendering = True
        Me.LblGesamtWert.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'LblSumme1
        '
        Me.LblSumme1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LblSumme1.AutoSize = True
        Me.LblSumme1.BackColor = System.Drawing.Color.Transparent
        Me.LblSumme1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblSumme1.ForeColor = System.Drawing.Color.Black
        Me.LblSumme1.ForeColor = System.Drawing.Color.Black
        Me.LblSumme1.Location = New System.Drawing.Point(38, 190)
        Me.LblSumme1.MinimumSize = New System.Drawing.Size(100, 13)
        Me.LblSumme1.Name = "LblSumme1"
        Me.LblSumme1.Size = New System.Drawing.Size(97, 13)
        Me.LblSumme1.TabIndex = 0
        Me.LblSumme1.Text = "LblSumme1"
        Me.LblSumme1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblSumme1.TextID = "LblSumme1"
        Me.LblSumme1.UseCompatibleTextRendering = True
        '
        'LblSummeWert1
        '
        Me.LblSummeWert1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LblSummeWert1.AutoSize = True
        Me.LblSummeWert1.BackColor = System.Drawing.Color.Transparent
        Me.LblSummeWert1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblSummeWert1.ForeColor = System.Drawing.Color.Black
        Me.LblSummeWert1.Format = Nothing
        Me.LblSummeWert1.Location = New System.Drawing.Point(514, 185)
        Me.LblSummeWert1.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LblSummeWert1.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.LblSummeWert1.Name = "LblSummeWert1"
        Me.LblSummeWert1.RoundValue = True
        Me.LblSummeWert1.Size = New System.Drawing.Size(30, 22)
        Me.LblSummeWert1.TabIndex = 1
        Me.LblSummeWert1.Text = "0"
        Me.LblSummeWert1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblSummeWert1.UseCompatibleTextRendering = True
        Me.LblSummeWert1.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'LblSummeEinheit1
        '
        Me.LblSummeEinheit1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblSummeEinheit1.AutoSize = True
        Me.LblSummeEinheit1.BackColor = System.Drawing.Color.Transparent
        Me.LblSummeEinheit1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblSummeEinheit1.ForeColor = System.Drawing.Color.Black
        Me.LblSummeEinheit1.ForeColor = System.Drawing.Color.Black
        Me.LblSummeEinheit1.Location = New System.Drawing.Point(547, 185)
        Me.LblSummeEinheit1.Name = "LblSummeEinheit1"
        Me.LblSummeEinheit1.Size = New System.Drawing.Size(117, 22)
        Me.LblSummeEinheit1.TabIndex = 2
        Me.LblSummeEinheit1.Text = "-"
        Me.LblSummeEinheit1.TextID = "-"
        Me.LblSummeEinheit1.UseCompatibleTextRendering = True
        '
        'LblSummeEinheit2
        '
        Me.LblSummeEinheit2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblSummeEinheit2.AutoSize = True
        Me.LblSummeEinheit2.BackColor = System.Drawing.Color.Transparent
        Me.LblSummeEinheit2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblSummeEinheit2.ForeColor = System.Drawing.Color.Black
        Me.LblSummeEinheit2.ForeColor = System.Drawing.Color.Black
        Me.LblSummeEinheit2.Location = New System.Drawing.Point(547, 209)
        Me.LblSummeEinheit2.Name = "LblSummeEinheit2"
        Me.LblSummeEinheit2.Size = New System.Drawing.Size(117, 22)
        Me.LblSummeEinheit2.TabIndex = 2
        Me.LblSummeEinheit2.Text = "LblSummeEinheit2"
        Me.LblSummeEinheit2.TextID = "LblSummeEinheit2"
        Me.LblSummeEinheit2.UseCompatibleTextRendering = True
        '
        'LblSummeWert2
        '
        Me.LblSummeWert2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LblSummeWert2.AutoSize = True
        Me.LblSummeWert2.BackColor = System.Drawing.Color.Transparent
        Me.LblSummeWert2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblSummeWert2.ForeColor = System.Drawing.Color.Black
        Me.LblSummeWert2.Format = Nothing
        Me.LblSummeWert2.Location = New System.Drawing.Point(514, 209)
        Me.LblSummeWert2.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LblSummeWert2.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.LblSummeWert2.Name = "LblSummeWert2"
        Me.LblSummeWert2.RoundValue = True
        Me.LblSummeWert2.Size = New System.Drawing.Size(30, 22)
        Me.LblSummeWert2.TabIndex = 3
        Me.LblSummeWert2.Text = "0"
        Me.LblSummeWert2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblSummeWert2.UseCompatibleTextRendering = True
        Me.LblSummeWert2.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'LblSumme2
        '
        Me.LblSumme2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LblSumme2.AutoSize = True
        Me.LblSumme2.BackColor = System.Drawing.Color.Transparent
        Me.LblSumme2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblSumme2.ForeColor = System.Drawing.Color.Black
        Me.LblSumme2.ForeColor = System.Drawing.Color.Black
        Me.LblSumme2.Location = New System.Drawing.Point(38, 214)
        Me.LblSumme2.MinimumSize = New System.Drawing.Size(150, 13)
        Me.LblSumme2.Name = "LblSumme2"
        Me.LblSumme2.Size = New System.Drawing.Size(150, 13)
        Me.LblSumme2.TabIndex = 0
        Me.LblSumme2.Text = "LblSumme2"
        Me.LblSumme2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblSumme2.TextID = "LblSumme2"
        Me.LblSumme2.UseCompatibleTextRendering = True
        '
        'LblSumme3
        '
        Me.LblSumme3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LblSumme3.AutoSize = True
        Me.LblSumme3.BackColor = System.Drawing.Color.Transparent
        Me.LblSumme3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblSumme3.ForeColor = System.Drawing.Color.Black
        Me.LblSumme3.ForeColor = System.Drawing.Color.Black
        Me.LblSumme3.Location = New System.Drawing.Point(38, 239)
        Me.LblSumme3.MinimumSize = New System.Drawing.Size(150, 13)
        Me.LblSumme3.Name = "LblSumme3"
        Me.LblSumme3.Size = New System.Drawing.Size(150, 13)
        Me.LblSumme3.TabIndex = 28
        Me.LblSumme3.Text = "LblSumme3"
        Me.LblSumme3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblSumme3.TextID = "LblSumme3"
        Me.LblSumme3.UseCompatibleTextRendering = True
        '
        'TlpKopf
        '
        Me.TlpKopf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TlpKopf.AutoSize = True
        Me.TlpKopf.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TlpKopf.ColumnCount = 5
        Me.TlpKopf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlpKopf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TlpKopf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TlpKopf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TlpKopf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TlpKopf.Cursor = System.Windows.Forms.Cursors.Default
        Me.TlpKopf.Location = New System.Drawing.Point(0, 0)
        Me.TlpKopf.Margin = New System.Windows.Forms.Padding(0)
        Me.TlpKopf.Name = "TlpKopf"
        Me.TlpKopf.RowCount = 2
        Me.TlpKopf.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TlpKopf.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TlpKopf.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TlpKopf.Size = New System.Drawing.Size(667, 0)
        Me.TlpKopf.TabIndex = 0
        '
        'BtnRechts
        '
        Me.BtnRechts.AllowDrop = True
        Me.BtnRechts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnRechts.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.BtnRechts.BackgroundImage = CType(resources.GetObject("BtnRechts.BackgroundImage"), System.Drawing.Image)
        Me.BtnRechts.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnRechts.Enabled = False
        Me.BtnRechts.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnRechts.Location = New System.Drawing.Point(368, 362)
        Me.BtnRechts.Name = "BtnRechts"
        Me.BtnRechts.PictureClick = Nothing
        Me.BtnRechts.PictureHover = Nothing
        Me.BtnRechts.PictureNormal = Nothing
        Me.BtnRechts.Size = New System.Drawing.Size(159, 23)
        Me.BtnRechts.TabIndex = 6
        Me.BtnRechts.Text = "BtnRechts"
        '
        'LblWertKopf
        '
        Me.LblWertKopf.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LblWertKopf.AutoSize = True
        Me.LblWertKopf.BackColor = System.Drawing.Color.Transparent
        Me.LblWertKopf.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblWertKopf.ForeColor = System.Drawing.Color.Black
        Me.LblWertKopf.Format = Nothing
        Me.LblWertKopf.Location = New System.Drawing.Point(492, 1)
        Me.LblWertKopf.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.LblWertKopf.MinimumSize = New System.Drawing.Size(49, 13)
        Me.LblWertKopf.Name = "LblWertKopf"
        Me.LblWertKopf.Size = New System.Drawing.Size(49, 22)
        Me.LblWertKopf.TabIndex = 1
        Me.LblWertKopf.Text = "0"
        Me.LblWertKopf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblWertKopf.UseCompatibleTextRendering = True
        Me.LblWertKopf.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'LblEinheitKopf
        '
        Me.LblEinheitKopf.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblEinheitKopf.AutoSize = True
        Me.LblEinheitKopf.BackColor = System.Drawing.Color.Transparent
        Me.LblEinheitKopf.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblEinheitKopf.ForeColor = System.Drawing.Color.Black
        Me.LblEinheitKopf.ForeColor = System.Drawing.Color.Black
        Me.LblEinheitKopf.Location = New System.Drawing.Point(547, 6)
        Me.LblEinheitKopf.MinimumSize = New System.Drawing.Size(30, 13)
        Me.LblEinheitKopf.Name = "LblEinheitKopf"
        Me.LblEinheitKopf.Size = New System.Drawing.Size(30, 13)
        Me.LblEinheitKopf.TabIndex = 12
        Me.LblEinheitKopf.Text = "-"
        Me.LblEinheitKopf.TextID = "-"
        Me.LblEinheitKopf.UseCompatibleTextRendering = True
        '
        'LblUeberschrift
        '
        Me.LblUeberschrift.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LblUeberschrift.AutoSize = True
        Me.LblUeberschrift.BackColor = System.Drawing.Color.Transparent
        Me.LblUeberschrift.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LblUeberschrift.ForeColor = System.Drawing.Color.Black
        Me.LblUeberschrift.ForeColor = System.Drawing.Color.Black
        Me.LblUeberschrift.Location = New System.Drawing.Point(38, 1)
        Me.LblUeberschrift.Name = "LblUeberschrift"
        Me.LblUeberschrift.Size = New System.Drawing.Size(269, 22)
        Me.LblUeberschrift.TabIndex = 0
        Me.LblUeberschrift.Text = "LblUeberschrift"
        Me.LblUeberschrift.TextID = "LblUeberschrift"
        Me.LblUeberschrift.UseCompatibleTextRendering = True
        '
        'UserPreiskalkulation_WelroNo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.GrpPreiskalkulation)
        Me.Name = "UserPreiskalkulation_WelroNo"
        Me.Size = New System.Drawing.Size(681, 388)
        Me.Text = "UserPreiskalkulation_WelroNo"
        Me.GrpPreiskalkulation.ResumeLayout(False)
        Me.GrpPreiskalkulation.PerformLayout()
        Me.TlpMain.ResumeLayout(False)
        Me.TlpMain.PerformLayout()
        Me.TlpKalkulation.ResumeLayout(False)
        Me.TlpKalkulation.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrpPreiskalkulation As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents BtnMitte As Galnelio.Controls.ButtonLanguage
    Friend WithEvents BtnLinks As Galnelio.Controls.ButtonLanguage
    Friend WithEvents TlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TlpKalkulation As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblEinheitUnterkopf As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblWertUnterkopf As Galnelio.Controls.LabelMaskedLanguage
    Friend WithEvents LblUnterueberschrift As Galnelio.Controls.LabelLanguage
    Friend WithEvents TxtSumme3 As Galnelio.Controls.TextBoxMaskedLanguage
    Friend WithEvents LblEinheit5 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblEinheit4 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblEinheit3 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblEinheit2 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblEinheit1 As Galnelio.Controls.LabelLanguage
    Friend WithEvents TxtPreis5 As Galnelio.Controls.TextBoxMaskedLanguage
    Friend WithEvents LblPos5 As Galnelio.Controls.LabelLanguage
    Friend WithEvents TxtPreis1 As Galnelio.Controls.TextBoxMaskedLanguage
    Friend WithEvents LblPos1 As Galnelio.Controls.LabelLanguage
    Friend WithEvents TxtBezeichnung1 As Galnelio.Controls.TextBoxMaskedLanguage
    Friend WithEvents LblPos2 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblPos3 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblPos4 As Galnelio.Controls.LabelLanguage
    Friend WithEvents TxtBezeichnung2 As Galnelio.Controls.TextBoxMaskedLanguage
    Friend WithEvents TxtBezeichnung3 As Galnelio.Controls.TextBoxMaskedLanguage
    Friend WithEvents TxtBezeichnung4 As Galnelio.Controls.TextBoxMaskedLanguage
    Friend WithEvents TxtBezeichnung5 As Galnelio.Controls.TextBoxMaskedLanguage
    Friend WithEvents TxtPreis2 As Galnelio.Controls.TextBoxMaskedLanguage
    Friend WithEvents TxtPreis3 As Galnelio.Controls.TextBoxMaskedLanguage
    Friend WithEvents TxtPreis4 As Galnelio.Controls.TextBoxMaskedLanguage
    Friend WithEvents LblSummeEinheit3 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblGesamtEinheit As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblGesamt As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblGesamtWert As Galnelio.Controls.LabelMaskedLanguage
    Friend WithEvents LblSumme1 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblSummeWert1 As Galnelio.Controls.LabelMaskedLanguage
    Friend WithEvents LblSummeEinheit1 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblSummeEinheit2 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblSummeWert2 As Galnelio.Controls.LabelMaskedLanguage
    Friend WithEvents LblSumme2 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblSumme3 As Galnelio.Controls.LabelLanguage
    Friend WithEvents TlpKopf As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnRechts As Galnelio.Controls.ButtonLanguage
    Friend WithEvents LblWertKopf As Galnelio.Controls.LabelMaskedLanguage
    Friend WithEvents LblEinheitKopf As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblUeberschrift As Galnelio.Controls.LabelLanguage

End Class
End Namespace
