Partial Class UserGestellsystemMiveTro
    Inherits Galnelio.UserControl

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ComboBoxLanguage5 = New Galnelio.Controls.ComboBoxLanguage
        Me.LabelLanguage3 = New Galnelio.Controls.LabelLanguage
        Me.LabelLanguage13 = New Galnelio.Controls.LabelLanguage
        Me.ComboBoxLanguage10 = New Galnelio.Controls.ComboBoxLanguage
        Me.GroupBoxLanguage1 = New Galnelio.Controls.GroupBoxLanguage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ComboBoxLanguageLager = New Galnelio.Controls.ComboBoxLanguage
        Me.LabelLanguage7 = New Galnelio.Controls.LabelLanguage
        Me.LabelLanguage11 = New Galnelio.Controls.LabelLanguage
        Me.CheckBoxLanguage2 = New Galnelio.Controls.CheckBoxLanguage
        Me.NumericUpDownDecimal1 = New Galnelio.Controls.NumericUpDownDecimal
        Me.LabelLanguage1 = New Galnelio.Controls.LabelLanguage
        Me.LabelLanguage4 = New Galnelio.Controls.LabelLanguage
        Me.ComboBoxLanguageModulMaterial = New Galnelio.Controls.ComboBoxLanguage
        Me.CheckBoxLanguage1 = New Galnelio.Controls.CheckBoxLanguage
        Me.LabelLanguage7A = New Galnelio.Controls.LabelLanguage
        Me.LabelLanguage15 = New Galnelio.Controls.LabelLanguage
        Me.ComboBoxLanguage3 = New Galnelio.Controls.ComboBoxLanguage
        Me.LabelLanguage14 = New Galnelio.Controls.LabelLanguage
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LabelLanguageLager = New Galnelio.Controls.LabelLanguage
        Me.TextboxDescValueUnitConverterLanguage2 = New Galnelio.Controls.TextboxDescValueUnitConverterLanguage
        Me.GroupBoxLanguage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.NumericUpDownDecimal1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboBoxLanguage10
        '
        Me.ComboBoxLanguage10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLanguage10.DropDownWidth = 200
        Me.ComboBoxLanguage10.Location = New System.Drawing.Point(20, 156)
        Me.ComboBoxLanguage10.Name = "ComboBoxLanguage10"
        Me.ComboBoxLanguage10.Size = New System.Drawing.Size(280, 22)
        Me.ComboBoxLanguage10.Sorted = True
        Me.ComboBoxLanguage10.TabIndex = 7
        '
        'LabelLanguage13
        '
        Me.LabelLanguage13.Location = New System.Drawing.Point(20, 257)
        Me.LabelLanguage13.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LabelLanguage13.Name = "LabelLanguage13"
        Me.LabelLanguage13.Size = New System.Drawing.Size(280, 23)
        Me.LabelLanguage13.TabIndex = 10
        Me.LabelLanguage13.Text = Global.My.Resources.ControlTexts.LBHFestlegen
        Me.LabelLanguage13._Text = Global.My.Resources.ControlTexts.LBHFestlegen
        '
        'LabelLanguage3
        '
        Me.LabelLanguage3.Location = New System.Drawing.Point(20, 31)
        Me.LabelLanguage3.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LabelLanguage3.Name = "LabelLanguage3"
        Me.LabelLanguage3.Size = New System.Drawing.Size(316, 23)
        Me.LabelLanguage3.TabIndex = 0
        Me.LabelLanguage3.Text = Global.My.Resources.ControlTexts.Title_Holzunterkonstruktion_jeweils
        Me.LabelLanguage3._Text = Global.My.Resources.ControlTexts.Title_Holzunterkonstruktion_jeweils
        '
        'ComboBoxLanguage5
        '
        Me.ComboBoxLanguage5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLanguage5.DropDownWidth = 200
        Me.ComboBoxLanguage5.Location = New System.Drawing.Point(20, 57)
        Me.ComboBoxLanguage5.Name = "ComboBoxLanguage5"
        Me.ComboBoxLanguage5.Size = New System.Drawing.Size(280, 22)
        Me.ComboBoxLanguage5.TabIndex = 1
        '
        'GroupBoxLanguage1
        '
        Me.GroupBoxLanguage1.Controls.Add(Me.Panel1)
        Me.GroupBoxLanguage1.Controls.Add(Me.LabelLanguageLager)
        Me.GroupBoxLanguage1.Controls.Add(Me.Label2)
        Me.GroupBoxLanguage1.Controls.Add(Me.Label1)
        Me.GroupBoxLanguage1.Controls.Add(Me.ComboBoxLanguage10)
        Me.GroupBoxLanguage1.Controls.Add(Me.LabelLanguage14)
        Me.GroupBoxLanguage1.Controls.Add(Me.ComboBoxLanguage3)
        Me.GroupBoxLanguage1.Controls.Add(Me.LabelLanguage15)
        Me.GroupBoxLanguage1.Controls.Add(Me.LabelLanguage7A)
        Me.GroupBoxLanguage1.Controls.Add(Me.LabelLanguage13)
        Me.GroupBoxLanguage1.Controls.Add(Me.LabelLanguage3)
        Me.GroupBoxLanguage1.Controls.Add(Me.ComboBoxLanguage5)
        Me.GroupBoxLanguage1.Controls.Add(Me.CheckBoxLanguage1)
        Me.GroupBoxLanguage1.Controls.Add(Me.ComboBoxLanguageModulMaterial)
        Me.GroupBoxLanguage1.Controls.Add(Me.LabelLanguage4)
        Me.GroupBoxLanguage1._Header = True
        Me.GroupBoxLanguage1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxLanguage1.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBoxLanguage1.Name = "GroupBoxLanguage1"
        Me.GroupBoxLanguage1.Padding = New System.Windows.Forms.Padding(8, 28, 8, 0)
        Me.GroupBoxLanguage1.Size = New System.Drawing.Size(653, 365)
        Me.GroupBoxLanguage1.TabIndex = 0
        Me.GroupBoxLanguage1.Text = "GroupBoxLanguage1"
        Me.GroupBoxLanguage1._Text = ""
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TextboxDescValueUnitConverterLanguage2)
        Me.Panel1.Controls.Add(Me.ComboBoxLanguageLager)
        Me.Panel1.Controls.Add(Me.LabelLanguage7)
        Me.Panel1.Controls.Add(Me.LabelLanguage11)
        Me.Panel1.Controls.Add(Me.CheckBoxLanguage2)
        Me.Panel1.Controls.Add(Me.NumericUpDownDecimal1)
        Me.Panel1.Controls.Add(Me.LabelLanguage1)
        Me.Panel1.Location = New System.Drawing.Point(20, 126)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(609, 151)
        Me.Panel1.TabIndex = 64
        '
        'ComboBoxLanguageLager
        '
        Me.ComboBoxLanguageLager.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLanguageLager.DropDownWidth = 200
        Me.ComboBoxLanguageLager.Location = New System.Drawing.Point(326, 36)
        Me.ComboBoxLanguageLager.Name = "ComboBoxLanguageLager"
        Me.ComboBoxLanguageLager.Size = New System.Drawing.Size(280, 22)
        Me.ComboBoxLanguageLager.TabIndex = 67
        '
        'LabelLanguage7
        '
        Me.LabelLanguage7.Location = New System.Drawing.Point(1, 36)
        Me.LabelLanguage7.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LabelLanguage7.Name = "LabelLanguage7"
        Me.LabelLanguage7.Size = New System.Drawing.Size(280, 23)
        Me.LabelLanguage7.TabIndex = 68
        Me.LabelLanguage7.Text = Global.My.Resources.ControlTexts.Variante
        Me.LabelLanguage7._Text = Global.My.Resources.ControlTexts.Variante
        '
        'LabelLanguage11
        '
        Me.LabelLanguage11.Location = New System.Drawing.Point(29, 69)
        Me.LabelLanguage11.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LabelLanguage11.Name = "LabelLanguage11"
        Me.LabelLanguage11.Size = New System.Drawing.Size(252, 23)
        Me.LabelLanguage11.TabIndex = 65
        Me.LabelLanguage11.Text = Global.My.Resources.ControlTexts.Pfostenbreite
        Me.LabelLanguage11._Text = Global.My.Resources.ControlTexts.Pfostenbreite
        Me.LabelLanguage11.Visible = False
        '
        'CheckBoxLanguage2
        '
        Me.CheckBoxLanguage2.Checked = True
        Me.CheckBoxLanguage2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxLanguage2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxLanguage2.Location = New System.Drawing.Point(4, 69)
        Me.CheckBoxLanguage2.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.CheckBoxLanguage2.Name = "CheckBoxLanguage2"
        Me.CheckBoxLanguage2.Size = New System.Drawing.Size(22, 24)
        Me.CheckBoxLanguage2.TabIndex = 27
        Me.CheckBoxLanguage2._Text = Nothing
        '
        'NumericUpDownDecimal1
        '
        Me.NumericUpDownDecimal1.Location = New System.Drawing.Point(330, 5)
        Me.NumericUpDownDecimal1.Maximum = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.NumericUpDownDecimal1._Maximum = New Decimal(New Integer() {45, 0, 0, 0})
        Me.NumericUpDownDecimal1.Minimum = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.NumericUpDownDecimal1._Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownDecimal1.Name = "NumericUpDownDecimal1"
        Me.NumericUpDownDecimal1.Size = New System.Drawing.Size(120, 21)
        Me.NumericUpDownDecimal1.TabIndex = 12
        Me.NumericUpDownDecimal1._Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'LabelLanguage1
        '
        Me.LabelLanguage1.Location = New System.Drawing.Point(1, 3)
        Me.LabelLanguage1.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LabelLanguage1.Name = "LabelLanguage1"
        Me.LabelLanguage1.Size = New System.Drawing.Size(280, 23)
        Me.LabelLanguage1.TabIndex = 11
        Me.LabelLanguage1.Text = Global.My.Resources.ControlTexts.VersatzLängs
        Me.LabelLanguage1._Text = Global.My.Resources.ControlTexts.VersatzLängs
        '
        'LabelLanguage4
        '
        Me.LabelLanguage4.Location = New System.Drawing.Point(20, 192)
        Me.LabelLanguage4.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LabelLanguage4.Name = "LabelLanguage4"
        Me.LabelLanguage4.Size = New System.Drawing.Size(185, 23)
        Me.LabelLanguage4.TabIndex = 62
        Me.LabelLanguage4.Text = Global.My.Resources.ControlTexts.Modulmaterial
        Me.LabelLanguage4._Text = Global.My.Resources.ControlTexts.Modulmaterial
        '
        'ComboBoxLanguageModulMaterial
        '
        Me.ComboBoxLanguageModulMaterial.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ComboBoxLanguageModulMaterial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLanguageModulMaterial.Location = New System.Drawing.Point(349, 190)
        Me.ComboBoxLanguageModulMaterial.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.ComboBoxLanguageModulMaterial.Name = "ComboBoxLanguageModulMaterial"
        Me.ComboBoxLanguageModulMaterial.Size = New System.Drawing.Size(111, 22)
        Me.ComboBoxLanguageModulMaterial.TabIndex = 63
        '
        'CheckBoxLanguage1
        '
        Me.CheckBoxLanguage1.Checked = True
        Me.CheckBoxLanguage1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxLanguage1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxLanguage1.Location = New System.Drawing.Point(349, 128)
        Me.CheckBoxLanguage1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.CheckBoxLanguage1.Name = "CheckBoxLanguage1"
        Me.CheckBoxLanguage1.Size = New System.Drawing.Size(22, 24)
        Me.CheckBoxLanguage1.TabIndex = 26
        Me.CheckBoxLanguage1._Text = Nothing
        '
        'LabelLanguage7A
        '
        Me.LabelLanguage7A.Location = New System.Drawing.Point(20, 89)
        Me.LabelLanguage7A.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LabelLanguage7A.Name = "LabelLanguage7A"
        Me.LabelLanguage7A.Size = New System.Drawing.Size(316, 23)
        Me.LabelLanguage7A.TabIndex = 20
        Me.LabelLanguage7A.Text = Global.My.Resources.ControlTexts.VersatzQuer
        Me.LabelLanguage7A._Text = Global.My.Resources.ControlTexts.VersatzQuer
        '
        'LabelLanguage15
        '
        Me.LabelLanguage15.Location = New System.Drawing.Point(377, 129)
        Me.LabelLanguage15.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LabelLanguage15.Name = "LabelLanguage15"
        Me.LabelLanguage15.Size = New System.Drawing.Size(252, 23)
        Me.LabelLanguage15.TabIndex = 21
        Me.LabelLanguage15.Text = Global.My.Resources.ControlTexts.Lagebedingte_Bemessung
        Me.LabelLanguage15._Text = Global.My.Resources.ControlTexts.Lagebedingte_Bemessung
        Me.LabelLanguage15.Visible = False
        '
        'ComboBoxLanguage3
        '
        Me.ComboBoxLanguage3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLanguage3.DropDownWidth = 200
        Me.ComboBoxLanguage3.Location = New System.Drawing.Point(349, 156)
        Me.ComboBoxLanguage3.Name = "ComboBoxLanguage3"
        Me.ComboBoxLanguage3.Size = New System.Drawing.Size(280, 22)
        Me.ComboBoxLanguage3.TabIndex = 22
        Me.ComboBoxLanguage3.Visible = False
        '
        'LabelLanguage14
        '
        Me.LabelLanguage14.Location = New System.Drawing.Point(20, 224)
        Me.LabelLanguage14.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LabelLanguage14.Name = "LabelLanguage14"
        Me.LabelLanguage14.Size = New System.Drawing.Size(280, 23)
        Me.LabelLanguage14.TabIndex = 10
        Me.LabelLanguage14.Text = Global.My.Resources.ControlTexts.Modullast
        Me.LabelLanguage14._Text = Global.My.Resources.ControlTexts.Modullast
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(349, 224)
        Me.Label1.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(280, 23)
        Me.Label1.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(349, 257)
        Me.Label2.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(280, 23)
        Me.Label2.TabIndex = 24
        '
        'LabelLanguageLager
        '
        Me.LabelLanguageLager.Location = New System.Drawing.Point(20, 129)
        Me.LabelLanguageLager.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LabelLanguageLager.Name = "LabelLanguageLager"
        Me.LabelLanguageLager.Size = New System.Drawing.Size(280, 23)
        Me.LabelLanguageLager.TabIndex = 25
        Me.LabelLanguageLager.Text = Global.My.Resources.ControlTexts.Lagerstandort
        Me.LabelLanguageLager._Text = Global.My.Resources.ControlTexts.Lagerstandort
        '
        'TextboxDescValueUnitConverterLanguage2
        '
        Me.TextboxDescValueUnitConverterLanguage2._Abstand = 23
        Me.TextboxDescValueUnitConverterLanguage2._AutoAlign = True
        Me.TextboxDescValueUnitConverterLanguage2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.TextboxDescValueUnitConverterLanguage2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.TextboxDescValueUnitConverterLanguage2.Location = New System.Drawing.Point(1, 70)
        Me.TextboxDescValueUnitConverterLanguage2.Name = "TextboxDescValueUnitConverterLanguage2"
        Me.TextboxDescValueUnitConverterLanguage2._NumericOnly = True
        Me.TextboxDescValueUnitConverterLanguage2.PasswordChar = ChrW(0)
        Me.TextboxDescValueUnitConverterLanguage2.Size = New System.Drawing.Size(499, 23)
        Me.TextboxDescValueUnitConverterLanguage2.TabIndex = 69
        Me.TextboxDescValueUnitConverterLanguage2.Text = Global.My.Resources.ControlTexts.Constants_Unterbaufreie_Hoehe_Modul
        Me.TextboxDescValueUnitConverterLanguage2._Text = Global.My.Resources.ControlTexts.Constants_Unterbaufreie_Hoehe_Modul
        Me.TextboxDescValueUnitConverterLanguage2._ToolTip = ""
        Me.TextboxDescValueUnitConverterLanguage2._Unit = ""
        Me.TextboxDescValueUnitConverterLanguage2._Units = Galnelio.Controls.UnitConverterCollection.UnitConverterEnum.Unbekannt
        Me.TextboxDescValueUnitConverterLanguage2._Anzeige = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.TextboxDescValueUnitConverterLanguage2._UnitVisible = False
        Me.TextboxDescValueUnitConverterLanguage2._WidthDesc = 314
        Me.TextboxDescValueUnitConverterLanguage2._WidthValue = 125
        '
        'UserGestellsystemMiveTro
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.GroupBoxLanguage1)
        Me.Name = "UserGestellsystemMiveTro"
        Me.Size = New System.Drawing.Size(653, 365)
        Me.Text = ""
        Me.GroupBoxLanguage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.NumericUpDownDecimal1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComboBoxLanguage5 As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents LabelLanguage3 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LabelLanguage13 As Galnelio.Controls.LabelLanguage
    Friend WithEvents ComboBoxLanguage10 As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents GroupBoxLanguage1 As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ComboBoxLanguageLager As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents LabelLanguage7 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LabelLanguage11 As Galnelio.Controls.LabelLanguage
    Friend WithEvents CheckBoxLanguage2 As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents NumericUpDownDecimal1 As Galnelio.Controls.NumericUpDownDecimal
    Friend WithEvents LabelLanguage1 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LabelLanguage4 As Galnelio.Controls.LabelLanguage
    Friend WithEvents ComboBoxLanguageModulMaterial As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents CheckBoxLanguage1 As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents LabelLanguage7A As Galnelio.Controls.LabelLanguage
    Friend WithEvents LabelLanguage15 As Galnelio.Controls.LabelLanguage
    Friend WithEvents ComboBoxLanguage3 As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents LabelLanguage14 As Galnelio.Controls.LabelLanguage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelLanguageLager As Galnelio.Controls.LabelLanguage
    Friend WithEvents TextboxDescValueUnitConverterLanguage2 As Galnelio.Controls.TextboxDescValueUnitConverterLanguage

End Class
