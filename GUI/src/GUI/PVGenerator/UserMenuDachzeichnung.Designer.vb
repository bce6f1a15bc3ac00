Namespace GUI.PVGenerator
Partial Class UserMenuDachzeichnung
    Inherits Galnelio.UserControl
    Implements Galnelio.Navigation.IControlUserMainFrame

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New Galnelio.Controls.MenuStrip()
        Me.ToolStripMenuItemSymbol1 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemSymbol2 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemSymbol3 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemSymbol4 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemMenue = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemBeschriftung = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemEinheit = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemAnsicht = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemAuswahl = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemSymbol5 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemSymbol6 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemSymbol7 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemSymbol8 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemSymbol9 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemSymbol10 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemMenue1 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemMenue2 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemMenue3 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemMenue4 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemListe1 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemListe2 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemListe3 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemListe4 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemListe5 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemListe6 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemListe7 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemListe8 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemListe9 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemListe10 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemListe11 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripMenuItemListe12 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemFunktion1 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemFunktion2 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemFunktion3 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemFunktion4 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemFunktion5 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemFunktion6 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemAnsicht1 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemAnsicht2 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemAnsicht3 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemAnsicht4 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemAuswahl1 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemAuswahl2 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemAuswahl3 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemAuswahl4 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripMenuItemSymbol11 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemSymbol12 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemSymbol13 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemSymbol1, Me.ToolStripMenuItemSymbol2, Me.ToolStripSeparator1, Me.ToolStripMenuItemSymbol3, Me.ToolStripMenuItemSymbol4, Me.ToolStripSeparator2, Me.ToolStripMenuItemMenue, Me.ToolStripSeparator3, Me.ToolStripMenuItemBeschriftung, Me.ToolStripTextBox1, Me.ToolStripMenuItemEinheit, Me.ToolStripMenuItemAnsicht, Me.ToolStripSeparator4, Me.ToolStripMenuItemAuswahl, Me.ToolStripSeparator5, Me.ToolStripMenuItemSymbol5, Me.ToolStripMenuItemSymbol6, Me.ToolStripSeparator6, Me.ToolStripMenuItemSymbol7, Me.ToolStripSeparator7, Me.ToolStripMenuItemSymbol8, Me.ToolStripMenuItemSymbol9, Me.ToolStripSeparator8, Me.ToolStripMenuItemSymbol10})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(2)
        Me.MenuStrip1.ShowItemToolTips = True
        Me.MenuStrip1.Size = New System.Drawing.Size(891, 34)
        Me.MenuStrip1.TabIndex = 0
        '
        'ToolStripMenuItemSymbol1
        '
        Me.ToolStripMenuItemSymbol1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMenuItemSymbol1.Name = "ToolStripMenuItemSymbol1"
        Me.ToolStripMenuItemSymbol1.Size = New System.Drawing.Size(12, 30)
        Me.ToolStripMenuItemSymbol1.TextKey = Nothing
        Me.ToolStripMenuItemSymbol1.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemSymbol2
        '
        Me.ToolStripMenuItemSymbol2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMenuItemSymbol2.Name = "ToolStripMenuItemSymbol2"
        Me.ToolStripMenuItemSymbol2.Size = New System.Drawing.Size(12, 30)
        Me.ToolStripMenuItemSymbol2.TextKey = Nothing
        Me.ToolStripMenuItemSymbol2.ToolTipTextKey = Nothing
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AutoSize = False
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 30)
        '
        'ToolStripMenuItemSymbol3
        '
        Me.ToolStripMenuItemSymbol3.Name = "ToolStripMenuItemSymbol3"
        Me.ToolStripMenuItemSymbol3.Size = New System.Drawing.Size(12, 30)
        Me.ToolStripMenuItemSymbol3.TextKey = Nothing
        Me.ToolStripMenuItemSymbol3.ToolTipText = ""
        Me.ToolStripMenuItemSymbol3.ToolTipTextKey = ""
        '
        'ToolStripMenuItemSymbol4
        '
        Me.ToolStripMenuItemSymbol4.Name = "ToolStripMenuItemSymbol4"
        Me.ToolStripMenuItemSymbol4.Size = New System.Drawing.Size(12, 30)
        Me.ToolStripMenuItemSymbol4.TextKey = Nothing
        Me.ToolStripMenuItemSymbol4.ToolTipText = ""
        Me.ToolStripMenuItemSymbol4.ToolTipTextKey = ""
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 30)
        '
        'ToolStripMenuItemMenue
        '
        Me.ToolStripMenuItemMenue.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemMenue1, Me.ToolStripMenuItemMenue2, Me.ToolStripSeparator9, Me.ToolStripMenuItemMenue3, Me.ToolStripSeparator10, Me.ToolStripMenuItemMenue4})
        Me.ToolStripMenuItemMenue.Name = "ToolStripMenuItemMenue"
        Me.ToolStripMenuItemMenue.Size = New System.Drawing.Size(12, 30)
        Me.ToolStripMenuItemMenue.TextKey = Nothing
        Me.ToolStripMenuItemMenue.ToolTipText = ""
        Me.ToolStripMenuItemMenue.ToolTipTextKey = ""
        '
        'ToolStripMenuItemMenue1
        '
        Me.ToolStripMenuItemMenue1.Name = "ToolStripMenuItemMenue1"
        Me.ToolStripMenuItemMenue1.Size = New System.Drawing.Size(313, 22)
        Me.ToolStripMenuItemMenue1.Text = ""
        Me.ToolStripMenuItemMenue1.TextKey = ""
        Me.ToolStripMenuItemMenue1.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemMenue2
        '
        Me.ToolStripMenuItemMenue2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemListe1, Me.ToolStripMenuItemListe2, Me.ToolStripMenuItemListe3, Me.ToolStripMenuItemListe4, Me.ToolStripMenuItemListe5, Me.ToolStripMenuItemListe6, Me.ToolStripMenuItemListe7, Me.ToolStripMenuItemListe8, Me.ToolStripMenuItemListe9, Me.ToolStripMenuItemListe10, Me.ToolStripMenuItemListe11, Me.ToolStripMenuItemListe12})
        Me.ToolStripMenuItemMenue2.Name = "ToolStripMenuItemMenue2"
        Me.ToolStripMenuItemMenue2.Size = New System.Drawing.Size(313, 22)
        Me.ToolStripMenuItemMenue2.Text = ""
        Me.ToolStripMenuItemMenue2.TextKey = ""
        Me.ToolStripMenuItemMenue2.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemListe1
        '
        Me.ToolStripMenuItemListe1.Name = "ToolStripMenuItemListe1"
        Me.ToolStripMenuItemListe1.Size = New System.Drawing.Size(203, 22)
        Me.ToolStripMenuItemListe1.Text = ""
        Me.ToolStripMenuItemListe1.TextKey = ""
        Me.ToolStripMenuItemListe1.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemListe2
        '
        Me.ToolStripMenuItemListe2.Name = "ToolStripMenuItemListe2"
        Me.ToolStripMenuItemListe2.Size = New System.Drawing.Size(203, 22)
        Me.ToolStripMenuItemListe2.Text = ""
        Me.ToolStripMenuItemListe2.TextKey = ""
        Me.ToolStripMenuItemListe2.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemListe3
        '
        Me.ToolStripMenuItemListe3.Name = "ToolStripMenuItemListe3"
        Me.ToolStripMenuItemListe3.Size = New System.Drawing.Size(203, 22)
        Me.ToolStripMenuItemListe3.Text = ""
        Me.ToolStripMenuItemListe3.TextKey = ""
        Me.ToolStripMenuItemListe3.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemListe4
        '
        Me.ToolStripMenuItemListe4.Name = "ToolStripMenuItemListe4"
        Me.ToolStripMenuItemListe4.Size = New System.Drawing.Size(203, 22)
        Me.ToolStripMenuItemListe4.Text = ""
        Me.ToolStripMenuItemListe4.TextKey = ""
        Me.ToolStripMenuItemListe4.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemListe5
        '
        Me.ToolStripMenuItemListe5.Name = "ToolStripMenuItemListe5"
        Me.ToolStripMenuItemListe5.Size = New System.Drawing.Size(203, 22)
        Me.ToolStripMenuItemListe5.Text = ""
        Me.ToolStripMenuItemListe5.TextKey = ""
        Me.ToolStripMenuItemListe5.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemListe6
        '
        Me.ToolStripMenuItemListe6.Name = "ToolStripMenuItemListe6"
        Me.ToolStripMenuItemListe6.Size = New System.Drawing.Size(203, 22)
        Me.ToolStripMenuItemListe6.Text = ""
        Me.ToolStripMenuItemListe6.TextKey = ""
        Me.ToolStripMenuItemListe6.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemListe7
        '
        Me.ToolStripMenuItemListe7.Name = "ToolStripMenuItemListe7"
        Me.ToolStripMenuItemListe7.Size = New System.Drawing.Size(203, 22)
        Me.ToolStripMenuItemListe7.Text = ""
        Me.ToolStripMenuItemListe7.TextKey = ""
        Me.ToolStripMenuItemListe7.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemListe8
        '
        Me.ToolStripMenuItemListe8.Name = "ToolStripMenuItemListe8"
        Me.ToolStripMenuItemListe8.Size = New System.Drawing.Size(203, 22)
        Me.ToolStripMenuItemListe8.Text = ""
        Me.ToolStripMenuItemListe8.TextKey = ""
        Me.ToolStripMenuItemListe8.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemListe9
        '
        Me.ToolStripMenuItemListe9.Name = "ToolStripMenuItemListe9"
        Me.ToolStripMenuItemListe9.Size = New System.Drawing.Size(203, 22)
        Me.ToolStripMenuItemListe9.Text = ""
        Me.ToolStripMenuItemListe9.TextKey = ""
        Me.ToolStripMenuItemListe9.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemListe10
        '
        Me.ToolStripMenuItemListe10.Name = "ToolStripMenuItemListe10"
        Me.ToolStripMenuItemListe10.Size = New System.Drawing.Size(203, 22)
        Me.ToolStripMenuItemListe10.Text = ""
        Me.ToolStripMenuItemListe10.TextKey = ""
        Me.ToolStripMenuItemListe10.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemListe11
        '
        Me.ToolStripMenuItemListe11.Name = "ToolStripMenuItemListe11"
        Me.ToolStripMenuItemListe11.Size = New System.Drawing.Size(203, 22)
        Me.ToolStripMenuItemListe11.Text = ""
        Me.ToolStripMenuItemListe11.TextKey = ""
        Me.ToolStripMenuItemListe11.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemListe12
        '
        Me.ToolStripMenuItemListe12.Name = "ToolStripMenuItemListe12"
        Me.ToolStripMenuItemListe12.Size = New System.Drawing.Size(203, 22)
        Me.ToolStripMenuItemListe12.Text = ""
        Me.ToolStripMenuItemListe12.TextKey = ""
        Me.ToolStripMenuItemListe12.ToolTipTextKey = Nothing
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(310, 6)
        '
        'ToolStripMenuItemMenue3
        '
        Me.ToolStripMenuItemMenue3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemFunktion1, Me.ToolStripSeparator11, Me.ToolStripMenuItemFunktion2, Me.ToolStripMenuItemFunktion3, Me.ToolStripMenuItemFunktion4, Me.ToolStripMenuItemFunktion5, Me.ToolStripMenuItemFunktion6})
        Me.ToolStripMenuItemMenue3.Name = "ToolStripMenuItemMenue3"
        Me.ToolStripMenuItemMenue3.Size = New System.Drawing.Size(313, 22)
        Me.ToolStripMenuItemMenue3.Text = ""
        Me.ToolStripMenuItemMenue3.TextKey = ""
        Me.ToolStripMenuItemMenue3.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemFunktion1
        '
        Me.ToolStripMenuItemFunktion1.Name = "ToolStripMenuItemFunktion1"
        Me.ToolStripMenuItemFunktion1.Size = New System.Drawing.Size(525, 22)
        Me.ToolStripMenuItemFunktion1.Text = ""
        Me.ToolStripMenuItemFunktion1.TextKey = ""
        Me.ToolStripMenuItemFunktion1.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemSymbol8
        '
        Me.ToolStripMenuItemSymbol8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMenuItemSymbol8.Name = "ToolStripMenuItemSymbol8"
        Me.ToolStripMenuItemSymbol8.Size = New System.Drawing.Size(12, 30)
        Me.ToolStripMenuItemSymbol8.Text = Nothing
        Me.ToolStripMenuItemSymbol8.TextKey = Nothing
        Me.ToolStripMenuItemSymbol8.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemSymbol9
        '
        Me.ToolStripMenuItemSymbol9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMenuItemSymbol9.Name = "ToolStripMenuItemSymbol9"
        Me.ToolStripMenuItemSymbol9.Size = New System.Drawing.Size(12, 30)
        Me.ToolStripMenuItemSymbol9.Text = Nothing
        Me.ToolStripMenuItemSymbol9.TextKey = Nothing
        Me.ToolStripMenuItemSymbol9.ToolTipTextKey = Nothing
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(522, 6)
        '
        'ToolStripMenuItemFunktion2
        '
        Me.ToolStripMenuItemFunktion2.Name = "ToolStripMenuItemFunktion2"
        Me.ToolStripMenuItemFunktion2.Size = New System.Drawing.Size(525, 22)
        Me.ToolStripMenuItemFunktion2.Text = ""
        Me.ToolStripMenuItemFunktion2.TextKey = ""
        Me.ToolStripMenuItemFunktion2.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemFunktion3
        '
        Me.ToolStripMenuItemFunktion3.Name = "ToolStripMenuItemFunktion3"
        Me.ToolStripMenuItemFunktion3.Size = New System.Drawing.Size(525, 22)
        Me.ToolStripMenuItemFunktion3.Text = ""
        Me.ToolStripMenuItemFunktion3.TextKey = ""
        Me.ToolStripMenuItemFunktion3.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemFunktion4
        '
        Me.ToolStripMenuItemFunktion4.Name = "ToolStripMenuItemFunktion4"
        Me.ToolStripMenuItemFunktion4.Size = New System.Drawing.Size(525, 22)
        Me.ToolStripMenuItemFunktion4.Text = ""
        Me.ToolStripMenuItemFunktion4.TextKey = ""
        Me.ToolStripMenuItemFunktion4.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemFunktion5
        '
        Me.ToolStripMenuItemFunktion5.Name = "ToolStripMenuItemFunktion5"
        Me.ToolStripMenuItemFunktion5.Size = New System.Drawing.Size(525, 22)
        Me.ToolStripMenuItemFunktion5.Text = ""
        Me.ToolStripMenuItemFunktion5.TextKey = ""
        Me.ToolStripMenuItemFunktion5.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemFunktion6
        '
        Me.ToolStripMenuItemFunktion6.Name = "ToolStripMenuItemFunktion6"
        Me.ToolStripMenuItemFunktion6.Size = New System.Drawing.Size(525, 22)
        Me.ToolStripMenuItemFunktion6.Text = ""
        Me.ToolStripMenuItemFunktion6.TextKey = ""
        Me.ToolStripMenuItemFunktion6.ToolTipTextKey = Nothing
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(310, 6)
        '
        'ToolStripMenuItemMenue4
        '
        Me.ToolStripMenuItemMenue4.Name = "ToolStripMenuItemMenue4"
        Me.ToolStripMenuItemMenue4.Size = New System.Drawing.Size(313, 22)
        Me.ToolStripMenuItemMenue4.Text = ""
        Me.ToolStripMenuItemMenue4.TextKey = ""
        Me.ToolStripMenuItemMenue4.ToolTipTextKey = Nothing
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 30)
        '
        'ToolStripMenuItemBeschriftung
        '
        Me.ToolStripMenuItemBeschriftung.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripMenuItemBeschriftung.Name = "ToolStripMenuItemBeschriftung"
        Me.ToolStripMenuItemBeschriftung.Size = New System.Drawing.Size(247, 30)
        Me.ToolStripMenuItemBeschriftung.Text = ""
        Me.ToolStripMenuItemBeschriftung.TextKey = ""
        Me.ToolStripMenuItemBeschriftung.ToolTipTextKey = Nothing
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(40, 30)
        Me.ToolStripTextBox1.Text = ""
        Me.ToolStripTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ToolStripMenuItemEinheit
        '
        Me.ToolStripMenuItemEinheit.Name = "ToolStripMenuItemEinheit"
        Me.ToolStripMenuItemEinheit.Size = New System.Drawing.Size(127, 30)
        Me.ToolStripMenuItemEinheit.Text = ""
        Me.ToolStripMenuItemEinheit.TextKey = ""
        Me.ToolStripMenuItemEinheit.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemAnsicht
        '
        Me.ToolStripMenuItemAnsicht.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemAnsicht1, Me.ToolStripMenuItemAnsicht2, Me.ToolStripMenuItemAnsicht3, Me.ToolStripMenuItemAnsicht4})
        Me.ToolStripMenuItemAnsicht.Name = "ToolStripMenuItemAnsicht"
        Me.ToolStripMenuItemAnsicht.Size = New System.Drawing.Size(12, 30)
        Me.ToolStripMenuItemAnsicht.TextKey = Nothing
        Me.ToolStripMenuItemAnsicht.ToolTipText = ""
        Me.ToolStripMenuItemAnsicht.ToolTipTextKey = ""
        '
        'ToolStripMenuItemAnsicht1
        '
        Me.ToolStripMenuItemAnsicht1.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolStripMenuItemAnsicht1.Name = "ToolStripMenuItemAnsicht1"
        Me.ToolStripMenuItemAnsicht1.Size = New System.Drawing.Size(350, 22)
        Me.ToolStripMenuItemAnsicht1.Text = ""
        Me.ToolStripMenuItemAnsicht1.TextKey = ""
        Me.ToolStripMenuItemAnsicht1.ToolTipText = ""
        Me.ToolStripMenuItemAnsicht1.ToolTipTextKey = ""
        '
        'ToolStripMenuItemAnsicht2
        '
        Me.ToolStripMenuItemAnsicht2.Name = "ToolStripMenuItemAnsicht2"
        Me.ToolStripMenuItemAnsicht2.Size = New System.Drawing.Size(350, 22)
        Me.ToolStripMenuItemAnsicht2.Text = ""
        Me.ToolStripMenuItemAnsicht2.TextKey = ""
        Me.ToolStripMenuItemAnsicht2.ToolTipText = ""
        Me.ToolStripMenuItemAnsicht2.ToolTipTextKey = ""
        '
        'ToolStripMenuItemAnsicht3
        '
        Me.ToolStripMenuItemAnsicht3.Name = "ToolStripMenuItemAnsicht3"
        Me.ToolStripMenuItemAnsicht3.Size = New System.Drawing.Size(350, 22)
        Me.ToolStripMenuItemAnsicht3.Text = ""
        Me.ToolStripMenuItemAnsicht3.TextKey = ""
        Me.ToolStripMenuItemAnsicht3.ToolTipText = ""
        Me.ToolStripMenuItemAnsicht3.ToolTipTextKey = ""
        '
        'ToolStripMenuItemAnsicht4
        '
        Me.ToolStripMenuItemAnsicht4.Name = "ToolStripMenuItemAnsicht4"
        Me.ToolStripMenuItemAnsicht4.Size = New System.Drawing.Size(350, 22)
        Me.ToolStripMenuItemAnsicht4.Text = ""
        Me.ToolStripMenuItemAnsicht4.TextKey = ""
        Me.ToolStripMenuItemAnsicht4.ToolTipText = ""
        Me.ToolStripMenuItemAnsicht4.ToolTipTextKey = ""
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 30)
        '
        'ToolStripMenuItemAuswahl
        '
        Me.ToolStripMenuItemAuswahl.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemAuswahl1, Me.ToolStripMenuItemAuswahl2, Me.ToolStripMenuItemAuswahl3, Me.ToolStripMenuItemAuswahl4})
        Me.ToolStripMenuItemAuswahl.Name = "ToolStripMenuItemAuswahl"
        Me.ToolStripMenuItemAuswahl.Size = New System.Drawing.Size(12, 30)
        Me.ToolStripMenuItemAuswahl.TextKey = Nothing
        Me.ToolStripMenuItemAuswahl.ToolTipText = ""
        Me.ToolStripMenuItemAuswahl.ToolTipTextKey = ""
        '
        'ToolStripMenuItemAuswahl1
        '
        Me.ToolStripMenuItemAuswahl1.Name = "ToolStripMenuItemAuswahl1"
        Me.ToolStripMenuItemAuswahl1.Size = New System.Drawing.Size(67, 22)
        Me.ToolStripMenuItemAuswahl1.TextKey = Nothing
        Me.ToolStripMenuItemAuswahl1.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemAuswahl2
        '
        Me.ToolStripMenuItemAuswahl2.Name = "ToolStripMenuItemAuswahl2"
        Me.ToolStripMenuItemAuswahl2.Size = New System.Drawing.Size(67, 22)
        Me.ToolStripMenuItemAuswahl2.TextKey = Nothing
        Me.ToolStripMenuItemAuswahl2.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemAuswahl3
        '
        Me.ToolStripMenuItemAuswahl3.Name = "ToolStripMenuItemAuswahl3"
        Me.ToolStripMenuItemAuswahl3.Size = New System.Drawing.Size(67, 22)
        Me.ToolStripMenuItemAuswahl3.TextKey = Nothing
        Me.ToolStripMenuItemAuswahl3.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemAuswahl4
        '
        Me.ToolStripMenuItemAuswahl4.Name = "ToolStripMenuItemAuswahl4"
        Me.ToolStripMenuItemAuswahl4.Size = New System.Drawing.Size(67, 22)
        Me.ToolStripMenuItemAuswahl4.TextKey = Nothing
        Me.ToolStripMenuItemAuswahl4.ToolTipTextKey = Nothing
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 30)
        '
        'ToolStripMenuItemSymbol5
        '
        Me.ToolStripMenuItemSymbol5.AutoSize = False
        Me.ToolStripMenuItemSymbol5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMenuItemSymbol5.Name = "ToolStripMenuItemSymbol5"
        Me.ToolStripMenuItemSymbol5.Size = New System.Drawing.Size(32, 32)
        Me.ToolStripMenuItemSymbol5.TextKey = Nothing
        Me.ToolStripMenuItemSymbol5.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemSymbol6
        '
        Me.ToolStripMenuItemSymbol6.AutoSize = False
        Me.ToolStripMenuItemSymbol6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMenuItemSymbol6.Name = "ToolStripMenuItemSymbol6"
        Me.ToolStripMenuItemSymbol6.Size = New System.Drawing.Size(32, 32)
        Me.ToolStripMenuItemSymbol6.TextKey = Nothing
        Me.ToolStripMenuItemSymbol6.ToolTipTextKey = Nothing
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.AutoSize = False
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 30)
        '
        'ToolStripMenuItemSymbol7
        '
        Me.ToolStripMenuItemSymbol7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMenuItemSymbol7.Name = "ToolStripMenuItemSymbol7"
        Me.ToolStripMenuItemSymbol7.Size = New System.Drawing.Size(12, 30)
        Me.ToolStripMenuItemSymbol7.TextKey = Nothing
        Me.ToolStripMenuItemSymbol7.ToolTipTextKey = Nothing
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.AutoSize = False
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 30)
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 30)
        '
        'ToolStripMenuItemSymbol11
        '
        Me.ToolStripMenuItemSymbol11.AutoSize = False
        Me.ToolStripMenuItemSymbol11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMenuItemSymbol11.Name = "ToolStripMenuItemSymbol11"
        Me.ToolStripMenuItemSymbol11.Size = New System.Drawing.Size(32, 32)
        Me.ToolStripMenuItemSymbol11.TextKey = Nothing
        Me.ToolStripMenuItemSymbol11.ToolTipTextKey = Nothing
        '
        'ToolStripMenuItemSymbol12
        '
        Me.ToolStripMenuItemSymbol12.AutoSize = False
        Me.ToolStripMenuItemSymbol12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMenuItemSymbol12.Name = "ToolStripMenuItemSymbol12"
        Me.ToolStripMenuItemSymbol12.Size = New System.Drawing.Size(32, 32)
        Me.ToolStripMenuItemSymbol12.TextKey = Nothing
        Me.ToolStripMenuItemSymbol12.ToolTipTextKey = Nothing
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(4, 32)
        '
        'ToolStripMenuItemSymbol13
        '
        Me.ToolStripMenuItemSymbol13.AutoSize = False
        Me.ToolStripMenuItemSymbol13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMenuItemSymbol13.Name = "ToolStripMenuItemSymbol13"
        Me.ToolStripMenuItemSymbol13.Size = New System.Drawing.Size(32, 32)
        Me.ToolStripMenuItemSymbol13.TextKey = Nothing
        Me.ToolStripMenuItemSymbol13.ToolTipTextKey = Nothing
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(4, 32)
        '
        'ToolStripMenuItemSymbol10
        '
        Me.ToolStripMenuItemSymbol10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMenuItemSymbol10.Name = "ToolStripMenuItemSymbol10"
        Me.ToolStripMenuItemSymbol10.Size = New System.Drawing.Size(12, 30)
        Me.ToolStripMenuItemSymbol10.TextKey = Nothing
        Me.ToolStripMenuItemSymbol10.ToolTipTextKey = ""
        '
        'UserMenuDachzeichnung
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "UserMenuDachzeichnung"
        Me.Size = New System.Drawing.Size(891, 34)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As Galnelio.Controls.MenuStrip
    Friend WithEvents ToolStripMenuItemSymbol1 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemSymbol2 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemSymbol3 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemSymbol4 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemMenue As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemBeschriftung As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemEinheit As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemAnsicht As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemAuswahl As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemSymbol5 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemSymbol6 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemSymbol7 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemSymbol8 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemSymbol9 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemSymbol10 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemMenue1 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemMenue2 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemMenue3 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemMenue4 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemListe1 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemListe2 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemListe3 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemListe4 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemListe5 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemListe6 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemListe7 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemListe8 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemListe9 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemListe10 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemListe11 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripTextBox1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripMenuItemListe12 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemFunktion1 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemFunktion2 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemFunktion3 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemFunktion4 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemFunktion5 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemFunktion6 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemAnsicht1 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemAnsicht2 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemAnsicht3 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemAnsicht4 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemAuswahl1 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemAuswahl2 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemAuswahl3 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemAuswahl4 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemSymbol11 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemSymbol12 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemSymbol13 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage

End Class
End Namespace
