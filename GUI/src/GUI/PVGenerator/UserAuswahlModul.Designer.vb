Imports Galnelio.Config
Imports Galnelio.Netzanschluss
Imports Galnelio.Typ.Baustoff
Imports Galnelio.Config.Standort
Imports Galnelio.Helper
Imports Galnelio.Typ
Imports Galnelio.Config.System
Imports Galnelio.Globals
Imports GUI.PVGenerator
Namespace GUI.PVGenerator

Partial Class UserAuswahlModul
    Inherits Galnelio.UserControl
    Implements Galnelio.Navigation.IControlUserMainFrame

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserAuswahlModul))
        Me.ControlText = New Galnelio.Controls.Label()
        Me.ControlLabelBezeichnung = New Galnelio.Controls.LabelLanguage()
        Me.TxtWert2 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.TxtWert4 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.TxtWert9 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.TxtWert7 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.TxtWert5 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.TxtWert3 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.TxtWert1 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.TxtWert8 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.TxtWert6 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.ControlComboBoxModulListe = New Galnelio.Controls.ComboBox()
        Me.ControlLabelModulList = New Galnelio.Controls.LabelLanguage()
        Me.ControlComboBoxSystemList = New Galnelio.Controls.ComboBox()
        Me.ControlPictureInfo = New Galnelio.Controls.PictureBoxLanguage()
        Me.ControlLabelSystemList = New Galnelio.Controls.LabelLanguage()
        Me.ControlTitle = New Galnelio.Controls.LabelLanguage()
        Me.ControlButtonNav = New Galnelio.Controls.ButtonNavLanguage()
        Me.ControlButtonFilter = New Galnelio.Controls.ButtonNavLanguage()
        Me.ControlFilter = New GUI.PVGenerator.UserFilterPVModule()
        Me.SuspendLayout()
        '
        'ControlText
        '
        Me.ControlText.BackColor = System.Drawing.Color.Transparent
        Me.ControlText.Location = New System.Drawing.Point(27, 448)
        Me.ControlText.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ControlText.Name = "ControlText"
        Me.ControlText.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ControlText.Size = New System.Drawing.Size(185, 27)
        Me.ControlText.TabIndex = 49
        Me.ControlText.Text = "127514"
        Me.ControlText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ControlText.Visible = False
        '
        'ControlLabelBezeichnung
        '
        Me.ControlLabelBezeichnung.BackColor = System.Drawing.Color.Transparent
        Me.ControlLabelBezeichnung.Location = New System.Drawing.Point(49, 445)
        Me.ControlLabelBezeichnung.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ControlLabelBezeichnung.Name = "ControlLabelBezeichnung"
        Me.ControlLabelBezeichnung.Size = New System.Drawing.Size(159, 27)
        Me.ControlLabelBezeichnung.TabIndex = 48
        Me.ControlLabelBezeichnung.Text = "75372"
        Me.ControlLabelBezeichnung.TextKey = "75372"
        Me.ControlLabelBezeichnung.Visible = False
        '
        'TxtWert2
        '
        Me.TxtWert2.DoubleBuffered = True
        Me.TxtWert2.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtWert2.Font = System.Windows.Forms.Control.DefaultFont
        Me.TxtWert2.Location = New System.Drawing.Point(5, 124)
        Me.TxtWert2.Margin = New System.Windows.Forms.Padding(10, 3, 10, 0)
        Me.TxtWert2.Name = "TxtWert2"
        Me.TxtWert2.Size = New System.Drawing.Size(175, 23)
        Me.TxtWert2.TabIndex = 47
        Me.TxtWert2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TxtWert2.Text = Nothing
        Me.TxtWert2.UserNameKey = "134042"
        Me.TxtWert2.DescriptionKeyText = "16228"
        Me.TxtWert2.ValueRepresentationMask = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.TxtWert2.TextBlockDescriptionWidth = 80
        Me.TxtWert2.TextBlockUnitWidth = 25
        Me.TxtWert2.TextBlockValueWidth = 70
        '
        'TxtWert4
        '
        Me.TxtWert4.DoubleBuffered = True
        Me.TxtWert4.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtWert4.Font = System.Windows.Forms.Control.DefaultFont
        Me.TxtWert4.Location = New System.Drawing.Point(5, 158)
        Me.TxtWert4.Margin = New System.Windows.Forms.Padding(10, 3, 10, 0)
        Me.TxtWert4.Name = "TxtWert4"
        Me.TxtWert4.Size = New System.Drawing.Size(163, 23)
        Me.TxtWert4.TabIndex = 46
        Me.TxtWert4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TxtWert4.Text = Nothing
        Me.TxtWert4.UserNameKey = "134074"
        Me.TxtWert4.Unit = "134112"
        Me.TxtWert4.DescriptionKeyText = "29698"
        Me.TxtWert4.ValueRepresentationMask = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.TxtWert4.TextBlockDescriptionWidth = 118
        Me.TxtWert4.TextBlockUnitWidth = 14
        Me.TxtWert4.TextBlockValueWidth = 31
        '
        'TxtWert9
        '
        Me.TxtWert9.DoubleBuffered = True
        Me.TxtWert9.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtWert9.Font = System.Windows.Forms.Control.DefaultFont
        Me.TxtWert9.Location = New System.Drawing.Point(5, 244)
        Me.TxtWert9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TxtWert9.Name = "TxtWert9"
        Me.TxtWert9.Size = New System.Drawing.Size(175, 23)
        Me.TxtWert9.TabIndex = 45
        Me.TxtWert9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TxtWert9.Text = Nothing
        Me.TxtWert9.UserNameKey = "127708"
        Me.TxtWert9.DescriptionKeyText = "44854"
        Me.TxtWert9.ValueRepresentationMask = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.TxtWert9.TextBlockDescriptionWidth = 90
        Me.TxtWert9.TextBlockUnitWidth = 25
        Me.TxtWert9.TextBlockValueWidth = 60
        '
        'TxtWert7
        '
        Me.TxtWert7.DoubleBuffered = True
        Me.TxtWert7.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtWert7.Font = System.Windows.Forms.Control.DefaultFont
        Me.TxtWert7.Location = New System.Drawing.Point(5, 210)
        Me.TxtWert7.Margin = New System.Windows.Forms.Padding(10, 3, 10, 0)
        Me.TxtWert7.Name = "TxtWert7"
        Me.TxtWert7.Size = New System.Drawing.Size(175, 23)
        Me.TxtWert7.TabIndex = 44
        Me.TxtWert7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TxtWert7.Text = Nothing
        Me.TxtWert7.UserNameKey = "16370"
        Me.TxtWert7.DescriptionKeyText = "44814"
        Me.TxtWert7.ValueRepresentationMask = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.TxtWert7.TextBlockDescriptionWidth = 90
        Me.TxtWert7.TextBlockUnitWidth = 25
        Me.TxtWert7.TextBlockValueWidth = 60
        '
        'TxtWert5
        '
        Me.TxtWert5.DoubleBuffered = True
        Me.TxtWert5.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtWert5.Font = System.Windows.Forms.Control.DefaultFont
        Me.TxtWert5.Location = New System.Drawing.Point(5, 176)
        Me.TxtWert5.Margin = New System.Windows.Forms.Padding(10, 3, 10, 0)
        Me.TxtWert5.Name = "TxtWert5"
        Me.TxtWert5.Size = New System.Drawing.Size(175, 23)
        Me.TxtWert5.TabIndex = 43
        Me.TxtWert5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TxtWert5.Text = Nothing
        Me.TxtWert5.UserNameKey = "127790"
        Me.TxtWert5.DescriptionKeyText = "16228"
        Me.TxtWert5.ValueRepresentationMask = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.TxtWert5.TextBlockDescriptionWidth = 90
        Me.TxtWert5.TextBlockUnitWidth = 25
        Me.TxtWert5.TextBlockValueWidth = 60
        '
        'TxtWert3
        '
        Me.TxtWert3.DoubleBuffered = True
        Me.TxtWert3.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtWert3.Font = System.Windows.Forms.Control.DefaultFont
        Me.TxtWert3.Location = New System.Drawing.Point(5, 141)
        Me.TxtWert3.Margin = New System.Windows.Forms.Padding(10, 3, 10, 0)
        Me.TxtWert3.Name = "TxtWert3"
        Me.TxtWert3.Size = New System.Drawing.Size(175, 23)
        Me.TxtWert3.TabIndex = 42
        Me.TxtWert3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TxtWert3.Text = Nothing
        Me.TxtWert3.UserNameKey = "134124"
        Me.TxtWert3.DescriptionKeyText = "29698"
        Me.TxtWert3.ValueRepresentationMask = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.TxtWert3.TextBlockDescriptionWidth = 90
        Me.TxtWert3.TextBlockUnitWidth = 25
        Me.TxtWert3.TextBlockValueWidth = 60
        '
        'TxtWert1
        '
        Me.TxtWert1.DoubleBuffered = True
        Me.TxtWert1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtWert1.Font = System.Windows.Forms.Control.DefaultFont
        Me.TxtWert1.Location = New System.Drawing.Point(5, 107)
        Me.TxtWert1.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.TxtWert1.Name = "TxtWert1"
        Me.TxtWert1.Size = New System.Drawing.Size(175, 23)
        Me.TxtWert1.TabIndex = 41
        Me.TxtWert1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TxtWert1.Text = Nothing
        Me.TxtWert1.UserNameKey = "112752"
        Me.TxtWert1.DescriptionKeyText = "72714"
        Me.TxtWert1.ValueRepresentationMask = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.TxtWert1.TextBlockDescriptionWidth = 80
        Me.TxtWert1.TextBlockUnitWidth = 25
        Me.TxtWert1.TextBlockValueWidth = 70
        '
        'TxtWert8
        '
        Me.TxtWert8.DoubleBuffered = True
        Me.TxtWert8.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtWert8.Font = System.Windows.Forms.Control.DefaultFont
        Me.TxtWert8.Location = New System.Drawing.Point(5, 227)
        Me.TxtWert8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TxtWert8.Name = "TxtWert8"
        Me.TxtWert8.Size = New System.Drawing.Size(175, 23)
        Me.TxtWert8.TabIndex = 40
        Me.TxtWert8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TxtWert8.Text = Nothing
        Me.TxtWert8.UserNameKey = "127938"
        Me.TxtWert8.DescriptionKeyText = "44814"
        Me.TxtWert8.ValueRepresentationMask = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.TxtWert8.TextBlockDescriptionWidth = 90
        Me.TxtWert8.TextBlockUnitWidth = 25
        Me.TxtWert8.TextBlockValueWidth = 60
        '
        'TxtWert6
        '
        Me.TxtWert6.DoubleBuffered = True
        Me.TxtWert6.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtWert6.Font = System.Windows.Forms.Control.DefaultFont
        Me.TxtWert6.Location = New System.Drawing.Point(5, 193)
        Me.TxtWert6.Margin = New System.Windows.Forms.Padding(10, 3, 10, 0)
        Me.TxtWert6.Name = "TxtWert6"
        Me.TxtWert6.Size = New System.Drawing.Size(175, 23)
        Me.TxtWert6.TabIndex = 39
        Me.TxtWert6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TxtWert6.Text = Nothing
        Me.TxtWert6.UserNameKey = "127974"
        Me.TxtWert6.DescriptionKeyText = "44814"
        Me.TxtWert6.ValueRepresentationMask = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.TxtWert6.TextBlockDescriptionWidth = 90
        Me.TxtWert6.TextBlockUnitWidth = 25
        Me.TxtWert6.TextBlockValueWidth = 60
        '
        'ControlComboBoxModulListe
        '
        Me.ControlComboBoxModulListe.BackColor = System.Drawing.Color.FromArgb(241, 242, 236)
        Me.ControlComboBoxModulListe.BackColor = System.Drawing.Color.FromArgb(241, 242, 236)
        Me.ControlComboBoxModulListe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ControlComboBoxModulListe.Font = System.Windows.Forms.Control.DefaultFont
        Me.ControlComboBoxModulListe.FormattingEnabled = True
        Me.ControlComboBoxModulListe.Location = New System.Drawing.Point(10, 84)
        Me.ControlComboBoxModulListe.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ControlComboBoxModulListe.Name = "ControlComboBoxModulListe"
        Me.ControlComboBoxModulListe.Size = New System.Drawing.Size(162, 22)
        Me.ControlComboBoxModulListe.Sorted = True
        Me.ControlComboBoxModulListe.TabIndex = 50
        '
        'ControlPictureInfo
        '
        Me.ControlPictureInfo.Name = "ControlPictureInfo"
        Me.ControlPictureInfo.TextKey = "128134"
        Me.ControlPictureInfo.Visible = False
        Me.ControlPictureInfo.Size = New System.Drawing.Size(22, 22)
        Me.ControlPictureInfo.Location = New System.Drawing.Point(139, 84)
        Me.ControlPictureInfo.BackgroundImage = CType(resources.GetObject("ControlPictureInfo.BackgroundImage"), System.Drawing.Image)
        Me.ControlPictureInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ControlPictureInfo.Margin = New System.Windows.Forms.Padding(0)
        '
        'ControlLabelModulList
        '
        Me.ControlLabelModulList.BackColor = System.Drawing.Color.Transparent
        Me.ControlLabelModulList.Font = System.Windows.Forms.Control.DefaultFont
        Me.ControlLabelModulList.Location = New System.Drawing.Point(5, 66)
        Me.ControlLabelModulList.Margin = New System.Windows.Forms.Padding(10, 3, 10, 0)
        Me.ControlLabelModulList.Name = "ControlLabelModulList"
        Me.ControlLabelModulList.Size = New System.Drawing.Size(100, 23)
        Me.ControlLabelModulList.TabIndex = 51
        Me.ControlLabelModulList.Text = "58336"
        Me.ControlLabelModulList.TextKey = "58336"
        '
        'ControlComboBoxSystemList
        '
        Me.ControlComboBoxSystemList.BackColor = System.Drawing.Color.FromArgb(241, 242, 236)
        Me.ControlComboBoxSystemList.BackColor = System.Drawing.Color.FromArgb(241, 242, 236)
        Me.ControlComboBoxSystemList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ControlComboBoxSystemList.Font = System.Windows.Forms.Control.DefaultFont
        Me.ControlComboBoxSystemList.FormattingEnabled = True
        Me.ControlComboBoxSystemList.Location = New System.Drawing.Point(10, 43)
        Me.ControlComboBoxSystemList.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ControlComboBoxSystemList.Name = "ControlComboBoxSystemList"
        Me.ControlComboBoxSystemList.Size = New System.Drawing.Size(162, 22)
        Me.ControlComboBoxSystemList.Sorted = True
        Me.ControlComboBoxSystemList.TabIndex = 52
        '
        'ControlLabelSystemList
        '
        Me.ControlLabelSystemList.BackColor = System.Drawing.Color.Transparent
        Me.ControlLabelSystemList.Font = System.Windows.Forms.Control.DefaultFont
        Me.ControlLabelSystemList.Location = New System.Drawing.Point(5, 25)
        Me.ControlLabelSystemList.Margin = New System.Windows.Forms.Padding(10, 1, 10, 0)
        Me.ControlLabelSystemList.Name = "ControlLabelSystemList"
        Me.ControlLabelSystemList.Size = New System.Drawing.Size(100, 23)
        Me.ControlLabelSystemList.TabIndex = 53
        Me.ControlLabelSystemList.Text = "61942"
        Me.ControlLabelSystemList.TextKey = "61942"
        '
        'ControlTitle
        '
        Me.ControlTitle.BackColor = System.Drawing.Color.Transparent
        Me.ControlTitle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControlTitle.Location = New System.Drawing.Point(1, 4)
        Me.ControlTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ControlTitle.Name = "ControlTitle"
        Me.ControlTitle.Size = New System.Drawing.Size(133, 27)
        Me.ControlTitle.TabIndex = 54
        Me.ControlTitle.Text = "128612"
        Me.ControlTitle.TextKey = "128612"
        '
        'ControlButtonNav
        '
        Me.ControlButtonNav.DoubleBuffered = True
        Me.ControlButtonNav.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ControlButtonNav.BackColor = System.Drawing.Color.FromArgb(241, 242, 236)
        Me.ControlButtonNav.BackgroundImage = CType(resources.GetObject("ControlButtonNav.BackgroundImage"), System.Drawing.Image)
        Me.ControlButtonNav.Cursor = System.Windows.Forms.Cursors.Default
        Me.ControlButtonNav.Font = System.Windows.Forms.Control.DefaultFont
        Me.ControlButtonNav.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ControlButtonNav.Location = New System.Drawing.Point(10, 352)
        Me.ControlButtonNav.Name = "ControlButtonNav"
        Me.ControlButtonNav.Size = New System.Drawing.Size(160, 18)
        Me.ControlButtonNav.TabIndex = 55
        Me.ControlButtonNav.Text = "77244"
        Me.ControlButtonNav.TextKey = Nothing
        '
        'ControlButtonFilter
        '
        Me.ControlButtonFilter.DoubleBuffered = True
        Me.ControlButtonFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ControlButtonFilter.BackColor = System.Drawing.Color.FromArgb(241, 242, 236)
        Me.ControlButtonFilter.BackgroundImage = CType(resources.GetObject("ControlButtonFilter.BackgroundImage"), System.Drawing.Image)
        Me.ControlButtonFilter.Cursor = System.Windows.Forms.Cursors.Default
        Me.ControlButtonFilter.Font = System.Windows.Forms.Control.DefaultFont
        Me.ControlButtonFilter.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ControlButtonFilter.Location = New System.Drawing.Point(10, 335)
        Me.ControlButtonFilter.Name = "ControlButtonFilter"
        Me.ControlButtonFilter.Size = New System.Drawing.Size(160, 18)
        Me.ControlButtonFilter.TabIndex = 56
        Me.ControlButtonFilter.Text = "128392"
        Me.ControlButtonFilter.TextKey = Nothing
        '
        'ControlFilter
        '
        Me.ControlFilter.DoubleBuffered = True
        Me.ControlFilter.AutoScroll = True
        Me.ControlFilter.BackColor = System.Drawing.Color.FromArgb(241, 242, 236)
        Me.ControlFilter.BackgroundImage = CType(resources.GetObject("ControlFilter.BackgroundImage"), System.Drawing.Image)
        Me.ControlFilter.Location = New System.Drawing.Point(0, 0)
        Me.ControlFilter.Name = "ControlFilter"
        Me.ControlFilter.Size = New System.Drawing.Size(250, 329)
        Me.ControlFilter.TabIndex = 0
        Me.ControlFilter.Text = Nothing
        '
        'UserAuswahlModul
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.ControlFilter)
        Me.Controls.Add(Me.ControlButtonFilter)
        Me.Controls.Add(Me.TxtWert7)
        Me.Controls.Add(Me.ControlComboBoxModulListe)
        Me.Controls.Add(Me.ControlComboBoxSystemList)
        Me.Controls.Add(Me.ControlTitle)
        Me.Controls.Add(Me.ControlLabelSystemList)
        Me.Controls.Add(Me.TxtWert6)
        Me.Controls.Add(Me.ControlPictureInfo)
        Me.Controls.Add(Me.TxtWert8)
        Me.Controls.Add(Me.TxtWert1)
        Me.Controls.Add(Me.TxtWert3)
        Me.Controls.Add(Me.TxtWert5)
        Me.Controls.Add(Me.TxtWert9)
        Me.Controls.Add(Me.TxtWert2)
        Me.Controls.Add(Me.ControlLabelBezeichnung)
        Me.Controls.Add(Me.ControlText)
        Me.Controls.Add(Me.ControlLabelModulList)
        Me.Controls.Add(Me.TxtWert4)
        Me.Controls.Add(Me.ControlButtonNav)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "UserAuswahlModul"
        Me.Size = New System.Drawing.Size(250, 370)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
