Partial Class FrmAusdruckErweiterung
    Inherits FrmBase

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents labUeberschriftBilder As Galnelio.Controls.LabelLanguage
    Friend WithEvents PictureBox1 As Galnelio.Controls.PictureBox
    Friend WithEvents PictureBox8 As Galnelio.Controls.PictureBox
    Friend WithEvents PictureBox7 As Galnelio.Controls.PictureBox
    Friend WithEvents PictureBox6 As Galnelio.Controls.PictureBox
    Friend WithEvents PictureBox5 As Galnelio.Controls.PictureBox
    Friend WithEvents PictureBox4 As Galnelio.Controls.PictureBox
    Friend WithEvents PictureBox3 As Galnelio.Controls.PictureBox
    Friend WithEvents PictureBox2 As Galnelio.Controls.PictureBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tbFreitext As Galnelio.Controls.TextBox
    Friend WithEvents labUeberschriftFreitext As Galnelio.Controls.LabelLanguage
    Friend WithEvents tbBeschreibung8 As Galnelio.Controls.TextBox
    Friend WithEvents tbBeschreibung7 As Galnelio.Controls.TextBox
    Friend WithEvents tbBeschreibung6 As Galnelio.Controls.TextBox
    Friend WithEvents tbBeschreibung5 As Galnelio.Controls.TextBox
    Friend WithEvents tbBeschreibung4 As Galnelio.Controls.TextBox
    Friend WithEvents tbBeschreibung3 As Galnelio.Controls.TextBox
    Friend WithEvents tbBeschreibung2 As Galnelio.Controls.TextBox
    Friend WithEvents btnDelete8 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnDelete7 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnDelete6 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnDelete5 As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnDelete4 As Galnelio.Controls.ButtonLanguage
End Class
