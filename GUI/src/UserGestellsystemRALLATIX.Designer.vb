Namespace Galnelio
Partial Class UserGestellsystemRALLATIX
    Inherits Galnelio.UserControl
    Implements Galnelio.IUserGestellsystemTyp

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserGestellsystemRALLATIX))
        Me.chkOption = New Galnelio.Controls.CheckBoxLanguage()
        Me.lblArt = New Galnelio.Controls.LabelLanguage()
        Me.cbbArt = New Galnelio.Controls.ComboBox()
        Me.cbbArtWert = New Galnelio.Controls.ComboBox()
        Me.lblArtWert = New Galnelio.Controls.LabelLanguage()
        Me.picLogo = New Galnelio.Controls.PictureBox()
        Me.ldvuWert = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.cbbSektor = New Galnelio.Controls.ComboBox()
        Me.lblArtHinweis = New Galnelio.Controls.LabelLanguage()
        Me.lblSektor = New Galnelio.Controls.LabelLanguage()
        Me.picInfoOben = New Galnelio.Controls.PictureBox()
        Me.cbbAufrischUV = New Galnelio.Controls.ComboBoxLanguage()
        Me.cbbAuswahlRechts = New Galnelio.Controls.ComboBox()
        Me.lblSektorWert = New Galnelio.Controls.LabelLanguage()
        Me.picInfoMitte = New Galnelio.Controls.PictureBox()
        Me.lblAuswahlRechts = New Galnelio.Controls.LabelLanguage()
        Me.lblOption = New Galnelio.Controls.LabelLanguage()
        Me.nudWert = New Galnelio.Controls.NumericUpDownDecimal()
        Me.lblWertEinheit = New System.Windows.Forms.Label()
        Me.cbbRechtsOben = New Galnelio.Controls.ComboBoxLanguage()
        Me.gbZiegel = New Galnelio.Controls.GroupBoxLanguage()
        Me.picInfoUnten = New Galnelio.Controls.PictureBox()
        Me.lblAufrischUVOben = New Galnelio.Controls.LabelLanguage()
        Me.lblRechtsOben = New Galnelio.Controls.LabelLanguage()
        Me.chkRechtsUnten = New Galnelio.Controls.CheckBoxLanguage()
        Me.lblAufrischUV = New Galnelio.Controls.LabelLanguage()
        Me.lblRechtsUnten = New Galnelio.Controls.LabelLanguage()
        Me.cbbAufrischUVOben = New Galnelio.Controls.ComboBoxLanguage()
        CType(Me.picInfoOben, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInfoUnten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbZiegel.SuspendLayout()
        CType(Me.picInfoMitte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkOption
        '
        Me.chkOption.BackColor = System.Drawing.SystemColors.Control
        Me.chkOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOption.Location = New System.Drawing.Point(23, 197)
        Me.chkOption.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.chkOption.Name = "chkOption"
        Me.chkOption.Size = New System.Drawing.Size(22, 24)
        Me.chkOption.TabIndex = 3
        Me.chkOption.Text = Nothing
        Me.chkOption.UseVisualStyleBackColor = False
        '
        'lblOption
        '
        Me.lblOption.BackColor = System.Drawing.Color.Transparent
        Me.lblOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOption.Location = New System.Drawing.Point(46, 197)
        Me.lblOption.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.lblOption.Name = "lblOption"
        Me.lblOption.Size = New System.Drawing.Size(295, 23)
        Me.lblOption.TabIndex = 2
        Me.lblOption.Text = ""
        Me.lblOption.TextKey = ""
        '
        'cbbAufrischUV
        '
        Me.cbbAufrischUV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbAufrischUV.DropDownWidth = 200
        Me.cbbAufrischUV.Enabled = False
        Me.cbbAufrischUV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbbAufrischUV.Items.AddRange(New Object() {"", "", "", ""})
        Me.cbbAufrischUV.Location = New System.Drawing.Point(140, 327)
        Me.cbbAufrischUV.Name = "cbbAufrischUV"
        Me.cbbAufrischUV.Size = New System.Drawing.Size(164, 23)
        Me.cbbAufrischUV.Sorted = True
        Me.cbbAufrischUV.TabIndex = 4
        Me.cbbAufrischUV.Visible = False
        '
        'cbbAufrischUVOben
        '
        Me.cbbAufrischUVOben.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbAufrischUVOben.DropDownWidth = 200
        Me.cbbAufrischUVOben.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbbAufrischUVOben.Location = New System.Drawing.Point(23, 276)
        Me.cbbAufrischUVOben.Name = "cbbAufrischUVOben"
        Me.cbbAufrischUVOben.Size = New System.Drawing.Size(313, 23)
        Me.cbbAufrischUVOben.Sorted = True
        Me.cbbAufrischUVOben.TabIndex = 11
        '
        'lblRechtsOben
        '
        Me.lblRechtsOben.BackColor = System.Drawing.Color.Transparent
        Me.lblRechtsOben.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRechtsOben.Location = New System.Drawing.Point(354, 250)
        Me.lblRechtsOben.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.lblRechtsOben.Name = "lblRechtsOben"
        Me.lblRechtsOben.Size = New System.Drawing.Size(316, 23)
        Me.lblRechtsOben.TabIndex = 10
        Me.lblRechtsOben.Text = ""
        Me.lblRechtsOben.TextKey = ""
        '
        'picInfoOben
        '
        Me.picInfoOben.Image = CType(resources.GetObject("picInfoOben.Image"), System.Drawing.Image)
        Me.picInfoOben.Location = New System.Drawing.Point(582, 197)
        Me.picInfoOben.Name = "picInfoOben"
        Me.picInfoOben.Size = New System.Drawing.Size(55, 55)
        Me.picInfoOben.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picInfoOben.TabIndex = 3
        Me.picInfoOben.TabStop = False
        '
        'ldvuWert
        '
        Me.ldvuWert.AutoSize = True
        Me.ldvuWert.Location = New System.Drawing.Point(354, 197)
        Me.ldvuWert.Name = "ldvuWert"
        Me.ldvuWert.Size = New System.Drawing.Size(225, 23)
        Me.ldvuWert.TabIndex = 15
        Me.ldvuWert.Text = Nothing
        Me.ldvuWert.TextDescription = ""
        Me.ldvuWert.TextUnit = ""
        Me.ldvuWert.TextValue = ""
        Me.ldvuWert.WidthDescription = 150
        Me.ldvuWert.WidthUnit = 35
        Me.ldvuWert.WidthValue = 30
        '
        'cbbAuswahlRechts
        '
        Me.cbbAuswahlRechts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbAuswahlRechts.DropDownWidth = 200
        Me.cbbAuswahlRechts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbbAuswahlRechts.Location = New System.Drawing.Point(351, 156)
        Me.cbbAuswahlRechts.Name = "cbbAuswahlRechts"
        Me.cbbAuswahlRechts.Size = New System.Drawing.Size(283, 23)
        Me.cbbAuswahlRechts.Sorted = True
        Me.cbbAuswahlRechts.TabIndex = 14
        '
        'lblAuswahlRechts
        '
        Me.lblAuswahlRechts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAuswahlRechts.Location = New System.Drawing.Point(348, 130)
        Me.lblAuswahlRechts.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.lblAuswahlRechts.Name = "lblAuswahlRechts"
        Me.lblAuswahlRechts.Size = New System.Drawing.Size(316, 23)
        Me.lblAuswahlRechts.TabIndex = 13
        Me.lblAuswahlRechts.Text = ""
        Me.lblAuswahlRechts.TextKey = ""
        '
        'lblSektor
        '
        Me.lblSektor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSektor.Location = New System.Drawing.Point(20, 129)
        Me.lblSektor.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.lblSektor.Name = "lblSektor"
        Me.lblSektor.Size = New System.Drawing.Size(185, 23)
        Me.lblSektor.TabIndex = 5
        Me.lblSektor.Text = "Sektor:"
        Me.lblSektor.TextKey = ""
        '
        'picInfoUnten
        '
        Me.picInfoUnten.Image = CType(resources.GetObject("picInfoUnten.Image"), System.Drawing.Image)
        Me.picInfoUnten.Location = New System.Drawing.Point(582, 307)
        Me.picInfoUnten.Name = "picInfoUnten"
        Me.picInfoUnten.Size = New System.Drawing.Size(55, 55)
        Me.picInfoUnten.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picInfoUnten.TabIndex = 2
        Me.picInfoUnten.TabStop = False
        '
        'cbbSektor
        '
        Me.cbbSektor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbSektor.DropDownWidth = 200
        Me.cbbSektor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbbSektor.Location = New System.Drawing.Point(23, 156)
        Me.cbbSektor.Name = "cbbSektor"
        Me.cbbSektor.Size = New System.Drawing.Size(313, 23)
        Me.cbbSektor.Sorted = True
        Me.cbbSektor.TabIndex = 7
        '
        'cbbRechtsOben
        '
        Me.cbbRechtsOben.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbRechtsOben.DropDownWidth = 200
        Me.cbbRechtsOben.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbbRechtsOben.Items.AddRange(New Object() {"", "", "", ""})
        Me.cbbRechtsOben.Location = New System.Drawing.Point(354, 276)
        Me.cbbRechtsOben.Name = "cbbRechtsOben"
        Me.cbbRechtsOben.Size = New System.Drawing.Size(283, 23)
        Me.cbbRechtsOben.Sorted = True
        Me.cbbRechtsOben.TabIndex = 11
        '
        'lblAufrischUVOben
        '
        Me.lblAufrischUVOben.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAufrischUVOben.Location = New System.Drawing.Point(20, 250)
        Me.lblAufrischUVOben.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.lblAufrischUVOben.Name = "lblAufrischUVOben"
        Me.lblAufrischUVOben.Size = New System.Drawing.Size(316, 23)
        Me.lblAufrischUVOben.TabIndex = 10
        Me.lblAufrischUVOben.Text = "aufrischuvmptec"
        Me.lblAufrischUVOben.TextKey = ""
        '
        'picLogo
        '
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(354, 1)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(280, 124)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picLogo.TabIndex = 1
        Me.picLogo.TabStop = False
        Me.picLogo.Visible = False
        '
        'lblArt
        '
        Me.lblArt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArt.Location = New System.Drawing.Point(20, 31)
        Me.lblArt.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.lblArt.Name = "lblArt"
        Me.lblArt.Size = New System.Drawing.Size(316, 23)
        Me.lblArt.TabIndex = 0
        Me.lblArt.Text = "art"
        Me.lblArt.TextKey = ""
        '
        'lblSektorWert
        '
        Me.lblSektorWert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSektorWert.Location = New System.Drawing.Point(351, 128)
        Me.lblSektorWert.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.lblSektorWert.Name = "lblSektorWert"
        Me.lblSektorWert.Size = New System.Drawing.Size(225, 23)
        Me.lblSektorWert.TabIndex = 8
        Me.lblSektorWert.Text = "1"
        Me.lblSektorWert.TextKey = ""
        Me.lblSektorWert.Visible = False
        '
        'nudWert
        '
        Me.nudWert.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudWert.Location = New System.Drawing.Point(582, 128)
        Me.nudWert.Maximum = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.nudWert.MaximumValue = New Decimal(New Integer() {45, 0, 0, 0})
        Me.nudWert.Minimum = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.nudWert.MinimumValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudWert.Name = "nudWert"
        Me.nudWert.Size = New System.Drawing.Size(41, 21)
        Me.nudWert.TabIndex = 17
        Me.nudWert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudWert.Value = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudWert.Visible = False
        '
        'lblWertEinheit
        '
        Me.lblWertEinheit.Location = New System.Drawing.Point(621, 120)
        Me.lblWertEinheit.Name = "lblWertEinheit"
        Me.lblWertEinheit.Size = New System.Drawing.Size(16, 22)
        Me.lblWertEinheit.TabIndex = 18
        Me.lblWertEinheit.Text = ""
        Me.lblWertEinheit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblWertEinheit.Visible = False
        '
        'cbbArt
        '
        Me.cbbArt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbArt.DropDownWidth = 200
        Me.cbbArt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbbArt.Location = New System.Drawing.Point(23, 57)
        Me.cbbArt.Name = "cbbArt"
        Me.cbbArt.Size = New System.Drawing.Size(313, 23)
        Me.cbbArt.TabIndex = 1
        '
        'gbZiegel
        '
        Me.gbZiegel.Controls.Add(Me.picLogo)
        Me.gbZiegel.Controls.Add(Me.ldvuWert)
        Me.gbZiegel.Controls.Add(Me.nudWert)
        Me.gbZiegel.Controls.Add(Me.lblWertEinheit)
        Me.gbZiegel.Controls.Add(Me.lblSektorWert)
        Me.gbZiegel.Controls.Add(Me.lblSektor)
        Me.gbZiegel.Controls.Add(Me.cbbSektor)
        Me.gbZiegel.Controls.Add(Me.lblRechtsOben)
        Me.gbZiegel.Controls.Add(Me.cbbAufrischUVOben)
        Me.gbZiegel.Controls.Add(Me.cbbArtWert)
        Me.gbZiegel.Controls.Add(Me.lblArtWert)
        Me.gbZiegel.Controls.Add(Me.lblArtHinweis)
        Me.gbZiegel.Controls.Add(Me.picInfoOben)
        Me.gbZiegel.Controls.Add(Me.cbbAuswahlRechts)
        Me.gbZiegel.Controls.Add(Me.lblAuswahlRechts)
        Me.gbZiegel.Controls.Add(Me.cbbRechtsOben)
        Me.gbZiegel.Controls.Add(Me.lblAufrischUVOben)
        Me.gbZiegel.Controls.Add(Me.lblArt)
        Me.gbZiegel.Controls.Add(Me.cbbArt)
        Me.gbZiegel.Controls.Add(Me.chkRechtsUnten)
        Me.gbZiegel.Controls.Add(Me.chkOption)
        Me.gbZiegel.Controls.Add(Me.lblOption)
        Me.gbZiegel.Controls.Add(Me.cbbAufrischUV)
        Me.gbZiegel.Controls.Add(Me.lblRechtsUnten)
        Me.gbZiegel.Controls.Add(Me.picInfoUnten)
        Me.gbZiegel.Controls.Add(Me.lblAufrischUV)
        Me.gbZiegel.Controls.Add(Me.picInfoMitte)
        Me.gbZiegel.AutoSize = True
        Me.gbZiegel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbZiegel.Location = New System.Drawing.Point(0, 0)
        Me.gbZiegel.Margin = New System.Windows.Forms.Padding(0)
        Me.gbZiegel.Name = "gbZiegel"
        Me.gbZiegel.Padding = New System.Windows.Forms.Padding(8, 28, 8, 0)
        Me.gbZiegel.Size = New System.Drawing.Size(653, 365)
        Me.gbZiegel.TabIndex = 0
        Me.gbZiegel.Text = "gbZiegel"
        Me.gbZiegel.TextKey = ""
        '
        'picInfoMitte
        '
        Me.picInfoMitte.Image = CType(resources.GetObject("picInfoMitte.Image"), System.Drawing.Image)
        Me.picInfoMitte.Location = New System.Drawing.Point(276, 307)
        Me.picInfoMitte.Name = "picInfoMitte"
        Me.picInfoMitte.Size = New System.Drawing.Size(55, 55)
        Me.picInfoMitte.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picInfoMitte.TabIndex = 24
        Me.picInfoMitte.TabStop = False
        '
        'lblAufrischUV
        '
        Me.lblAufrischUV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAufrischUV.Location = New System.Drawing.Point(20, 339)
        Me.lblAufrischUV.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.lblAufrischUV.Name = "lblAufrischUV"
        Me.lblAufrischUV.Size = New System.Drawing.Size(249, 23)
        Me.lblAufrischUV.TabIndex = 25
        Me.lblAufrischUV.Text = "aufrischuvmptec"
        Me.lblAufrischUV.TextKey = ""
        '
        'lblRechtsUnten
        '
        Me.lblRechtsUnten.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRechtsUnten.Location = New System.Drawing.Point(354, 339)
        Me.lblRechtsUnten.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.lblRechtsUnten.Name = "lblRechtsUnten"
        Me.lblRechtsUnten.Size = New System.Drawing.Size(222, 23)
        Me.lblRechtsUnten.TabIndex = 23
        Me.lblRechtsUnten.Text = ""
        Me.lblRechtsUnten.TextKey = ""
        '
        'chkRechtsUnten
        '
        Me.chkRechtsUnten.BackColor = System.Drawing.SystemColors.Control
        Me.chkRechtsUnten.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRechtsUnten.Location = New System.Drawing.Point(357, 338)
        Me.chkRechtsUnten.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.chkRechtsUnten.Name = "chkRechtsUnten"
        Me.chkRechtsUnten.Size = New System.Drawing.Size(222, 24)
        Me.chkRechtsUnten.TabIndex = 19
        Me.chkRechtsUnten.Text = ""
        Me.chkRechtsUnten.UseVisualStyleBackColor = False
        Me.chkRechtsUnten.Visible = False
        '
        'lblArtHinweis
        '
        Me.lblArtHinweis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArtHinweis.Location = New System.Drawing.Point(20, 89)
        Me.lblArtHinweis.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.lblArtHinweis.Name = "lblArtHinweis"
        Me.lblArtHinweis.Size = New System.Drawing.Size(316, 23)
        Me.lblArtHinweis.TabIndex = 20
        Me.lblArtHinweis.Text = ""
        Me.lblArtHinweis.TextKey = ""
        '
        'lblArtWert
        '
        Me.lblArtWert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArtWert.Location = New System.Drawing.Point(348, 31)
        Me.lblArtWert.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.lblArtWert.Name = "lblArtWert"
        Me.lblArtWert.Size = New System.Drawing.Size(259, 23)
        Me.lblArtWert.TabIndex = 21
        Me.lblArtWert.Text = "eingebunden"
        Me.lblArtWert.TextKey = ""
        Me.lblArtWert.Visible = False
        '
        'cbbArtWert
        '
        Me.cbbArtWert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbArtWert.DropDownWidth = 200
        Me.cbbArtWert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbbArtWert.Location = New System.Drawing.Point(348, 57)
        Me.cbbArtWert.Name = "cbbArtWert"
        Me.cbbArtWert.Size = New System.Drawing.Size(286, 23)
        Me.cbbArtWert.TabIndex = 22
        Me.cbbArtWert.Visible = False
        '
        'UserGestellsystemRALLATIX
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.gbZiegel)
        Me.Name = "UserGestellsystemRALLATIX"
        Me.Size = New System.Drawing.Size(653, 365)
        Me.Text = ""
        CType(Me.picInfoOben, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInfoUnten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbZiegel.ResumeLayout(False)
        CType(Me.picInfoMitte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
