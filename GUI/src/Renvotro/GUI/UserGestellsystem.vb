Namespace Renvotro.GUI

    ''' <summary>
    ''' The mounting-system panel of Renvotro, in the plainest layout of the controls that its
    ''' system reads: the system (Triton Süd, which the program's module field TritonSuedAufstaenderung
    ''' calculates), the rail profile from the catalogue and the tilt of the modules (10° or 15°,
    ''' the tilts of the force-coefficient table).
    ''' </summary>
    Partial Public Class UserGestellsystem
        Implements Galnelio.IUserGestellsystemTyp

        Private Const c_TritonSued As String = "Triton Süd"

        Public Sub New()
            labGestellsystemTyp = New Galnelio.Controls.LabelLanguage
            comboGestellsystemTyp = New Galnelio.Controls.ComboBoxLanguage
            GestellsystemAnzeige.Zeile(Me, labGestellsystemTyp, NameOf(labGestellsystemTyp), "Gestellsystem", comboGestellsystemTyp, NameOf(comboGestellsystemTyp), {c_TritonSued})
            labGestellsystemSchiene = New Galnelio.Controls.LabelLanguage
            comboTraegerProfilArt = New Galnelio.Controls.ComboBox
            GestellsystemAnzeige.Zeile(Me, labGestellsystemSchiene, NameOf(labGestellsystemSchiene), "Schiene", comboTraegerProfilArt, NameOf(comboTraegerProfilArt), GestellsystemAnzeige.Artikel(Of Galnelio.Artikel.Schiene)("Renvotro"))
            labEinheitAufstaenderungswinkel_Grad = New Galnelio.Controls.LabelLanguage
            comboAustaenderungsWinkel_Grad = New Galnelio.Controls.ComboBoxLanguage
            GestellsystemAnzeige.Zeile(Me, labEinheitAufstaenderungswinkel_Grad, NameOf(labEinheitAufstaenderungswinkel_Grad), "Aufständerungswinkel [°]", comboAustaenderungsWinkel_Grad, NameOf(comboAustaenderungsWinkel_Grad), {10, 15})
        End Sub

        ''' <summary>Shows the rail profile of p_Gestellsystem and the tilt p_SonnenEinfallwinkelGrad.</summary>
        Public Sub GestellsystemAufGUISchreiben(ByVal p_Gestellsystem As Global.WelroNo.Dachzeichnung.BaseGestellsystem, ByVal p_SonnenEinfallwinkelGrad As Integer, ByVal p_VorGewaehlteDacheineckung As Galnelio.Typ.Dacheindeckung) Implements Galnelio.IUserGestellsystemTyp.GestellsystemAufGUISchreiben
            comboTraegerProfilArt.SelectedItem = p_Gestellsystem.Querprofil
            initAnstellwinkel(p_SonnenEinfallwinkelGrad)
        End Sub

        ''' <summary>
        ''' The Triton Süd system with the rail profile and tilt chosen; without the panel's data, or
        ''' where the system or its tilt is not chosen, one that no module field calculates.
        ''' </summary>
        Public Function erstelleGestellsystemVonGUI(ByVal p_DatenVonOberflaecheUbernehmen As Boolean) As Global.WelroNo.Dachzeichnung.BaseGestellsystem Implements Galnelio.IUserGestellsystemTyp.erstelleGestellsystemVonGUI
            Dim system As New Global.WelroNo.Dachzeichnung.BaseGestellsystem With {.BerechnungsModus = Global.WelroNo.Gestellsystem.BerechnungsModus.StatischesModulfeld}
            If Not p_DatenVonOberflaecheUbernehmen OrElse comboGestellsystemTyp.SelectedItem Is Nothing OrElse comboAustaenderungsWinkel_Grad.SelectedItem Is Nothing Then Return system
            system.Querprofil = CType(comboTraegerProfilArt.SelectedItem, Galnelio.Artikel.Schiene)
            Dim grundgestell As New Renvotro.Gestellsystem.Grundgestell With {.Aufstellwinkel = CInt(comboAustaenderungsWinkel_Grad.SelectedItem)}
            system.ErzeugeModulfeld = Function(p_RoofElemente) New Renvotro.Modulfeld.TritonSuedAufstaenderung(p_RoofElemente, system) With {.Grundgestell = grundgestell}
            Return system
        End Function

        Public Property GestellsystemParent As Global.FrmGestellsystem Implements Galnelio.IUserGestellsystemTyp.Parent

        Public Sub initAnstellwinkel(ByVal p_Winkel As Integer) Implements Galnelio.IUserGestellsystemTyp.initAnstellwinkel
            If comboAustaenderungsWinkel_Grad.Items.Contains(p_Winkel) Then comboAustaenderungsWinkel_Grad.SelectedItem = p_Winkel
        End Sub

    End Class

End Namespace
