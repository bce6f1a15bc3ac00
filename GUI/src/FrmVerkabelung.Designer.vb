Partial Class FrmVerkabelung
    Inherits FrmBase

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVerkabelung))
        Me.listViewVerkabelung = New Galnelio.Controls.ListView()
        Me.labelMaxKurzschlussstromWr = New Galnelio.Controls.LabelLanguage()
        Me.labelEffektiveTemperaturErhoehung = New Galnelio.Controls.LabelLanguage()
        Me.panelUnten = New System.Windows.Forms.Panel()
        Me.txtBxEffektiveTemperatur = New Galnelio.Controls.TextBoxMaskedLanguage()
        Me.btnAuswahlLinks = New Galnelio.Controls.ButtonLanguage()
        Me.btnAuswahlRechts = New Galnelio.Controls.ButtonLanguage()
        Me.comboBoxMaxKurzschlussstromWR = New Galnelio.Controls.ComboBox()
        Me.comboBoxVoltageDropMax = New Galnelio.Controls.ComboBox()
        Me.panelUnten.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.BackgroundImage = CType(resources.GetObject("btnOK.BackgroundImage"), System.Drawing.Image)
        Me.btnOK.Location = New System.Drawing.Point(400, 273)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(0, 5, 0, 10)
        '
        'btnExit
        '
        Me.btnExit.BackgroundImage = CType(resources.GetObject("btnExit.BackgroundImage"), System.Drawing.Image)
        Me.btnExit.Location = New System.Drawing.Point(511, 273)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(0, 10, 10, 10)
        '
        'labelStatus
        '
        Me.labelStatus.Location = New System.Drawing.Point(-53, 407)
        '
        'listViewVerkabelung
        '
        Me.listViewVerkabelung.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.listViewVerkabelung.Location = New System.Drawing.Point(12, 36)
        Me.listViewVerkabelung.MultiSelect = False
        Me.listViewVerkabelung.Name = "listViewVerkabelung"
        Me.listViewVerkabelung.RowHeight = 16
        Me.listViewVerkabelung.Size = New System.Drawing.Size(602, 174)
        Me.listViewVerkabelung.SortEnabled = True
        Me.listViewVerkabelung.StripedRows = False
        Me.listViewVerkabelung.TabIndex = 33
        Me.listViewVerkabelung.UseCompatibleStateImageBehavior = False
        Me.listViewVerkabelung.View = System.Windows.Forms.View.Details
        '
        'labelMaxKurzschlussstromWr
        '
        Me.labelMaxKurzschlussstromWr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labelMaxKurzschlussstromWr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelMaxKurzschlussstromWr.Location = New System.Drawing.Point(5, 268)
        Me.labelMaxKurzschlussstromWr.Name = "labelMaxKurzschlussstromWr"
        Me.labelMaxKurzschlussstromWr.Size = New System.Drawing.Size(370, 23)
        Me.labelMaxKurzschlussstromWr.TabIndex = 89
        Me.labelMaxKurzschlussstromWr.Text = "Maximaler Kurzschlussstrom des Wechselrichters"
        Me.labelMaxKurzschlussstromWr.TextSuffix = ""
        '
        'labelEffektiveTemperaturErhoehung
        '
        Me.labelEffektiveTemperaturErhoehung.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labelEffektiveTemperaturErhoehung.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelEffektiveTemperaturErhoehung.Location = New System.Drawing.Point(5, 286)
        Me.labelEffektiveTemperaturErhoehung.Name = "labelEffektiveTemperaturErhoehung"
        Me.labelEffektiveTemperaturErhoehung.Size = New System.Drawing.Size(358, 23)
        Me.labelEffektiveTemperaturErhoehung.TabIndex = 90
        Me.labelEffektiveTemperaturErhoehung.Text = "Effektive Temperaturerhöhung"
        Me.labelEffektiveTemperaturErhoehung.TextSuffix = ""
        '
        'panelUnten
        '
        Me.panelUnten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelUnten.Controls.Add(Me.txtBxEffektiveTemperatur)
        Me.panelUnten.Controls.Add(Me.btnAuswahlRechts)
        Me.panelUnten.Controls.Add(Me.btnAuswahlLinks)
        Me.panelUnten.Controls.Add(Me.comboBoxVoltageDropMax)
        Me.panelUnten.Controls.Add(Me.comboBoxMaxKurzschlussstromWR)
        Me.panelUnten.Location = New System.Drawing.Point(0, 216)
        Me.panelUnten.Name = "panelUnten"
        Me.panelUnten.Size = New System.Drawing.Size(626, 42)
        Me.panelUnten.TabIndex = 91
        '
        'txtBxEffektiveTemperatur
        '
        Me.txtBxEffektiveTemperatur.Font = System.Drawing.SystemFonts.DefaultFont
        Me.txtBxEffektiveTemperatur.Location = New System.Drawing.Point(42, 18)
        Me.txtBxEffektiveTemperatur.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBxEffektiveTemperatur.Name = "txtBxEffektiveTemperatur"
        Me.txtBxEffektiveTemperatur.Size = New System.Drawing.Size(70, 20)
        Me.txtBxEffektiveTemperatur.TabIndex = 6
        Me.txtBxEffektiveTemperatur.Text = "0"
        Me.txtBxEffektiveTemperatur.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBxEffektiveTemperatur.ValueRequired = True
        '
        'btnAuswahlRechts
        '
        Me.btnAuswahlRechts.AutoSize = True
        Me.btnAuswahlRechts.BackgroundImage = CType(resources.GetObject("btnAuswahlRechts.BackgroundImage"), System.Drawing.Image)
        Me.btnAuswahlRechts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAuswahlRechts.Location = New System.Drawing.Point(112, 2)
        Me.btnAuswahlRechts.Name = "btnAuswahlRechts"
        Me.btnAuswahlRechts.Size = New System.Drawing.Size(60, 15)
        Me.btnAuswahlRechts.TabIndex = 5
        Me.btnAuswahlRechts.Text = ""
        '
        'btnAuswahlLinks
        '
        Me.btnAuswahlLinks.AutoSize = True
        Me.btnAuswahlLinks.BackgroundImage = CType(resources.GetObject("btnAuswahlLinks.BackgroundImage"), System.Drawing.Image)
        Me.btnAuswahlLinks.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAuswahlLinks.Location = New System.Drawing.Point(42, 2)
        Me.btnAuswahlLinks.Name = "btnAuswahlLinks"
        Me.btnAuswahlLinks.Size = New System.Drawing.Size(70, 15)
        Me.btnAuswahlLinks.TabIndex = 4
        Me.btnAuswahlLinks.Text = ""
        '
        'comboBoxVoltageDropMax
        '
        Me.comboBoxVoltageDropMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxVoltageDropMax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboBoxVoltageDropMax.FormattingEnabled = True
        Me.comboBoxVoltageDropMax.Location = New System.Drawing.Point(112, 18)
        Me.comboBoxVoltageDropMax.Name = "comboBoxVoltageDropMax"
        Me.comboBoxVoltageDropMax.Size = New System.Drawing.Size(60, 22)
        Me.comboBoxVoltageDropMax.TabIndex = 3
        '
        'comboBoxMaxKurzschlussstromWR
        '
        Me.comboBoxMaxKurzschlussstromWR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxMaxKurzschlussstromWR.Font = System.Drawing.SystemFonts.DefaultFont
        Me.comboBoxMaxKurzschlussstromWR.FormattingEnabled = True
        Me.comboBoxMaxKurzschlussstromWR.Location = New System.Drawing.Point(42, 18)
        Me.comboBoxMaxKurzschlussstromWR.Name = "comboBoxMaxKurzschlussstromWR"
        Me.comboBoxMaxKurzschlussstromWR.Size = New System.Drawing.Size(70, 22)
        Me.comboBoxMaxKurzschlussstromWR.TabIndex = 0
        '
        'FrmVerkabelung
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(626, 313)
        Me.Controls.Add(Me.listViewVerkabelung)
        Me.Controls.Add(Me.labelMaxKurzschlussstromWr)
        Me.Controls.Add(Me.labelEffektiveTemperaturErhoehung)
        Me.Controls.Add(Me.panelUnten)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MinimumSize = New System.Drawing.Size(642, 349)
        Me.Name = "FrmVerkabelung"
        Me.ShowIcon = True
        Me.Controls.SetChildIndex(Me.labelStatus, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnExit, 0)
        Me.Controls.SetChildIndex(Me.panelUnten, 0)
        Me.Controls.SetChildIndex(Me.labelEffektiveTemperaturErhoehung, 0)
        Me.Controls.SetChildIndex(Me.labelMaxKurzschlussstromWr, 0)
        Me.panelUnten.ResumeLayout(False)
        Me.panelUnten.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
