Partial Class FrmAusdruckErweiterung
    Inherits FrmBase

    Friend WithEvents btnDelete3 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnDelete2 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents tbBeschreibung1 As Galnelio.Controls.TextBox
    Friend WithEvents btnDelete1 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnHelp As Galnelio.Controls.ButtonLanguage
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tbBeschreibung16 As Galnelio.Controls.TextBox
    Friend WithEvents tbBeschreibung15 As Galnelio.Controls.TextBox
    Friend WithEvents tbBeschreibung14 As Galnelio.Controls.TextBox
    Friend WithEvents tbBeschreibung13 As Galnelio.Controls.TextBox
    Friend WithEvents tbBeschreibung12 As Galnelio.Controls.TextBox
    Friend WithEvents tbBeschreibung11 As Galnelio.Controls.TextBox
    Friend WithEvents tbBeschreibung10 As Galnelio.Controls.TextBox
    Friend WithEvents btnDelete16 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnDelete15 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnDelete14 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnDelete13 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnDelete12 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnDelete11 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnDelete10 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents PictureBox9 As Galnelio.Controls.PictureBox
    Friend WithEvents PictureBox16 As Galnelio.Controls.PictureBox
End Class
