Partial Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "- Designer -"

#Region " - Deklarationen -"

    ''' <summary>
    ''' AutoSize is off and the strip is fixed at 884 by 22. Its face comes from the system menu
    ''' font at 8.25 pt, while each top item sets its own bold font. The order of AddRange is the
    ''' order on screen.
    ''' </summary>
    Friend WithEvents MenuStripMain As Galnelio.Controls.MenuStrip
    ''' <summary>
    ''' The labels have AutoSize off, so their widths are fixed. With label 2 hidden, the strip
    ''' needs 273 + 273 + 273 plus 5 + 5 margins on each label: 849 of 884 pixels. Showing label 2
    ''' adds 125 for 974, which is more than the strip width.
    ''' </summary>
    Friend WithEvents StatusStripMain As Galnelio.Controls.StatusStrip

    ''' <summary>
    ''' Item 6 starts hidden and item 7 is right-aligned. Item 3 has no drop-down entries.
    ''' </summary>
    Friend WithEvents ToolStripTopMenuItemLanguage1 As Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage
    ''' <summary>
    ''' Holds a single entry, item 13, which is 267 wide, while the list that item 13 opens, items
    ''' 14 to 19, is 312 wide.
    ''' </summary>
    Friend WithEvents ToolStripTopMenuItemLanguage2 As Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage
    ''' <summary>
    ''' Top item widths run 38, 41, 44, 69, 42, 42 and 38; with item 6 hidden, items 1 to 5 add up
    ''' to 234 of the strip's 884 pixels.
    ''' </summary>
    Friend WithEvents ToolStripTopMenuItemLanguage3 As Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage
    ''' <summary>
    ''' Its list is item 20, separator 6, then items 21 to 26. Because 21 and 22 start hidden,
    ''' separator 6 is at first followed directly by item 23.
    ''' </summary>
    Friend WithEvents ToolStripTopMenuItemLanguage4 As Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage
    ''' <summary>
    ''' At start its list shows items 27 and 28, then 31, separator 8, 34, separator 9 and 36 to 38,
    ''' because 29, separator 7, 30 and 35 start hidden.
    ''' </summary>
    Friend WithEvents ToolStripTopMenuItemLanguage5 As Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage
    Friend WithEvents ToolStripTopMenuItemLanguage6 As Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage
    ''' <summary>
    ''' Among the top items, it alone keeps the default Padding instead of 2, 0, 2, 0.
    ''' </summary>
    Friend WithEvents ToolStripTopMenuItemLanguage7 As Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage

    ''' <summary>
    ''' Nested drop-downs: 6 holds 7 and 8, 13 holds 14 to 19, 31 holds 32 and 33, and 38 holds the
    ''' single entry. Many items start with Visible set to False.
    ''' </summary>
    Friend WithEvents ToolStripMenuItemLanguage1 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    ''' <summary>
    ''' Top item 1 lists fifteen entries in AddRange order. Items 1 to 4, 9 to 11 and separators 3
    ''' to 5 start hidden, so at first it shows separator 1, item 5, separator 2, item 6 and item
    ''' 12.
    ''' </summary>
    Friend WithEvents ToolStripMenuItemLanguage2 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage3 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage4 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage5 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage6 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    ''' <summary>
    ''' Items 7 and 8 are the only entries given a ToolTipText, each set to the item's own name.
    ''' </summary>
    Friend WithEvents ToolStripMenuItemLanguage7 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage8 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage9 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage10 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage11 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage12 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage13 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage14 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage15 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage16 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage17 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage18 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage19 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage20 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage21 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage22 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage23 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage24 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage25 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage26 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage27 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage28 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage29 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage30 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage31 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage32 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage33 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage34 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage35 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage36 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage37 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage38 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage39 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage40 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage41 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage42 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage43 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage44 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage45 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage46 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage47 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    Friend WithEvents ToolStripMenuItemLanguage48 As Galnelio.Controls.Menue.ToolStripMenuItemLanguage
    ''' <summary>
    ''' This is the only child of item 38, under top item 5.
    ''' </summary>
    Friend WithEvents ToolStripMenuItemLanguageEntry1 As Galnelio.Controls.Menue.ToolStripMenuItemLanguageEntry

    ''' <summary>
    ''' Separators 3, 4, 5 and 7 start hidden, like the items next to them. Toggle them together, or
    ''' a divider appears next to nothing.
    ''' </summary>
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Separators 1 and 2 get no settings at all, not even a Name, so they keep the
    ''' ToolStripSeparator defaults.
    ''' </summary>
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Each separator is 3 pixels narrower than the items of its list: 179 against 182 under top
    ''' item 1, 259 against 262 under top item 4, and 249 against 252 under top item 5.
    ''' </summary>
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Separators 3 and 5 have a gray background and Overflow set to Never, and 3 also has a gray
    ''' foreground; 4 keeps the default colors.
    ''' </summary>
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Separators 7, 8 and 9 use a silver foreground; 8 and 9 set Visible to True, which is already
    ''' the default.
    ''' </summary>
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Its mask is Maske.Text and its text starts empty. The Overflow setting of Never keeps it off
    ''' the overflow menu.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabelMaskedLanguage1 As Galnelio.Controls.ToolStripStatusLabelMaskedLanguage
    ''' <summary>
    ''' Labels 1 and 3 have transparent backgrounds. Label 1 and the masked label align their text
    ''' left, and label 3, added last, aligns it right.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel1 As Galnelio.Controls.ToolStripStatusLabel
    ''' <summary>
    ''' AutoToolTip is off only here; labels 1 and 3 and the masked label show their text as a
    ''' tooltip.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel2 As Galnelio.Controls.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As Galnelio.Controls.ToolStripStatusLabel

    ''' <summary>
    ''' It sits at x 0 with width 706 and is anchored left and right. NavQuickNav starts at x 706
    ''' with width 178, so the row fills 884 and stretches on resize.
    ''' </summary>
    Friend WithEvents NavSubNav As Galnelio.Controls.Navigation.UserSubNav
    ''' <summary>
    ''' It is anchored right and has a minimum size of 178 by 37, so it keeps the right end of the
    ''' navigation row.
    ''' </summary>
    Friend WithEvents NavQuickNav As Galnelio.Controls.Navigation.UserQuickNav
    ''' <summary>
    ''' It shares x 706 and the right anchor with NavQuickNav, so both move together.
    ''' </summary>
    Friend WithEvents NavHistory As Galnelio.Controls.Navigation.UserSubNavHistory
    ''' <summary>
    ''' It is the only control built with the components container as its argument. It sits in
    ''' PanelArbeitsplatz at y 31 and is 160 high, so it spans form y 152 to 312.
    ''' </summary>
    Friend WithEvents NavMainFrame As Galnelio.Controls.Navigation.UserMainFrame
    ''' <summary>
    ''' It starts hidden and lies below NavMainFrame, at y 180.
    ''' </summary>
    Friend WithEvents NavHelpFrame As Galnelio.Controls.Navigation.UserHelpFrame
    ''' <summary>
    ''' It is anchored to the bottom and left, so it follows the lower edge on resize.
    ''' </summary>
    Friend WithEvents NavWizard As Galnelio.Controls.Navigation.UserNavWizard
    ''' <summary>
    ''' It starts in Dachpunkt mode.
    ''' </summary>
    Friend WithEvents PVObjektPosition1 As Galnelio.Controls.PVObjektPosition
    ''' <summary>
    ''' Quicktip1 and ErgMonitor form the right column of PanelArbeitsplatz at x 706. Both are 178
    ''' wide and anchored top and right; ErgMonitor spans y 80 to 280 and Quicktip1 y 290 to 490,
    ''' with a 10-pixel gap between them.
    ''' </summary>
    Friend WithEvents Quicktip1 As Galnelio.Controls.Quicktip.UserControl
    Friend WithEvents ErgMonitor As Galnelio.Controls.StatusMonitor.UserControl
    ''' <summary>
    ''' The form stacks its rows from the top: menu 0 to 22, this tab strip 22 to 84, the navigation
    ''' row 84 to 121, PanelArbeitsplatz 121 to 628 and the status strip 628 to 650, the client
    ''' height.
    ''' </summary>
    Friend WithEvents RegisterkartenScrollable1 As Galnelio.Controls.Navigation.RegisterkartenScrollable
    Friend WithEvents PictureBox1 As Galnelio.Controls.PictureBox
    Friend WithEvents PictureBox2 As Galnelio.Controls.PictureBox
    ''' <summary>
    ''' Anchored on all four sides, it takes up any change of the form's size. NavHistory is a child
    ''' of the form, not of this panel, and comes before the panel in Controls.AddRange, so it is
    ''' drawn above the panel at form y 182.
    ''' </summary>
    Friend WithEvents PanelArbeitsplatz As Galnelio.Controls.Panel
    ''' <summary>
    ''' Starts at x 180 and is 526 wide, so it ends at 706 where the right column begins; it holds
    ''' PVObjektPosition1 at its top-left corner, 182 by 64.
    ''' </summary>
    Friend WithEvents PanelBegrüßung As Galnelio.Controls.Panel

#End Region

    <DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        StatusStripMain = New Galnelio.Controls.StatusStrip()
        ToolStripStatusLabel1 = New Galnelio.Controls.ToolStripStatusLabel()
        ToolStripStatusLabelMaskedLanguage1 = New Galnelio.Controls.ToolStripStatusLabelMaskedLanguage()
        ToolStripStatusLabel2 = New Galnelio.Controls.ToolStripStatusLabel()
        ToolStripStatusLabel3 = New Galnelio.Controls.ToolStripStatusLabel()
        MenuStripMain = New Galnelio.Controls.MenuStrip()
        ToolStripTopMenuItemLanguage1 = New Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage()
        ToolStripTopMenuItemLanguage2 = New Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage()
        ToolStripTopMenuItemLanguage3 = New Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage()
        ToolStripTopMenuItemLanguage4 = New Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage()
        ToolStripTopMenuItemLanguage5 = New Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage()
        ToolStripTopMenuItemLanguage6 = New Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage()
        ToolStripTopMenuItemLanguage7 = New Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage()
        ToolStripMenuItemLanguage1 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage2 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage3 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage4 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        ToolStripMenuItemLanguage5 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        ToolStripMenuItemLanguage6 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage7 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage8 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        ToolStripMenuItemLanguage9 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        ToolStripMenuItemLanguage10 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage11 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        ToolStripMenuItemLanguage12 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage13 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage14 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage15 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage16 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage17 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage18 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage19 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage20 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        ToolStripMenuItemLanguage21 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage22 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage23 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage24 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage25 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage26 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage27 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage28 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage29 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        ToolStripMenuItemLanguage30 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage31 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage32 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage33 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        ToolStripMenuItemLanguage34 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        ToolStripMenuItemLanguage35 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage36 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage37 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage38 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguageEntry1 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguageEntry()
        ToolStripMenuItemLanguage39 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage40 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage41 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage42 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage43 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage44 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage45 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage46 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage47 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        ToolStripMenuItemLanguage48 = New Galnelio.Controls.Menue.ToolStripMenuItemLanguage()
        RegisterkartenScrollable1 = New Galnelio.Controls.Navigation.RegisterkartenScrollable()
        NavHistory = New Galnelio.Controls.Navigation.UserSubNavHistory()
        NavWizard = New Galnelio.Controls.Navigation.UserNavWizard()
        PVObjektPosition1 = New Galnelio.Controls.PVObjektPosition()
        ErgMonitor = New Galnelio.Controls.StatusMonitor.UserControl()
        NavSubNav = New Galnelio.Controls.Navigation.UserSubNav()
        PanelArbeitsplatz = New Galnelio.Controls.Panel()
        PictureBox1 = New Galnelio.Controls.PictureBox()
        PictureBox2 = New Galnelio.Controls.PictureBox()
        NavQuickNav = New Galnelio.Controls.Navigation.UserQuickNav()
        Quicktip1 = New Galnelio.Controls.Quicktip.UserControl()
        NavMainFrame = New Galnelio.Controls.Navigation.UserMainFrame(components)
        NavHelpFrame = New Galnelio.Controls.Navigation.UserHelpFrame()
        PanelBegrüßung = New Galnelio.Controls.Panel()
        PanelArbeitsplatz.SuspendLayout()
        StatusStripMain.SuspendLayout()
        MenuStripMain.SuspendLayout()
        SuspendLayout()
        PanelBegrüßung.SuspendLayout()
        '
        'MenuStripMain
        '
        MenuStripMain.AutoSize = False
        MenuStripMain.BackgroundImageLayout = ImageLayout.None
        MenuStripMain.BorderColor = Color.FromArgb(139, 139, 139)
        MenuStripMain.Font = New Font(SystemFonts.MenuFont.Name, 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        MenuStripMain.Items.AddRange(New ToolStripItem() {ToolStripTopMenuItemLanguage1, ToolStripTopMenuItemLanguage2, ToolStripTopMenuItemLanguage3, ToolStripTopMenuItemLanguage4, ToolStripTopMenuItemLanguage5, ToolStripTopMenuItemLanguage6, ToolStripTopMenuItemLanguage7})
        MenuStripMain.Location = New Point(0, 0)
        MenuStripMain.Name = "MenuStripMain"
        MenuStripMain.Size = New Size(884, 22)
        MenuStripMain.TabIndex = 5
        MenuStripMain.Text = "MenuStripMain"
        '
        'ToolStripTopMenuItemLanguage1
        '
        ToolStripTopMenuItemLanguage1.DefaultText = "ToolStripTopMenuItemLanguage1"
        ToolStripTopMenuItemLanguage1.DropDownItems.AddRange(New ToolStripItem() {ToolStripMenuItemLanguage1, ToolStripMenuItemLanguage2, ToolStripMenuItemLanguage3, ToolStripMenuItemLanguage4, ToolStripSeparator1, ToolStripMenuItemLanguage5, ToolStripSeparator2, ToolStripMenuItemLanguage6, ToolStripSeparator3, ToolStripMenuItemLanguage9, ToolStripSeparator4, ToolStripMenuItemLanguage10, ToolStripMenuItemLanguage11, ToolStripSeparator5, ToolStripMenuItemLanguage12})
        ToolStripTopMenuItemLanguage1.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        ToolStripTopMenuItemLanguage1.ForeColor = Color.White
        ToolStripTopMenuItemLanguage1.Name = "ToolStripTopMenuItemLanguage1"
        ToolStripTopMenuItemLanguage1.Padding = New Padding(2, 0, 2, 0)
        ToolStripTopMenuItemLanguage1.Size = New Size(38, 18)
        ToolStripTopMenuItemLanguage1.Text = "ToolStripTopMenuItemLanguage1"
        '
        'ToolStripMenuItemLanguage1
        '
        ToolStripMenuItemLanguage1.DefaultText = "ToolStripMenuItemLanguage1"
        ToolStripMenuItemLanguage1.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage1.Name = "ToolStripMenuItemLanguage1"
        ToolStripMenuItemLanguage1.Size = New Size(182, 22)
        ToolStripMenuItemLanguage1.Text = "ToolStripMenuItemLanguage1"
        ToolStripMenuItemLanguage1.Visible = False
        '
        'ToolStripMenuItemLanguage2
        '
        ToolStripMenuItemLanguage2.DefaultText = "ToolStripMenuItemLanguage2"
        ToolStripMenuItemLanguage2.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage2.Name = "ToolStripMenuItemLanguage2"
        ToolStripMenuItemLanguage2.Size = New Size(182, 22)
        ToolStripMenuItemLanguage2.Text = "ToolStripMenuItemLanguage2"
        ToolStripMenuItemLanguage2.Visible = False
        '
        'ToolStripMenuItemLanguage3
        '
        ToolStripMenuItemLanguage3.DefaultText = "ToolStripMenuItemLanguage3"
        ToolStripMenuItemLanguage3.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage3.Name = "ToolStripMenuItemLanguage3"
        ToolStripMenuItemLanguage3.Size = New Size(182, 22)
        ToolStripMenuItemLanguage3.Text = "ToolStripMenuItemLanguage3"
        ToolStripMenuItemLanguage3.Visible = False
        '
        'ToolStripMenuItemLanguage4
        '
        ToolStripMenuItemLanguage4.DefaultText = "ToolStripMenuItemLanguage4"
        ToolStripMenuItemLanguage4.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage4.Name = "ToolStripMenuItemLanguage4"
        ToolStripMenuItemLanguage4.Size = New Size(182, 22)
        ToolStripMenuItemLanguage4.Text = "ToolStripMenuItemLanguage4"
        ToolStripMenuItemLanguage4.Visible = False
        '
        'ToolStripMenuItemLanguage5
        '
        ToolStripMenuItemLanguage5.DefaultText = "ToolStripMenuItemLanguage5"
        ToolStripMenuItemLanguage5.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage5.Name = "ToolStripMenuItemLanguage5"
        ToolStripMenuItemLanguage5.Size = New Size(182, 22)
        ToolStripMenuItemLanguage5.Text = "ToolStripMenuItemLanguage5"
        '
        'ToolStripMenuItemLanguage6
        '
        ToolStripMenuItemLanguage6.DefaultText = "ToolStripMenuItemLanguage6"
        ToolStripMenuItemLanguage6.DropDownItems.AddRange(New ToolStripItem() {ToolStripMenuItemLanguage7, ToolStripMenuItemLanguage8})
        ToolStripMenuItemLanguage6.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage6.Name = "ToolStripMenuItemLanguage6"
        ToolStripMenuItemLanguage6.Size = New Size(182, 22)
        ToolStripMenuItemLanguage6.Text = "ToolStripMenuItemLanguage6"
        '
        'ToolStripMenuItemLanguage7
        '
        ToolStripMenuItemLanguage7.DefaultText = "ToolStripMenuItemLanguage7"
        ToolStripMenuItemLanguage7.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage7.Name = "ToolStripMenuItemLanguage7"
        ToolStripMenuItemLanguage7.Size = New Size(182, 22)
        ToolStripMenuItemLanguage7.Text = "ToolStripMenuItemLanguage7"
        ToolStripMenuItemLanguage7.ToolTipText = "ToolStripMenuItemLanguage7"
        '
        'ToolStripMenuItemLanguage8
        '
        ToolStripMenuItemLanguage8.DefaultText = "ToolStripMenuItemLanguage8"
        ToolStripMenuItemLanguage8.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage8.Name = "ToolStripMenuItemLanguage8"
        ToolStripMenuItemLanguage8.Size = New Size(182, 22)
        ToolStripMenuItemLanguage8.Text = "ToolStripMenuItemLanguage8"
        ToolStripMenuItemLanguage8.ToolTipText = "ToolStripMenuItemLanguage8"
        '
        'ToolStripSeparator3
        '
        ToolStripSeparator3.BackColor = Color.Gray
        ToolStripSeparator3.ForeColor = Color.Gray
        ToolStripSeparator3.Name = "ToolStripSeparator3"
        ToolStripSeparator3.Overflow = ToolStripItemOverflow.Never
        ToolStripSeparator3.Size = New Size(179, 6)
        ToolStripSeparator3.Visible = False
        '
        'ToolStripMenuItemLanguage9
        '
        ToolStripMenuItemLanguage9.DefaultText = "ToolStripMenuItemLanguage9"
        ToolStripMenuItemLanguage9.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage9.Name = "ToolStripMenuItemLanguage9"
        ToolStripMenuItemLanguage9.Size = New Size(182, 22)
        ToolStripMenuItemLanguage9.Text = "ToolStripMenuItemLanguage9"
        ToolStripMenuItemLanguage9.Visible = False
        '
        'ToolStripSeparator4
        '
        ToolStripSeparator4.Name = "ToolStripSeparator4"
        ToolStripSeparator4.Size = New Size(179, 6)
        ToolStripSeparator4.Visible = False
        '
        'ToolStripMenuItemLanguage10
        '
        ToolStripMenuItemLanguage10.DefaultText = "ToolStripMenuItemLanguage10"
        ToolStripMenuItemLanguage10.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage10.Name = "ToolStripMenuItemLanguage10"
        ToolStripMenuItemLanguage10.Size = New Size(182, 22)
        ToolStripMenuItemLanguage10.Text = "ToolStripMenuItemLanguage10"
        ToolStripMenuItemLanguage10.Visible = False
        '
        'ToolStripMenuItemLanguage11
        '
        ToolStripMenuItemLanguage11.DefaultText = "ToolStripMenuItemLanguage11"
        ToolStripMenuItemLanguage11.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage11.Name = "ToolStripMenuItemLanguage11"
        ToolStripMenuItemLanguage11.Size = New Size(182, 22)
        ToolStripMenuItemLanguage11.Text = "ToolStripMenuItemLanguage11"
        ToolStripMenuItemLanguage11.Visible = False
        '
        'ToolStripSeparator5
        '
        ToolStripSeparator5.BackColor = Color.Gray
        ToolStripSeparator5.Name = "ToolStripSeparator5"
        ToolStripSeparator5.Overflow = ToolStripItemOverflow.Never
        ToolStripSeparator5.Size = New Size(179, 6)
        ToolStripSeparator5.Visible = False
        '
        'ToolStripMenuItemLanguage12
        '
        ToolStripMenuItemLanguage12.DefaultText = "ToolStripMenuItemLanguage12"
        ToolStripMenuItemLanguage12.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage12.Name = "ToolStripMenuItemLanguage12"
        ToolStripMenuItemLanguage12.Size = New Size(182, 22)
        ToolStripMenuItemLanguage12.Text = "ToolStripMenuItemLanguage12"
        '
        'ToolStripTopMenuItemLanguage2
        '
        ToolStripTopMenuItemLanguage2.DefaultText = "ToolStripTopMenuItemLanguage2"
        ToolStripTopMenuItemLanguage2.DropDownItems.AddRange(New ToolStripItem() {ToolStripMenuItemLanguage13})
        ToolStripTopMenuItemLanguage2.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        ToolStripTopMenuItemLanguage2.ForeColor = Color.White
        ToolStripTopMenuItemLanguage2.Name = "ToolStripTopMenuItemLanguage2"
        ToolStripTopMenuItemLanguage2.Padding = New Padding(2, 0, 2, 0)
        ToolStripTopMenuItemLanguage2.Size = New Size(41, 18)
        ToolStripTopMenuItemLanguage2.Text = "ToolStripTopMenuItemLanguage2"
        '
        'ToolStripMenuItemLanguage13
        '
        ToolStripMenuItemLanguage13.DefaultText = "ToolStripMenuItemLanguage13"
        ToolStripMenuItemLanguage13.DropDownItems.AddRange(New ToolStripItem() {ToolStripMenuItemLanguage14, ToolStripMenuItemLanguage15, ToolStripMenuItemLanguage16, ToolStripMenuItemLanguage17, ToolStripMenuItemLanguage18, ToolStripMenuItemLanguage19})
        ToolStripMenuItemLanguage13.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage13.Name = "ToolStripMenuItemLanguage13"
        ToolStripMenuItemLanguage13.Size = New Size(267, 22)
        ToolStripMenuItemLanguage13.Text = "ToolStripMenuItemLanguage13"
        '
        'ToolStripMenuItemLanguage14
        '
        ToolStripMenuItemLanguage14.DefaultText = "ToolStripMenuItemLanguage14"
        ToolStripMenuItemLanguage14.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage14.Name = "ToolStripMenuItemLanguage14"
        ToolStripMenuItemLanguage14.Size = New Size(312, 22)
        ToolStripMenuItemLanguage14.Text = "ToolStripMenuItemLanguage14"
        '
        'ToolStripMenuItemLanguage15
        '
        ToolStripMenuItemLanguage15.DefaultText = "ToolStripMenuItemLanguage15"
        ToolStripMenuItemLanguage15.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage15.Name = "ToolStripMenuItemLanguage15"
        ToolStripMenuItemLanguage15.Size = New Size(312, 22)
        ToolStripMenuItemLanguage15.Text = "ToolStripMenuItemLanguage15"
        '
        'ToolStripMenuItemLanguage16
        '
        ToolStripMenuItemLanguage16.DefaultText = "ToolStripMenuItemLanguage16"
        ToolStripMenuItemLanguage16.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage16.Name = "ToolStripMenuItemLanguage16"
        ToolStripMenuItemLanguage16.Size = New Size(312, 22)
        ToolStripMenuItemLanguage16.Text = "ToolStripMenuItemLanguage16"
        '
        'ToolStripMenuItemLanguage17
        '
        ToolStripMenuItemLanguage17.DefaultText = "ToolStripMenuItemLanguage17"
        ToolStripMenuItemLanguage17.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage17.Name = "ToolStripMenuItemLanguage17"
        ToolStripMenuItemLanguage17.Size = New Size(312, 22)
        ToolStripMenuItemLanguage17.Text = "ToolStripMenuItemLanguage17"
        '
        'ToolStripMenuItemLanguage18
        '
        ToolStripMenuItemLanguage18.DefaultText = "ToolStripMenuItemLanguage18"
        ToolStripMenuItemLanguage18.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage18.Name = "ToolStripMenuItemLanguage18"
        ToolStripMenuItemLanguage18.Size = New Size(312, 22)
        ToolStripMenuItemLanguage18.Text = "ToolStripMenuItemLanguage18"
        '
        'ToolStripMenuItemLanguage19
        '
        ToolStripMenuItemLanguage19.DefaultText = "ToolStripMenuItemLanguage19"
        ToolStripMenuItemLanguage19.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage19.Name = "ToolStripMenuItemLanguage19"
        ToolStripMenuItemLanguage19.Size = New Size(312, 22)
        ToolStripMenuItemLanguage19.Text = "ToolStripMenuItemLanguage19"
        '
        'ToolStripTopMenuItemLanguage3
        '
        ToolStripTopMenuItemLanguage3.DefaultText = "ToolStripTopMenuItemLanguage3"
        ToolStripTopMenuItemLanguage3.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        ToolStripTopMenuItemLanguage3.ForeColor = Color.White
        ToolStripTopMenuItemLanguage3.Name = "ToolStripTopMenuItemLanguage3"
        ToolStripTopMenuItemLanguage3.Padding = New Padding(2, 0, 2, 0)
        ToolStripTopMenuItemLanguage3.Size = New Size(44, 18)
        ToolStripTopMenuItemLanguage3.Text = "ToolStripTopMenuItemLanguage3"
        '
        'ToolStripTopMenuItemLanguage4
        '
        ToolStripTopMenuItemLanguage4.DefaultText = "ToolStripTopMenuItemLanguage4"
        ToolStripTopMenuItemLanguage4.DropDownItems.AddRange(New ToolStripItem() {ToolStripMenuItemLanguage20, ToolStripSeparator6, ToolStripMenuItemLanguage21, ToolStripMenuItemLanguage22, ToolStripMenuItemLanguage23, ToolStripMenuItemLanguage24, ToolStripMenuItemLanguage25, ToolStripMenuItemLanguage26})
        ToolStripTopMenuItemLanguage4.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        ToolStripTopMenuItemLanguage4.ForeColor = Color.White
        ToolStripTopMenuItemLanguage4.Name = "ToolStripTopMenuItemLanguage4"
        ToolStripTopMenuItemLanguage4.Padding = New Padding(2, 0, 2, 0)
        ToolStripTopMenuItemLanguage4.Size = New Size(69, 18)
        ToolStripTopMenuItemLanguage4.Text = "ToolStripTopMenuItemLanguage4"
        '
        'ToolStripMenuItemLanguage20
        '
        ToolStripMenuItemLanguage20.DefaultText = "ToolStripMenuItemLanguage20"
        ToolStripMenuItemLanguage20.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage20.Name = "ToolStripMenuItemLanguage20"
        ToolStripMenuItemLanguage20.Size = New Size(262, 22)
        ToolStripMenuItemLanguage20.Text = "ToolStripMenuItemLanguage20"
        '
        'ToolStripSeparator6
        '
        ToolStripSeparator6.Name = "ToolStripSeparator6"
        ToolStripSeparator6.Size = New Size(259, 6)
        '
        'ToolStripMenuItemLanguage21
        '
        ToolStripMenuItemLanguage21.DefaultText = "ToolStripMenuItemLanguage21"
        ToolStripMenuItemLanguage21.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage21.Name = "ToolStripMenuItemLanguage21"
        ToolStripMenuItemLanguage21.Size = New Size(262, 22)
        ToolStripMenuItemLanguage21.Text = "ToolStripMenuItemLanguage21"
        ToolStripMenuItemLanguage21.Visible = False
        '
        'ToolStripMenuItemLanguage22
        '
        ToolStripMenuItemLanguage22.DefaultText = "ToolStripMenuItemLanguage22"
        ToolStripMenuItemLanguage22.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage22.Name = "ToolStripMenuItemLanguage22"
        ToolStripMenuItemLanguage22.Size = New Size(262, 22)
        ToolStripMenuItemLanguage22.Text = "ToolStripMenuItemLanguage22"
        ToolStripMenuItemLanguage22.Visible = False
        '
        'ToolStripMenuItemLanguage23
        '
        ToolStripMenuItemLanguage23.DefaultText = "ToolStripMenuItemLanguage23"
        ToolStripMenuItemLanguage23.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage23.Name = "ToolStripMenuItemLanguage23"
        ToolStripMenuItemLanguage23.Size = New Size(262, 22)
        ToolStripMenuItemLanguage23.Text = "ToolStripMenuItemLanguage23"
        '
        'ToolStripMenuItemLanguage24
        '
        ToolStripMenuItemLanguage24.DefaultText = "ToolStripMenuItemLanguage24"
        ToolStripMenuItemLanguage24.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage24.Name = "ToolStripMenuItemLanguage24"
        ToolStripMenuItemLanguage24.Size = New Size(262, 22)
        ToolStripMenuItemLanguage24.Text = "ToolStripMenuItemLanguage24"
        '
        'ToolStripMenuItemLanguage25
        '
        ToolStripMenuItemLanguage25.DefaultText = "ToolStripMenuItemLanguage25"
        ToolStripMenuItemLanguage25.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage25.Name = "ToolStripMenuItemLanguage25"
        ToolStripMenuItemLanguage25.Size = New Size(262, 22)
        ToolStripMenuItemLanguage25.Text = "ToolStripMenuItemLanguage25"
        ToolStripMenuItemLanguage25.Visible = True
        '
        'ToolStripMenuItemLanguage26
        '
        ToolStripMenuItemLanguage26.DefaultText = "ToolStripMenuItemLanguage26"
        ToolStripMenuItemLanguage26.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage26.Name = "ToolStripMenuItemLanguage26"
        ToolStripMenuItemLanguage26.Size = New Size(262, 22)
        ToolStripMenuItemLanguage26.Text = "ToolStripMenuItemLanguage26"
        '
        'ToolStripTopMenuItemLanguage5
        '
        ToolStripTopMenuItemLanguage5.AccessibleRole = AccessibleRole.Cursor
        ToolStripTopMenuItemLanguage5.DefaultText = "ToolStripTopMenuItemLanguage5"
        ToolStripTopMenuItemLanguage5.DropDownItems.AddRange(New ToolStripItem() {ToolStripMenuItemLanguage27, ToolStripMenuItemLanguage28, ToolStripMenuItemLanguage29, ToolStripSeparator7, ToolStripMenuItemLanguage30, ToolStripMenuItemLanguage31, ToolStripSeparator8, ToolStripMenuItemLanguage34, ToolStripSeparator9, ToolStripMenuItemLanguage35, ToolStripMenuItemLanguage36, ToolStripMenuItemLanguage37, ToolStripMenuItemLanguage38})
        ToolStripTopMenuItemLanguage5.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        ToolStripTopMenuItemLanguage5.ForeColor = Color.White
        ToolStripTopMenuItemLanguage5.Name = "ToolStripTopMenuItemLanguage5"
        ToolStripTopMenuItemLanguage5.Padding = New Padding(2, 0, 2, 0)
        ToolStripTopMenuItemLanguage5.Size = New Size(42, 18)
        ToolStripTopMenuItemLanguage5.Text = "ToolStripTopMenuItemLanguage5"
        '
        'ToolStripMenuItemLanguage27
        '
        ToolStripMenuItemLanguage27.DefaultText = "ToolStripMenuItemLanguage27"
        ToolStripMenuItemLanguage27.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage27.Name = "ToolStripMenuItemLanguage27"
        ToolStripMenuItemLanguage27.Size = New Size(252, 22)
        ToolStripMenuItemLanguage27.Text = "ToolStripMenuItemLanguage27"
        '
        'ToolStripMenuItemLanguage28
        '
        ToolStripMenuItemLanguage28.DefaultText = "ToolStripMenuItemLanguage28"
        ToolStripMenuItemLanguage28.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage28.Name = "ToolStripMenuItemLanguage28"
        ToolStripMenuItemLanguage28.Size = New Size(252, 22)
        ToolStripMenuItemLanguage28.Text = "ToolStripMenuItemLanguage28"
        '
        'ToolStripMenuItemLanguage29
        '
        ToolStripMenuItemLanguage29.DefaultText = "ToolStripMenuItemLanguage29"
        ToolStripMenuItemLanguage29.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage29.Name = "ToolStripMenuItemLanguage29"
        ToolStripMenuItemLanguage29.Size = New Size(252, 22)
        ToolStripMenuItemLanguage29.Text = "ToolStripMenuItemLanguage29"
        ToolStripMenuItemLanguage29.Visible = False
        '
        'ToolStripSeparator7
        '
        ToolStripSeparator7.ForeColor = Color.Silver
        ToolStripSeparator7.Name = "ToolStripSeparator7"
        ToolStripSeparator7.Size = New Size(249, 6)
        ToolStripSeparator7.Visible = False
        '
        'ToolStripMenuItemLanguage30
        '
        ToolStripMenuItemLanguage30.DefaultText = "ToolStripMenuItemLanguage30"
        ToolStripMenuItemLanguage30.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage30.Name = "ToolStripMenuItemLanguage30"
        ToolStripMenuItemLanguage30.Size = New Size(252, 22)
        ToolStripMenuItemLanguage30.Text = "ToolStripMenuItemLanguage30"
        ToolStripMenuItemLanguage30.Visible = False
        '
        'ToolStripMenuItemLanguage31
        '
        ToolStripMenuItemLanguage31.DefaultText = "ToolStripMenuItemLanguage31"
        ToolStripMenuItemLanguage31.DropDownItems.AddRange(New ToolStripItem() {ToolStripMenuItemLanguage32, ToolStripMenuItemLanguage33})
        ToolStripMenuItemLanguage31.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage31.Name = "ToolStripMenuItemLanguage31"
        ToolStripMenuItemLanguage31.Size = New Size(252, 22)
        ToolStripMenuItemLanguage31.Text = "ToolStripMenuItemLanguage31"
        '
        'ToolStripMenuItemLanguage32
        '
        ToolStripMenuItemLanguage32.DefaultText = "ToolStripMenuItemLanguage32"
        ToolStripMenuItemLanguage32.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage32.Name = "ToolStripMenuItemLanguage32"
        ToolStripMenuItemLanguage32.Size = New Size(252, 22)
        ToolStripMenuItemLanguage32.Text = "ToolStripMenuItemLanguage32"
        '
        'ToolStripMenuItemLanguage33
        '
        ToolStripMenuItemLanguage33.DefaultText = "ToolStripMenuItemLanguage33"
        ToolStripMenuItemLanguage33.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage33.Name = "ToolStripMenuItemLanguage33"
        ToolStripMenuItemLanguage33.Size = New Size(252, 22)
        ToolStripMenuItemLanguage33.Text = "ToolStripMenuItemLanguage33"
        '
        'ToolStripSeparator8
        '
        ToolStripSeparator8.ForeColor = Color.Silver
        ToolStripSeparator8.Name = "ToolStripSeparator8"
        ToolStripSeparator8.Size = New Size(249, 6)
        ToolStripSeparator8.Visible = True
        '
        'ToolStripMenuItemLanguage34
        '
        ToolStripMenuItemLanguage34.DefaultText = "ToolStripMenuItemLanguage34"
        ToolStripMenuItemLanguage34.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage34.Name = "ToolStripMenuItemLanguage34"
        ToolStripMenuItemLanguage34.Size = New Size(252, 22)
        ToolStripMenuItemLanguage34.Text = "ToolStripMenuItemLanguage34"
        '
        'ToolStripSeparator9
        '
        ToolStripSeparator9.ForeColor = Color.Silver
        ToolStripSeparator9.Name = "ToolStripSeparator9"
        ToolStripSeparator9.Size = New Size(249, 6)
        ToolStripSeparator9.Visible = True
        '
        'ToolStripMenuItemLanguage35
        '
        ToolStripMenuItemLanguage35.DefaultText = "ToolStripMenuItemLanguage35"
        ToolStripMenuItemLanguage35.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage35.Name = "ToolStripMenuItemLanguage35"
        ToolStripMenuItemLanguage35.Size = New Size(252, 22)
        ToolStripMenuItemLanguage35.Text = "ToolStripMenuItemLanguage35"
        ToolStripMenuItemLanguage35.Visible = False
        '
        'ToolStripMenuItemLanguage36
        '
        ToolStripMenuItemLanguage36.DefaultText = "ToolStripMenuItemLanguage36"
        ToolStripMenuItemLanguage36.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage36.Name = "ToolStripMenuItemLanguage36"
        ToolStripMenuItemLanguage36.Size = New Size(252, 22)
        ToolStripMenuItemLanguage36.Text = "ToolStripMenuItemLanguage36"
        '
        'ToolStripMenuItemLanguage37
        '
        ToolStripMenuItemLanguage37.DefaultText = "ToolStripMenuItemLanguage37"
        ToolStripMenuItemLanguage37.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage37.Name = "ToolStripMenuItemLanguage37"
        ToolStripMenuItemLanguage37.Size = New Size(252, 22)
        ToolStripMenuItemLanguage37.Text = "ToolStripMenuItemLanguage37"
        '
        'ToolStripMenuItemLanguage38
        '
        ToolStripMenuItemLanguage38.DefaultText = "ToolStripMenuItemLanguage38"
        ToolStripMenuItemLanguage38.DropDownItems.AddRange(New ToolStripItem() {ToolStripMenuItemLanguageEntry1})
        ToolStripMenuItemLanguage38.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage38.Name = "ToolStripMenuItemLanguage38"
        ToolStripMenuItemLanguage38.Size = New Size(42, 18)
        ToolStripMenuItemLanguage38.Text = "ToolStripMenuItemLanguage38"
        '
        'ToolStripMenuItemLanguageEntry1
        '
        ToolStripMenuItemLanguageEntry1.DefaultText = "ToolStripMenuItemLanguageEntry1"
        ToolStripMenuItemLanguageEntry1.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguageEntry1.Name = "ToolStripMenuItemLanguageEntry1"
        ToolStripMenuItemLanguageEntry1.Size = New Size(252, 22)
        ToolStripMenuItemLanguageEntry1.Text = "ToolStripMenuItemLanguageEntry1"
        '
        'ToolStripTopMenuItemLanguage6
        '
        ToolStripTopMenuItemLanguage6.AccessibleRole = AccessibleRole.Cursor
        ToolStripTopMenuItemLanguage6.DefaultText = "ToolStripTopMenuItemLanguage6"
        ToolStripTopMenuItemLanguage6.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        ToolStripTopMenuItemLanguage6.ForeColor = Color.White
        ToolStripTopMenuItemLanguage6.Name = "ToolStripTopMenuItemLanguage6"
        ToolStripTopMenuItemLanguage6.Padding = New Padding(2, 0, 2, 0)
        ToolStripTopMenuItemLanguage6.Size = New Size(42, 18)
        ToolStripTopMenuItemLanguage6.Text = "ToolStripTopMenuItemLanguage6"
        ToolStripTopMenuItemLanguage6.Visible = False
        '
        'ToolStripTopMenuItemLanguage7
        '
        ToolStripTopMenuItemLanguage7.Alignment = ToolStripItemAlignment.Right
        ToolStripTopMenuItemLanguage7.DefaultText = "ToolStripTopMenuItemLanguage7"
        ToolStripTopMenuItemLanguage7.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        ToolStripTopMenuItemLanguage7.ForeColor = Color.White
        ToolStripTopMenuItemLanguage7.Name = "ToolStripTopMenuItemLanguage7"
        ToolStripTopMenuItemLanguage7.Size = New Size(38, 18)
        ToolStripTopMenuItemLanguage7.Text = "ToolStripTopMenuItemLanguage7"
        '
        'ToolStripMenuItemLanguage39
        '
        ToolStripMenuItemLanguage39.DefaultText = "ToolStripMenuItemLanguage39"
        ToolStripMenuItemLanguage39.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage39.Name = "ToolStripMenuItemLanguage39"
        ToolStripMenuItemLanguage39.Size = New Size(182, 22)
        ToolStripMenuItemLanguage39.Text = "ToolStripMenuItemLanguage39"
        ToolStripMenuItemLanguage39.Visible = False
        '
        'ToolStripMenuItemLanguage40
        '
        ToolStripMenuItemLanguage40.DefaultText = "ToolStripMenuItemLanguage40"
        ToolStripMenuItemLanguage40.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage40.Name = "ToolStripMenuItemLanguage40"
        ToolStripMenuItemLanguage40.Size = New Size(182, 22)
        ToolStripMenuItemLanguage40.Text = "ToolStripMenuItemLanguage40"
        ToolStripMenuItemLanguage40.Visible = False
        '
        'ToolStripMenuItemLanguage41
        '
        ToolStripMenuItemLanguage41.DefaultText = "ToolStripMenuItemLanguage41"
        ToolStripMenuItemLanguage41.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage41.Name = "ToolStripMenuItemLanguage41"
        ToolStripMenuItemLanguage41.Size = New Size(182, 22)
        ToolStripMenuItemLanguage41.Text = "ToolStripMenuItemLanguage41"
        ToolStripMenuItemLanguage41.Visible = False
        '
        'ToolStripMenuItemLanguage42
        '
        ToolStripMenuItemLanguage42.DefaultText = "ToolStripMenuItemLanguage42"
        ToolStripMenuItemLanguage42.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage42.Name = "ToolStripMenuItemLanguage42"
        ToolStripMenuItemLanguage42.Size = New Size(182, 22)
        ToolStripMenuItemLanguage42.Text = "ToolStripMenuItemLanguage42"
        ToolStripMenuItemLanguage42.Visible = False
        '
        'ToolStripMenuItemLanguage43
        '
        ToolStripMenuItemLanguage43.DefaultText = "ToolStripMenuItemLanguage43"
        ToolStripMenuItemLanguage43.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage43.Name = "ToolStripMenuItemLanguage43"
        ToolStripMenuItemLanguage43.Size = New Size(182, 22)
        ToolStripMenuItemLanguage43.Text = "ToolStripMenuItemLanguage43"
        ToolStripMenuItemLanguage43.Visible = False
        '
        'ToolStripMenuItemLanguage44
        '
        ToolStripMenuItemLanguage44.DefaultText = "ToolStripMenuItemLanguage44"
        ToolStripMenuItemLanguage44.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage44.Name = "ToolStripMenuItemLanguage44"
        ToolStripMenuItemLanguage44.Size = New Size(312, 22)
        ToolStripMenuItemLanguage44.Text = "ToolStripMenuItemLanguage44"
        ToolStripMenuItemLanguage44.Visible = False
        '
        'ToolStripMenuItemLanguage45
        '
        ToolStripMenuItemLanguage45.DefaultText = "ToolStripMenuItemLanguage45"
        ToolStripMenuItemLanguage45.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage45.Name = "ToolStripMenuItemLanguage45"
        ToolStripMenuItemLanguage45.Size = New Size(304, 22)
        ToolStripMenuItemLanguage45.Text = "ToolStripMenuItemLanguage45"
        '
        'ToolStripMenuItemLanguage46
        '
        ToolStripMenuItemLanguage46.DefaultText = "ToolStripMenuItemLanguage46"
        ToolStripMenuItemLanguage46.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage46.Name = "ToolStripMenuItemLanguage46"
        ToolStripMenuItemLanguage46.Size = New Size(304, 22)
        ToolStripMenuItemLanguage46.Text = "ToolStripMenuItemLanguage46"
        '
        'ToolStripMenuItemLanguage47
        '
        ToolStripMenuItemLanguage47.DefaultText = "ToolStripMenuItemLanguage47"
        ToolStripMenuItemLanguage47.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage47.Name = "ToolStripMenuItemLanguage47"
        ToolStripMenuItemLanguage47.Size = New Size(304, 22)
        ToolStripMenuItemLanguage47.Text = "ToolStripMenuItemLanguage47"
        '
        'ToolStripMenuItemLanguage48
        '
        ToolStripMenuItemLanguage48.DefaultText = "ToolStripMenuItemLanguage48"
        ToolStripMenuItemLanguage48.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ToolStripMenuItemLanguage48.Name = "ToolStripMenuItemLanguage48"
        ToolStripMenuItemLanguage48.Size = New Size(304, 22)
        ToolStripMenuItemLanguage48.Text = "ToolStripMenuItemLanguage48"
        ToolStripMenuItemLanguage48.Visible = False
        '
        'StatusStripMain
        '
        StatusStripMain.BackgroundImage = Nothing
        StatusStripMain.BackgroundImageLayout = ImageLayout.Stretch
        StatusStripMain.Items.AddRange(New ToolStripItem() {ToolStripStatusLabel1, ToolStripStatusLabelMaskedLanguage1, ToolStripStatusLabel2, ToolStripStatusLabel3})
        StatusStripMain.Location = New Point(0, 628)
        StatusStripMain.Name = "StatusStripMain"
        StatusStripMain.RightToLeft = RightToLeft.No
        StatusStripMain.Size = New Size(884, 22)
        StatusStripMain.SizingGrip = False
        StatusStripMain.Stretch = True
        StatusStripMain.TabIndex = 4
        StatusStripMain.Text = "StatusStripMain"
        '
        'ToolStripStatusLabel1
        '
        ToolStripStatusLabel1.AutoSize = False
        ToolStripStatusLabel1.AutoToolTip = True
        ToolStripStatusLabel1.BackColor = Color.Transparent
        ToolStripStatusLabel1.BorderSides = ToolStripStatusLabelBorderSides.None
        ToolStripStatusLabel1.BorderStyle = Border3DStyle.Bump
        ToolStripStatusLabel1.Margin = New Padding(5, 0, 5, 0)
        ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        ToolStripStatusLabel1.RightToLeft = RightToLeft.No
        ToolStripStatusLabel1.Size = New Size(273, 22)
        ToolStripStatusLabel1.TextAlign = ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabelMaskedLanguage1
        '
        ToolStripStatusLabelMaskedLanguage1.AutoSize = False
        ToolStripStatusLabelMaskedLanguage1.AutoToolTip = True
        ToolStripStatusLabelMaskedLanguage1.BorderStyle = Border3DStyle.Bump
        ToolStripStatusLabelMaskedLanguage1.Margin = New Padding(5, 0, 5, 0)
        ToolStripStatusLabelMaskedLanguage1.Maske = Galnelio.Globals.Enums.Maske.Text
        ToolStripStatusLabelMaskedLanguage1.Name = "ToolStripStatusLabelMaskedLanguage1"
        ToolStripStatusLabelMaskedLanguage1.Overflow = ToolStripItemOverflow.Never
        ToolStripStatusLabelMaskedLanguage1.Size = New Size(273, 22)
        ToolStripStatusLabelMaskedLanguage1.Text = ""
        ToolStripStatusLabelMaskedLanguage1.TextAlign = ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel2
        '
        ToolStripStatusLabel2.AutoSize = False
        ToolStripStatusLabel2.AutoToolTip = False
        ToolStripStatusLabel2.BorderStyle = Border3DStyle.Bump
        ToolStripStatusLabel2.Margin = New Padding(5, 0, 5, 0)
        ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        ToolStripStatusLabel2.Overflow = ToolStripItemOverflow.Never
        ToolStripStatusLabel2.Size = New Size(115, 22)
        ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        ToolStripStatusLabel2.TextAlign = ContentAlignment.MiddleLeft
        ToolStripStatusLabel2.Visible = False
        '
        'ToolStripStatusLabel3
        '
        ToolStripStatusLabel3.AutoSize = False
        ToolStripStatusLabel3.AutoToolTip = True
        ToolStripStatusLabel3.BackColor = Color.Transparent
        ToolStripStatusLabel3.BorderStyle = Border3DStyle.Bump
        ToolStripStatusLabel3.Margin = New Padding(5, 0, 5, 0)
        ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        ToolStripStatusLabel3.Size = New Size(273, 22)
        ToolStripStatusLabel3.TextAlign = ContentAlignment.MiddleRight
        '
        'NavSubNav
        '
        NavSubNav.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        NavSubNav.BackgroundImage = CType(resources.GetObject("NavSubNav.BackgroundImage"), Image)
        NavSubNav.BackgroundImageLayout = ImageLayout.Stretch
        NavSubNav.DesignAktiv = True
        NavSubNav.HoverImage = Nothing
        NavSubNav.SelectedImage = Nothing
        NavSubNav.Location = New Point(0, 84)
        NavSubNav.Name = "NavSubNav"
        NavSubNav.Size = New Size(706, 37)
        NavSubNav.TabIndex = 6
        '
        'NavQuickNav
        '
        NavQuickNav.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        NavQuickNav.AutoScaleMode = AutoScaleMode.None
        NavQuickNav.BackgroundImage = CType(resources.GetObject("NavQuickNav.BackgroundImage"), Image)
        NavQuickNav.BackgroundImageLayout = ImageLayout.None
        NavQuickNav.DesignAktiv = True
        NavQuickNav.Font = New Font("Verdana", 9.0F, FontStyle.Bold)
        NavQuickNav.Location = New Point(706, 84)
        NavQuickNav.Margin = New Padding(0)
        NavQuickNav.MinimumSize = New Size(178, 37)
        NavQuickNav.Name = "NavQuickNav"
        NavQuickNav.Size = New Size(178, 37)
        NavQuickNav.TabIndex = 0
        NavQuickNav.Text = "NavQuickNav"
        '
        'NavHistory
        '
        NavHistory.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        NavHistory.BackColor = Color.FromArgb(241, 242, 236)
        NavHistory.BackgroundImage = CType(resources.GetObject("NavHistory.BackgroundImage"), Image)
        NavHistory.BackgroundImageLayout = ImageLayout.None
        NavHistory.DesignAktiv = True
        NavHistory.HoverImage = Nothing
        NavHistory.Location = New Point(706, 182)
        NavHistory.Name = "NavHistory"
        NavHistory.Size = New Size(150, 16)
        NavHistory.TabIndex = 2
        '
        'PVObjektPosition1
        '
        PVObjektPosition1.BackColor = SystemColors.Control
        PVObjektPosition1.BackgroundImage = CType(resources.GetObject("PVObjektPosition1.BackgroundImage"), Image)
        PVObjektPosition1.BackgroundImageLayout = ImageLayout.None
        PVObjektPosition1.DesignAktiv = True
        PVObjektPosition1.ForeColor = Color.Black
        PVObjektPosition1.HoverImage = Nothing
        PVObjektPosition1.Location = New Point(0, 0)
        PVObjektPosition1.Modus = Galnelio.Controls.PVObjektPosition.PVObjektPositionModus.Dachpunkt
        PVObjektPosition1.Name = "PVObjektPosition1"
        PVObjektPosition1.Size = New Size(182, 64)
        PVObjektPosition1.TabIndex = 1
        '
        'NavMainFrame
        '
        NavMainFrame.BackColor = Color.FromArgb(241, 242, 236)
        NavMainFrame.BackgroundImage = CType(resources.GetObject("NavMainFrame.BackgroundImage"), Image)
        NavMainFrame.DesignAktiv = True
        NavMainFrame.HoverImage = Nothing
        NavMainFrame.Location = New Point(1, 31)
        NavMainFrame.Name = "NavMainFrame"
        NavMainFrame.Size = New Size(178, 160)
        NavMainFrame.TabIndex = 9
        '
        'NavHelpFrame
        '
        NavHelpFrame.BackColor = Color.FromArgb(241, 242, 236)
        NavHelpFrame.BackgroundImage = CType(resources.GetObject("NavHelpFrame.BackgroundImage"), Image)
        NavHelpFrame.DesignAktiv = True
        NavHelpFrame.HoverImage = Nothing
        NavHelpFrame.Location = New Point(1, 180)
        NavHelpFrame.Name = "NavHelpFrame"
        NavHelpFrame.Size = New Size(178, 179)
        NavHelpFrame.TabIndex = 102
        NavHelpFrame.Visible = False
        '
        'NavWizard
        '
        NavWizard.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        NavWizard.BackColor = Color.FromArgb(241, 242, 236)
        NavWizard.DesignAktiv = True
        NavWizard.HoverImage = Nothing
        NavWizard.Location = New Point(1, 414)
        NavWizard.Name = "NavWizard"
        NavWizard.Size = New Size(178, 30)
        NavWizard.TabIndex = 7
        '
        'ErgMonitor
        '
        ErgMonitor.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        ErgMonitor.Location = New Point(706, 80)
        ErgMonitor.Name = "ErgMonitor"
        ErgMonitor.Size = New Size(178, 200)
        '
        'Quicktip1
        '
        Quicktip1.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Quicktip1.Location = New Point(706, 290)
        Quicktip1.Name = "Quicktip1"
        Quicktip1.Size = New Size(178, 200)
        '
        'PanelBegrüßung
        '
        PanelBegrüßung.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        PanelBegrüßung.Controls.Add(PVObjektPosition1)
        PanelBegrüßung.Location = New Point(180, 0)
        PanelBegrüßung.Name = "PanelBegrüßung"
        PanelBegrüßung.Size = New Size(526, 507)
        '
        'PanelArbeitsplatz
        '
        PanelArbeitsplatz.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        PanelArbeitsplatz.Controls.AddRange(New Control() {NavMainFrame, NavHelpFrame, NavWizard, PanelBegrüßung, ErgMonitor, Quicktip1})
        PanelArbeitsplatz.Location = New Point(0, 121)
        PanelArbeitsplatz.Name = "PanelArbeitsplatz"
        PanelArbeitsplatz.Size = New Size(884, 507)
        '
        'RegisterkartenScrollable1
        '
        RegisterkartenScrollable1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        RegisterkartenScrollable1.Location = New Point(0, 22)
        RegisterkartenScrollable1.Name = "RegisterkartenScrollable1"
        RegisterkartenScrollable1.Size = New Size(884, 62)
        '
        'FrmMain
        '
        AutoScaleDimensions = New SizeF(7.0F, 15.0F)
        AutoScaleMode = AutoScaleMode.Font
        AutoValidate = AutoValidate.EnableAllowFocusChange
        ClientSize = New Size(884, 650)
        Controls.AddRange(New Control() {NavSubNav, NavQuickNav, NavHistory, RegisterkartenScrollable1, PanelArbeitsplatz, StatusStripMain, MenuStripMain})
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        MainMenuStrip = MenuStripMain
        MenuStripMain.ResumeLayout(False)
        MenuStripMain.PerformLayout()
        StatusStripMain.ResumeLayout(False)
        StatusStripMain.PerformLayout()
        PanelArbeitsplatz.ResumeLayout(False)
        PanelBegrüßung.ResumeLayout(False)
        ResumeLayout(False)

    End Sub

#End Region

End Class
