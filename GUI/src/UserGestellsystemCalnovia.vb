''' <summary>
''' The mounting-system panel of Calnovia, in the plainest layout of the controls that its system
''' reads: the system type, of the rail layouts of GalnelioGestellsystem, which calculates it, and the rail
''' profile from the catalogue.
''' </summary>
Partial Public Class UserGestellsystemCalnovia

    Private ReadOnly m_Anzeige As New Global.GestellsystemAnzeige()

    Public Sub New()
        labGestellsystemTyp = New Galnelio.Controls.LabelLanguage
        comboGestellsystemTyp = New Galnelio.Controls.ComboBoxLanguage With {.DisplayMember = NameOf(Galnelio.Typ.Base.TextKey)}
        ' the types for which GalnelioGestellsystem lays rails on the roof's rafters
        GestellsystemAnzeige.Zeile(Me, labGestellsystemTyp, NameOf(labGestellsystemTyp), "Gestellsystem", comboGestellsystemTyp, NameOf(comboGestellsystemTyp), {Galnelio.Gestellsystem.Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM, Galnelio.Gestellsystem.Typ.ArtGSys.ZWEILAGIG_KLEMMSYSTEM, Galnelio.Gestellsystem.Typ.ArtGSys.EINLEGESYSTEM, Galnelio.Gestellsystem.Typ.ArtGSys.EINLEGESYSTEM_EINLAGIG})
        labGestellsystemSchiene = New Galnelio.Controls.LabelLanguage
        comboTraegerProfilArt = New Galnelio.Controls.ComboBox
        GestellsystemAnzeige.Zeile(Me, labGestellsystemSchiene, NameOf(labGestellsystemSchiene), "Schiene", comboTraegerProfilArt, NameOf(comboTraegerProfilArt), GestellsystemAnzeige.Artikel(Of Calnovia.Artikel.Schiene)("Calnovia"))
    End Sub

    ''' <summary>Shows the type and rail profile of p_Gestellsystem.</summary>
    Public Sub GestellsystemAufGUISchreiben(ByVal p_Gestellsystem As Global.WelroNo.Dachzeichnung.BaseGestellsystem, ByVal p_SonnenEinfallwinkelGrad As Integer, ByVal p_VorGewaehlteDacheineckung As Galnelio.Typ.Dacheindeckung) Implements Galnelio.IUserGestellsystemTyp.GestellsystemAufGUISchreiben
        comboGestellsystemTyp.SelectedItem = p_Gestellsystem.GestellsystemTyp
        comboTraegerProfilArt.SelectedItem = p_Gestellsystem.Querprofil
        initAnstellwinkel(p_SonnenEinfallwinkelGrad)
    End Sub

    ''' <summary>
    ''' The Calnovia system of the type and rail profile chosen, which GalnelioGestellsystem lays; without the
    ''' panel's data one without a type.
    ''' </summary>
    Public Function erstelleGestellsystemVonGUI(ByVal p_DatenVonOberflaecheUbernehmen As Boolean) As Global.WelroNo.Dachzeichnung.BaseGestellsystem Implements Galnelio.IUserGestellsystemTyp.erstelleGestellsystemVonGUI
        Dim system As New Global.WelroNo.BaseGestellsystem.Calnovia With {.BerechnungsModus = Global.WelroNo.Gestellsystem.BerechnungsModus.GalnelioGestellsystemDll}
        If Not p_DatenVonOberflaecheUbernehmen Then Return system
        system.GestellsystemTyp = CType(comboGestellsystemTyp.SelectedItem, Galnelio.Gestellsystem.Typ.ArtGSys)
        system.Querprofil = CType(comboTraegerProfilArt.SelectedItem, Galnelio.Artikel.Schiene)
        Return system
    End Function

    Public Property GestellsystemParent As Global.FrmGestellsystem Implements Galnelio.IUserGestellsystemTyp.Parent

    Public Sub initAnstellwinkel(ByVal p_Winkel As Integer) Implements Galnelio.IUserGestellsystemTyp.initAnstellwinkel
        m_Anzeige.Anstellwinkel = p_Winkel
    End Sub

End Class
