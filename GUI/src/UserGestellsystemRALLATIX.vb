Namespace Galnelio

    Partial Public Class UserGestellsystemRALLATIX

        ''' <summary>
        ''' Global. starts the lookup at the root namespace; inside Namespace Galnelio a type of the
        ''' same name there would otherwise be found first.
        ''' </summary>
        Private ReadOnly m_Anzeige As New Global.GestellsystemAnzeige()

        ''' <summary>Shows p_Gestellsystem with the sun angle and roof covering given.</summary>
        Public Sub GestellsystemAufGUISchreiben(ByVal p_Gestellsystem As Global.WelroNo.Dachzeichnung.BaseGestellsystem, ByVal p_SonnenEinfallwinkelGrad As Integer, ByVal p_VorGewaehlteDacheineckung As Galnelio.Typ.Dacheindeckung) Implements Galnelio.IUserGestellsystemTyp.GestellsystemAufGUISchreiben
            m_Anzeige.Schreibe(p_Gestellsystem, p_VorGewaehlteDacheineckung)
            ' Applies the sun angle after Schreibe, making it the last value handed to the helper.
            initAnstellwinkel(p_SonnenEinfallwinkelGrad)
        End Sub

        Public Function erstelleGestellsystemVonGUI(ByVal p_DatenVonOberflaecheUbernehmen As Boolean) As Global.WelroNo.Dachzeichnung.BaseGestellsystem Implements Galnelio.IUserGestellsystemTyp.erstelleGestellsystemVonGUI
            ' Building, with or without the panel's data, is left to the helper.
            Return m_Anzeige.Erstelle(p_DatenVonOberflaecheUbernehmen)
        End Function

        Public Property GestellsystemParent As Global.FrmGestellsystem Implements Galnelio.IUserGestellsystemTyp.Parent

        Public Sub initAnstellwinkel(ByVal p_Winkel As Integer) Implements Galnelio.IUserGestellsystemTyp.initAnstellwinkel
            ' Only the helper receives the angle; none of the controls below is updated.
            m_Anzeige.Anstellwinkel = p_Winkel
        End Sub

        ''' <summary>
        ''' InitializeComponent assigns the controls below; until then each is Nothing and has no
        ''' Handles clause attached.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

        ' The controls that InitializeComponent creates.
        Friend WithEvents chkOption As Galnelio.Controls.CheckBoxLanguage
        ''' <summary>
        ''' Labels and combo boxes pair up by their suffix, for example lblArt with cbbArt and
        ''' lblSektor with cbbSektor.
        ''' </summary>
        Friend WithEvents lblArt As Galnelio.Controls.LabelLanguage
        Friend WithEvents cbbArt As Galnelio.Controls.ComboBox
        Friend WithEvents cbbArtWert As Galnelio.Controls.ComboBox
        Friend WithEvents lblArtWert As Galnelio.Controls.LabelLanguage
        Friend WithEvents picLogo As Galnelio.Controls.PictureBox
        Friend WithEvents ldvuWert As Galnelio.Controls.LabelDescriptionValueUnitLanguage
        Friend WithEvents cbbSektor As Galnelio.Controls.ComboBox
        Friend WithEvents lblArtHinweis As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblSektor As Galnelio.Controls.LabelLanguage
        Friend WithEvents picInfoOben As Galnelio.Controls.PictureBox
        Friend WithEvents cbbAufrischUV As Galnelio.Controls.ComboBoxLanguage
        Friend WithEvents cbbAuswahlRechts As Galnelio.Controls.ComboBox
        Friend WithEvents lblSektorWert As Galnelio.Controls.LabelLanguage
        Friend WithEvents picInfoMitte As Galnelio.Controls.PictureBox
        Friend WithEvents lblAuswahlRechts As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblOption As Galnelio.Controls.LabelLanguage
        ''' <summary>
        ''' The only numeric input, a decimal up-down; lblWertEinheit after it is a plain Windows
        ''' Forms label, the only control here not from Galnelio.Controls.
        ''' </summary>
        Friend WithEvents nudWert As Galnelio.Controls.NumericUpDownDecimal
        Friend WithEvents lblWertEinheit As System.Windows.Forms.Label
        Friend WithEvents cbbRechtsOben As Galnelio.Controls.ComboBoxLanguage
        ''' <summary>
        ''' Reassigning this group box, or any field here, moves its Handles clauses to the new
        ''' control.
        ''' </summary>
        Friend WithEvents gbZiegel As Galnelio.Controls.GroupBoxLanguage
        Friend WithEvents picInfoUnten As Galnelio.Controls.PictureBox
        Friend WithEvents lblAufrischUVOben As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblRechtsOben As Galnelio.Controls.LabelLanguage
        Friend WithEvents chkRechtsUnten As Galnelio.Controls.CheckBoxLanguage
        Friend WithEvents lblAufrischUV As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblRechtsUnten As Galnelio.Controls.LabelLanguage
        ''' <summary>
        ''' Pairs with lblAufrischUVOben, as cbbAufrischUV does with lblAufrischUV.
        ''' </summary>
        Friend WithEvents cbbAufrischUVOben As Galnelio.Controls.ComboBoxLanguage

    End Class

End Namespace
