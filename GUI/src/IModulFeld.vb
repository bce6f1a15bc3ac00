Imports Galnelio.Dachzeichnung
Imports Galnelio.Dachzeichnung.Controls
Imports Galnelio.Typ

''' <summary>
''' Declared without a namespace. Its name differs from the inherited Galnelio IModulfeld only in
''' case, which VB ignores, so the base must stay fully qualified.
''' </summary>
Public Interface IModulFeld
    Inherits Galnelio.Interface.Gestellsystem.IModulfeld

    ''' <summary>
    ''' einrasten der Schienen in den 
    ''' Basisträgern
    ''' </summary>
    Sub setzeGestellsystem()
    ReadOnly Property PvModule As ICollection(Of PVModul)
    Sub setzeGestellsystemInRoofelemente(ByRef r_roofElemente As RoofElemente, ByRef r_bedarfsListe As Galnelio.Dachzeichnung.BedarfsListe.BedarfsListe)
    Sub schienenVerlaengern(ByVal p_Modul As PVModul, ByVal p_Richtung As Richtung)
    Sub setzeGestellsystemInModulfeld(p_schienen As List(Of Rail), p_bfm As List(Of RafterPoint))
    ''' <summary>
    ''' The gaps are given in millimetres per module orientation. r_Dach is ByRef, so an
    ''' implementation may replace the caller's roof reference.
    ''' </summary>
    Function erzeugeZusammenGefassteModulFelder(p_ListeModule As ICollection(Of PVModul), ByVal p_HochkantAbstandHorizontal_mm As Double, ByVal p_HochkantAbstandVertikal_mm As Double,
                                                         ByVal p_QuerAbstandHorizontal_mm As Double, ByVal p_QuerAbstandVertikal_mm As Double, ByRef r_Dach As UserRoofComplete,
                                                         ByVal p_EinrueckungMontageschieneProzent As Double) As ICollection(Of IModulFeld)

End Interface
