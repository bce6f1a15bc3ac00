Namespace GUI.Auslegung

    Partial Public Class UserAuslegungItem

        ''' <summary>
        ''' Only InitializeComponent runs here, and the labels and picture boxes below stay Nothing
        ''' until it returns.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

        ' The controls that InitializeComponent creates.
        Friend WithEvents Label11 As Galnelio.Controls.Label
        ''' <summary>
        ''' Label10 and Label12 are language labels, while Label1, Label2 and Label11 are plain
        ''' labels.
        ''' </summary>
        Friend WithEvents Label10 As Galnelio.Controls.LabelLanguage
        ''' <summary>
        ''' Six From labels are declared, each sharing its topic name with one picture box, while
        ''' pbStirnanzahlUnten, pbGebaeudehoehe, both Schneelast boxes and pbBemerkung have no From
        ''' label.
        ''' </summary>
        Friend WithEvents lDachhoeheFrom As Galnelio.Controls.LabelLanguage
        Friend WithEvents lWindgeschwindigkeitFrom As Galnelio.Controls.LabelLanguage
        Friend WithEvents lWindzoneFrom As Galnelio.Controls.LabelLanguage
        Friend WithEvents lBeschreibungFrom As Galnelio.Controls.LabelLanguage
        Friend WithEvents lOrtFrom As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblDachneigungFrom As Galnelio.Controls.LabelLanguage
        ''' <summary>
        ''' Eleven picture boxes are declared, all of type Galnelio.Controls.PictureBox.
        ''' </summary>
        Friend WithEvents pbStirnanzahlUnten As Galnelio.Controls.PictureBox
        Friend WithEvents Label1 As Galnelio.Controls.Label
        Friend WithEvents Label2 As Galnelio.Controls.Label
        Friend WithEvents pbDachneigung As Galnelio.Controls.PictureBox
        Friend WithEvents pbGebaeudehoehe As Galnelio.Controls.PictureBox
        Friend WithEvents pbDachhoehe As Galnelio.Controls.PictureBox
        ''' <summary>
        ''' The two Schneelast boxes, NachOption and NachWert, are separate fields.
        ''' </summary>
        Friend WithEvents pbSchneelastNachOption As Galnelio.Controls.PictureBox
        Friend WithEvents pbBeschreibung As Galnelio.Controls.PictureBox
        Friend WithEvents pbWindzone As Galnelio.Controls.PictureBox
        Friend WithEvents pbSchneelastNachWert As Galnelio.Controls.PictureBox
        Friend WithEvents pbWindgeschwindigkeit As Galnelio.Controls.PictureBox
        Friend WithEvents pbOrt As Galnelio.Controls.PictureBox
        Friend WithEvents pbBemerkung As Galnelio.Controls.PictureBox
        Friend WithEvents Label12 As Galnelio.Controls.LabelLanguage

    End Class

End Namespace
