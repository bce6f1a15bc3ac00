Partial Public Class UserGestellsystemLanvotra

    ''' <summary>
    ''' A single helper per panel; Schreibe, Erstelle and the angle all act on this instance.
    ''' </summary>
    Private ReadOnly m_Anzeige As New Global.GestellsystemAnzeige()

    ''' <summary>Shows p_Gestellsystem with the sun angle and roof covering given.</summary>
    Public Sub GestellsystemAufGUISchreiben(ByVal p_Gestellsystem As Global.WelroNo.Dachzeichnung.BaseGestellsystem, ByVal p_SonnenEinfallwinkelGrad As Integer, ByVal p_VorGewaehlteDacheineckung As Galnelio.Typ.Dacheindeckung) Implements Galnelio.IUserGestellsystemTyp.GestellsystemAufGUISchreiben
        m_Anzeige.Schreibe(p_Gestellsystem, p_VorGewaehlteDacheineckung)
        ' Set after Schreibe, so the sun angle given is set last, both in the helper and in the
        ' shown value.
        initAnstellwinkel(p_SonnenEinfallwinkelGrad)
    End Sub

    Public Function erstelleGestellsystemVonGUI(ByVal p_DatenVonOberflaecheUbernehmen As Boolean) As Global.WelroNo.Dachzeichnung.BaseGestellsystem Implements Galnelio.IUserGestellsystemTyp.erstelleGestellsystemVonGUI
        Return m_Anzeige.Erstelle(p_DatenVonOberflaecheUbernehmen)
    End Function

    Public Property GestellsystemParent As Global.FrmGestellsystem Implements Galnelio.IUserGestellsystemTyp.Parent

    Public Sub initAnstellwinkel(ByVal p_Winkel As Integer) Implements Galnelio.IUserGestellsystemTyp.initAnstellwinkel
        m_Anzeige.Anstellwinkel = p_Winkel
        ' The angle also appears as text in ldvuAnstellwinkel; setting both here keeps what is
        ' shown and what is built in step.
        ldvuAnstellwinkel.Value = p_Winkel.ToString()
    End Sub

    ''' <summary>
    ''' Must run before initAnstellwinkel, which writes to ldvuAnstellwinkel.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
