''' <summary>
''' What a mounting-system panel shows: the system written to it with the roof covering given, and
''' the panel's sun angle. A system made from the panel is the one it shows; without the panel's
''' data it is a new system with its defaults, which no calculation lays (BerechnungsModus unbekannt).
''' Panels that build their system from their controls lay them out and fill them with its helpers.
''' </summary>
Public Class GestellsystemAnzeige

    Public Property Gestellsystem As WelroNo.Dachzeichnung.BaseGestellsystem
    Public Property Anstellwinkel As Integer
    Public Property Dacheindeckung As Galnelio.Typ.Dacheindeckung

    Public Sub Schreibe(ByVal p_Gestellsystem As WelroNo.Dachzeichnung.BaseGestellsystem, ByVal p_VorGewaehlteDacheineckung As Galnelio.Typ.Dacheindeckung)
        Gestellsystem = p_Gestellsystem
        Dacheindeckung = p_VorGewaehlteDacheineckung
    End Sub

    Public Function Erstelle(ByVal p_DatenVonOberflaecheUbernehmen As Boolean) As WelroNo.Dachzeichnung.BaseGestellsystem
        If Not p_DatenVonOberflaecheUbernehmen OrElse Gestellsystem Is Nothing Then Return New WelroNo.Dachzeichnung.BaseGestellsystem()
        Return Gestellsystem
    End Function

    ''' <summary>
    ''' The plainest layout of a panel whose designer only declares its controls: in a row under
    ''' those already on p_Panel, the label p_Beschriftung with its default text p_Text, and beside it
    ''' p_Eingabe, a list to choose from p_Eintraege; a control's name and text key are its field's name.
    ''' </summary>
    Public Shared Sub Zeile(ByVal p_Panel As Control, ByVal p_Beschriftung As Galnelio.Controls.LabelLanguage, ByVal p_BeschriftungName As String, ByVal p_Text As String, ByVal p_Eingabe As ComboBox, ByVal p_EingabeName As String, ByVal p_Eintraege As IEnumerable)
        Dim oben As Integer = 10 + 30 * (p_Panel.Controls.Count \ 2)
        p_Beschriftung.Name = p_BeschriftungName
        p_Beschriftung.TextOriginal = p_Text
        p_Beschriftung.TextKey = p_BeschriftungName
        p_Beschriftung.SetBounds(10, oben + 3, 200, 23)
        p_Eingabe.Name = p_EingabeName
        p_Eingabe.DropDownStyle = ComboBoxStyle.DropDownList
        p_Eingabe.SetBounds(220, oben, 250, 23)
        p_Eingabe.Items.AddRange(p_Eintraege.Cast(Of Object).ToArray())
        p_Panel.Controls.AddRange({p_Beschriftung, p_Eingabe})
    End Sub

    ''' <summary>
    ''' The articles of the catalogue (ModWelroNo.HoleAlleArtikel) of the kind T that p_Hersteller makes.
    ''' </summary>
    Public Shared Function Artikel(Of T As Galnelio.Artikel.Artikel)(ByVal p_Hersteller As String) As List(Of T)
        Return HoleAlleArtikel().OfType(Of T)().Where(Function(a) a.Hersteller = p_Hersteller).ToList()
    End Function

End Class
