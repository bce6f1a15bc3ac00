Partial Class UserGestellsystemLanvotra
    Inherits Galnelio.UserControl
    Implements Galnelio.IUserGestellsystemTyp

    '''<summary>
    '''Erforderliche Methode für die Designerunterstützung. Der Inhalt der Methode kann mit einem
    '''Code-Editor nicht geändert werden.
    '''</summary>
    Private Sub InitializeComponent()
        Me.chkLinienlastLamelle = New Galnelio.Controls.CheckBoxLanguage()
        Me.cmbGestellsystem = New Galnelio.Controls.ComboBox()
        Me.lblGestellsystem = New Galnelio.Controls.LabelLanguage()
        Me.ldvuAnstellwinkel = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.cmbSystemAusrichtung = New Galnelio.Controls.ComboBox()
        Me.lblGestellsystemAusrichtung = New Galnelio.Controls.LabelLanguage()
        Me.cmbLinienlast = New Galnelio.Controls.ComboBoxLanguage()
        Me.cmbSystemAufstaenderung = New Galnelio.Controls.ComboBox()
        Me.lblSystemAufstaenderung = New Galnelio.Controls.LabelLanguage()
        Me.lblLinienlast = New Galnelio.Controls.LabelLanguage()
        Me.cmbLinienlastLamelle = New Galnelio.Controls.ComboBoxLanguage()
        Me.grpAuswahl = New Galnelio.Controls.GroupBoxLanguage()
        Me.lblSnowGuards = New Galnelio.Controls.LabelLanguage()
        Me.lblHinweis = New Galnelio.Controls.LabelLanguage()
        Me.cmbSnowGuard = New Galnelio.Controls.ComboBox()
        Me.grpAuswahl.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkLinienlastLamelle
        '
        Me.chkLinienlastLamelle.Checked = true
        Me.chkLinienlastLamelle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLinienlastLamelle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkLinienlastLamelle.Location = New System.Drawing.Point(23, 197)
        Me.chkLinienlastLamelle.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.chkLinienlastLamelle.Name = "chkLinienlastLamelle"
        Me.chkLinienlastLamelle.Size = New System.Drawing.Size(22, 24)
        Me.chkLinienlastLamelle.TabIndex = 3
        Me.chkLinienlastLamelle.StringID = Nothing
        Me.chkLinienlastLamelle.UseVisualStyleBackColor = false
        '
        'cmbSnowGuard
        '
        Me.cmbSnowGuard.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSnowGuard.DropDownWidth = 200
        Me.cmbSnowGuard.Location = New System.Drawing.Point(337, 276)
        Me.cmbSnowGuard.Name = "cmbSnowGuard"
        Me.cmbSnowGuard.Size = New System.Drawing.Size(303, 22)
        Me.cmbSnowGuard.Sorted = false
        Me.cmbSnowGuard.TabIndex = 11
        '
        'lblLinienlast
        '
        Me.lblLinienlast.Location = New System.Drawing.Point(23, 250)
        Me.lblLinienlast.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.lblLinienlast.Name = "lblLinienlast"
        Me.lblLinienlast.Size = New System.Drawing.Size(299, 23)
        Me.lblLinienlast.TabIndex = 10
        Me.lblLinienlast.Text = "Linienlast"
        Me.lblLinienlast.StringID = "Linienlast"
        '
        'ldvuAnstellwinkel
        '
        Me.ldvuAnstellwinkel.AutoSize = true
        Me.ldvuAnstellwinkel.Location = New System.Drawing.Point(337, 197)
        Me.ldvuAnstellwinkel.Name = "ldvuAnstellwinkel"
        Me.ldvuAnstellwinkel.Size = New System.Drawing.Size(219, 23)
        Me.ldvuAnstellwinkel.TabIndex = 15
        Me.ldvuAnstellwinkel.Tag = Nothing
        Me.ldvuAnstellwinkel.TextDescription = ""
        Me.ldvuAnstellwinkel.TextValue = ""
        Me.ldvuAnstellwinkel.TextUnit = ""
        Me.ldvuAnstellwinkel.UnitStringID = ""
        Me.ldvuAnstellwinkel.WidthDescription = 150
        Me.ldvuAnstellwinkel.WidthUnit = 35
        Me.ldvuAnstellwinkel.WidthValue = 30
        '
        'cmbSystemAufstaenderung
        '
        Me.cmbSystemAufstaenderung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSystemAufstaenderung.DropDownWidth = 200
        Me.cmbSystemAufstaenderung.Location = New System.Drawing.Point(337, 156)
        Me.cmbSystemAufstaenderung.Name = "cmbSystemAufstaenderung"
        Me.cmbSystemAufstaenderung.Size = New System.Drawing.Size(303, 22)
        Me.cmbSystemAufstaenderung.Sorted = true
        Me.cmbSystemAufstaenderung.TabIndex = 14
        '
        'lblGestellsystemAusrichtung
        '
        Me.lblGestellsystemAusrichtung.Location = New System.Drawing.Point(20, 129)
        Me.lblGestellsystemAusrichtung.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.lblGestellsystemAusrichtung.Name = "lblGestellsystemAusrichtung"
        Me.lblGestellsystemAusrichtung.Size = New System.Drawing.Size(171, 23)
        Me.lblGestellsystemAusrichtung.TabIndex = 5
        Me.lblGestellsystemAusrichtung.Text = "Ausrichtung"
        Me.lblGestellsystemAusrichtung.StringID = "Ausrichtung"
        '
        'cmbSystemAusrichtung
        '
        Me.cmbSystemAusrichtung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSystemAusrichtung.DropDownWidth = 200
        Me.cmbSystemAusrichtung.Location = New System.Drawing.Point(23, 156)
        Me.cmbSystemAusrichtung.Name = "cmbSystemAusrichtung"
        Me.cmbSystemAusrichtung.Size = New System.Drawing.Size(299, 22)
        Me.cmbSystemAusrichtung.Sorted = true
        Me.cmbSystemAusrichtung.TabIndex = 7
        '
        'cmbLinienlast
        '
        Me.cmbLinienlast.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLinienlast.DropDownWidth = 200
        Me.cmbLinienlast.Items.AddRange(New Object() {"", "", "", ""})
        Me.cmbLinienlast.Location = New System.Drawing.Point(23, 276)
        Me.cmbLinienlast.Name = "cmbLinienlast"
        Me.cmbLinienlast.Size = New System.Drawing.Size(299, 22)
        Me.cmbLinienlast.Sorted = false
        Me.cmbLinienlast.TabIndex = 11
        '
        'lblSnowGuards
        '
        Me.lblSnowGuards.Location = New System.Drawing.Point(337, 250)
        Me.lblSnowGuards.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.lblSnowGuards.Name = "lblSnowGuards"
        Me.lblSnowGuards.Size = New System.Drawing.Size(303, 23)
        Me.lblSnowGuards.TabIndex = 10
        Me.lblSnowGuards.Text = "Schneefang"
        Me.lblSnowGuards.StringID = "Schneefang"
        '
        'lblGestellsystem
        '
        Me.lblGestellsystem.Location = New System.Drawing.Point(20, 31)
        Me.lblGestellsystem.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.lblGestellsystem.Name = "lblGestellsystem"
        Me.lblGestellsystem.Size = New System.Drawing.Size(302, 23)
        Me.lblGestellsystem.TabIndex = 0
        Me.lblGestellsystem.Text = "Gestellsystem"
        Me.lblGestellsystem.StringID = "Gestellsystem"
        '
        'cmbGestellsystem
        '
        Me.cmbGestellsystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGestellsystem.DropDownWidth = 200
        Me.cmbGestellsystem.Location = New System.Drawing.Point(23, 57)
        Me.cmbGestellsystem.Name = "cmbGestellsystem"
        Me.cmbGestellsystem.Size = New System.Drawing.Size(299, 22)
        Me.cmbGestellsystem.TabIndex = 1
        '
        'grpAuswahl
        '
        Me.grpAuswahl.Controls.Add(Me.cmbLinienlastLamelle)
        Me.grpAuswahl.Controls.Add(Me.cmbSystemAufstaenderung)
        Me.grpAuswahl.Controls.Add(Me.lblSystemAufstaenderung)
        Me.grpAuswahl.Controls.Add(Me.chkLinienlastLamelle)
        Me.grpAuswahl.Controls.Add(Me.cmbGestellsystem)
        Me.grpAuswahl.Controls.Add(Me.lblGestellsystem)
        Me.grpAuswahl.Controls.Add(Me.lblSnowGuards)
        Me.grpAuswahl.Controls.Add(Me.cmbLinienlast)
        Me.grpAuswahl.Controls.Add(Me.lblHinweis)
        Me.grpAuswahl.Controls.Add(Me.cmbSnowGuard)
        Me.grpAuswahl.Controls.Add(Me.lblLinienlast)
        Me.grpAuswahl.Controls.Add(Me.cmbSystemAusrichtung)
        Me.grpAuswahl.Controls.Add(Me.ldvuAnstellwinkel)
        Me.grpAuswahl.Controls.Add(Me.lblGestellsystemAusrichtung)
        Me.grpAuswahl.DrawBackground = true
        Me.grpAuswahl.Location = New System.Drawing.Point(0, 0)
        Me.grpAuswahl.Margin = New System.Windows.Forms.Padding(0)
        Me.grpAuswahl.Name = "grpAuswahl"
        Me.grpAuswahl.Padding = New System.Windows.Forms.Padding(8, 28, 8, 0)
        Me.grpAuswahl.Size = New System.Drawing.Size(653, 365)
        Me.grpAuswahl.TabIndex = 0
        Me.grpAuswahl.Text = "grpAuswahl"
        Me.grpAuswahl.StringID = "Auswahl.Gestellsystem"
        '
        'lblHinweis
        '
        Me.lblHinweis.Location = New System.Drawing.Point(20, 89)
        Me.lblHinweis.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.lblHinweis.Name = "lblHinweis"
        Me.lblHinweis.Size = New System.Drawing.Size(302, 23)
        Me.lblHinweis.TabIndex = 20
        Me.lblHinweis.Text = ""
        Me.lblHinweis.StringID = ""
        '
        'lblSystemAufstaenderung
        '
        Me.lblSystemAufstaenderung.Location = New System.Drawing.Point(337, 130)
        Me.lblSystemAufstaenderung.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.lblSystemAufstaenderung.Name = "lblSystemAufstaenderung"
        Me.lblSystemAufstaenderung.Size = New System.Drawing.Size(303, 23)
        Me.lblSystemAufstaenderung.TabIndex = 13
        Me.lblSystemAufstaenderung.Text = "Aufständerung"
        Me.lblSystemAufstaenderung.StringID = "Aufständerung"
        '
        'cmbLinienlastLamelle
        '
        Me.cmbLinienlastLamelle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLinienlastLamelle.DropDownWidth = 400
        Me.cmbLinienlastLamelle.Items.AddRange(New Object() {"", "", "", ""})
        Me.cmbLinienlastLamelle.Location = New System.Drawing.Point(53, 198)
        Me.cmbLinienlastLamelle.Name = "cmbLinienlastLamelle"
        Me.cmbLinienlastLamelle.Size = New System.Drawing.Size(269, 22)
        Me.cmbLinienlastLamelle.Sorted = true
        Me.cmbLinienlastLamelle.TabIndex = 23
        '
        'UserGestellsystemLanvotra
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.grpAuswahl)
        Me.Name = "UserGestellsystemLanvotra"
        Me.Size = New System.Drawing.Size(653, 365)
        Me.Tag = ""
        Me.grpAuswahl.ResumeLayout(false)
        Me.ResumeLayout(false)

    End Sub

    Friend WithEvents chkLinienlastLamelle As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents cmbGestellsystem As Galnelio.Controls.ComboBox
    Friend WithEvents lblGestellsystem As Galnelio.Controls.LabelLanguage
    Friend WithEvents ldvuAnstellwinkel As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents cmbSystemAusrichtung As Galnelio.Controls.ComboBox
    Friend WithEvents lblGestellsystemAusrichtung As Galnelio.Controls.LabelLanguage
    Friend WithEvents cmbLinienlast As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents cmbSystemAufstaenderung As Galnelio.Controls.ComboBox
    Friend WithEvents lblSystemAufstaenderung As Galnelio.Controls.LabelLanguage
    Friend WithEvents lblLinienlast As Galnelio.Controls.LabelLanguage
    Friend WithEvents cmbLinienlastLamelle As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents grpAuswahl As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents lblSnowGuards As Galnelio.Controls.LabelLanguage
    Friend WithEvents lblHinweis As Galnelio.Controls.LabelLanguage
    Friend WithEvents cmbSnowGuard As Galnelio.Controls.ComboBox
End Class
