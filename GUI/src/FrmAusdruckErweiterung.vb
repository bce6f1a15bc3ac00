Partial Public Class FrmAusdruckErweiterung

    ''' <summary>
    ''' InitializeComponent creates all fifty-seven controls declared below, and each field is
    ''' Nothing until then, so any setup of pictures or text must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ' The controls that InitializeComponent creates.
    Friend WithEvents tlpHaupt As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' The four TableLayoutPanels are tlpHaupt, tlpBilder1, tlpBilder2 and tlpText;
    ''' InitializeComponent decides which controls each one holds when it builds them, and the order
    ''' of these fields plays no part.
    ''' </summary>
    Friend WithEvents tlpBilder2 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Each slot N from 1 to 16 has the triple txtBildN, btnBildN and picBildN, 48 fields in all;
    ''' slots 9 to 16 are declared after tlpBilder2 and slots 1 to 8 after tlpBilder1.
    ''' </summary>
    Friend WithEvents txtBild9 As Galnelio.Controls.TextBox
    ''' <summary>
    ''' The text boxes and picture boxes are plain Galnelio controls, while every button and label
    ''' is a Language variant.
    ''' </summary>
    Friend WithEvents txtBild16 As Galnelio.Controls.TextBox
    Friend WithEvents txtBild15 As Galnelio.Controls.TextBox
    Friend WithEvents txtBild14 As Galnelio.Controls.TextBox
    Friend WithEvents txtBild13 As Galnelio.Controls.TextBox
    Friend WithEvents txtBild12 As Galnelio.Controls.TextBox
    Friend WithEvents txtBild11 As Galnelio.Controls.TextBox
    Friend WithEvents btnBild9 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnBild16 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnBild15 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnBild14 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnBild13 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnBild12 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnBild11 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents picBild9 As Galnelio.Controls.PictureBox
    Friend WithEvents picBild16 As Galnelio.Controls.PictureBox
    Friend WithEvents picBild15 As Galnelio.Controls.PictureBox
    Friend WithEvents picBild14 As Galnelio.Controls.PictureBox
    Friend WithEvents picBild13 As Galnelio.Controls.PictureBox
    Friend WithEvents picBild12 As Galnelio.Controls.PictureBox
    Friend WithEvents picBild11 As Galnelio.Controls.PictureBox
    Friend WithEvents picBild10 As Galnelio.Controls.PictureBox
    Friend WithEvents txtBild10 As Galnelio.Controls.TextBox
    Friend WithEvents btnBild10 As Galnelio.Controls.ButtonLanguage
    ''' <summary>
    ''' tlpText is declared together with btnTextLeeren, txtText and lblText. Besides lblBilder and
    ''' btnStandard, these are the only controls outside the picture slots.
    ''' </summary>
    Friend WithEvents tlpText As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnTextLeeren As Galnelio.Controls.ButtonLanguage
    Friend WithEvents txtText As Galnelio.Controls.TextBox
    Friend WithEvents lblText As Galnelio.Controls.LabelLanguage
    Friend WithEvents tlpBilder1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtBild1 As Galnelio.Controls.TextBox
    Friend WithEvents txtBild8 As Galnelio.Controls.TextBox
    Friend WithEvents txtBild7 As Galnelio.Controls.TextBox
    Friend WithEvents txtBild6 As Galnelio.Controls.TextBox
    Friend WithEvents txtBild5 As Galnelio.Controls.TextBox
    Friend WithEvents txtBild4 As Galnelio.Controls.TextBox
    Friend WithEvents txtBild3 As Galnelio.Controls.TextBox
    Friend WithEvents btnBild1 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnBild8 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnBild7 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnBild6 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnBild5 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnBild4 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnBild3 As Galnelio.Controls.ButtonLanguage
    ''' <summary>
    ''' lblBilder is the only label among the picture fields.
    ''' </summary>
    Friend WithEvents lblBilder As Galnelio.Controls.LabelLanguage
    Friend WithEvents picBild1 As Galnelio.Controls.PictureBox
    Friend WithEvents picBild8 As Galnelio.Controls.PictureBox
    Friend WithEvents picBild7 As Galnelio.Controls.PictureBox
    Friend WithEvents picBild6 As Galnelio.Controls.PictureBox
    Friend WithEvents picBild5 As Galnelio.Controls.PictureBox
    Friend WithEvents picBild4 As Galnelio.Controls.PictureBox
    Friend WithEvents picBild3 As Galnelio.Controls.PictureBox
    Friend WithEvents picBild2 As Galnelio.Controls.PictureBox
    Friend WithEvents txtBild2 As Galnelio.Controls.TextBox
    Friend WithEvents btnBild2 As Galnelio.Controls.ButtonLanguage
    ''' <summary>
    ''' Like every field here it is WithEvents, so Handles clauses can bind to it, and assigning
    ''' another control to the field moves those handlers along.
    ''' </summary>
    Friend WithEvents btnStandard As Galnelio.Controls.ButtonLanguage

End Class
