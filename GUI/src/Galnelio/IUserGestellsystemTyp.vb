Namespace Galnelio
    ''' <summary>
    ''' Contract for the mounting-system editor controls. Data flows both ways:
    ''' GestellsystemAufGUISchreiben only fills the GUI from a system, and
    ''' erstelleGestellsystemVonGUI builds a system from the GUI.
    ''' </summary>
    Public Interface IUserGestellsystemTyp
        ''' <summary>
        ''' Hier wird das vorliegende Gestellsystem mit seinen nutzerrelevanten Einstellungen auf das GUI geschrieben,
        ''' z.B. die Anzahl der Modulreihen oder die Befestigungsmittel.
        ''' Die Daten werden also nicht vom GUI in das Gestellsystem geschrieben.
        ''' </summary>
        ''' <param name="p_SonnenEinfallwinkelGrad">Der Sonneneinfallswinkel kann vom Nutzer geändert werden. Bei Erstellung eines 
        '''                                         Gestellsystems bekommt es ihn von außen vorgegeben.</param>
        ''' <param name="p_VorGewaehlteDacheineckung">Der Typ der Dacheindeckung wird von außen vorgegeben. Die angezeigte Vorgabe 
        ''' des Dacheindeckungstyps muss nicht dem Typ des vorliegenden Gestellsystems entsprechen, da es auch für einen anderen 
        ''' Dacheindeckungstyp kompatibel sein kann.</param>
        Sub GestellsystemAufGUISchreiben(ByVal p_Gestellsystem As Global.WelroNo.Dachzeichnung.BaseGestellsystem, ByVal p_SonnenEinfallwinkelGrad As Integer, ByVal p_VorGewaehlteDacheineckung As Galnelio.Typ.Dacheindeckung)
        Function erstelleGestellsystemVonGUI(ByVal p_DatenVonOberflaecheUbernehmen As Boolean) As Global.WelroNo.Dachzeichnung.BaseGestellsystem
        ''' <summary>
        ''' Typed as the concrete FrmGestellsystem, so an implementation can only be hosted by that
        ''' form.
        ''' </summary>
        Property Parent() As Global.FrmGestellsystem
        Sub initAnstellwinkel(ByVal p_Winkel As Integer)
    End Interface
End Namespace
