' Assigns the PV modules of a roof drawing to electrical strings and stores the class's drawing
' data, such as modules, rails, roof points, roof objects and module fields.
' erzeugeStrangVerschaltungKombinationsDetails turns a wiring combination into one record per
' string, grouped by the terminal's internal wiring index. strangVerschaltungSchreibeKombination
' takes one such group, a walking direction and the modules of one orientation. For each string it
' asks a private walker for the next module and marks that module with the string's colour,
' numbers and inverter. Each walker starts at a corner module when it gets no previous module.
' Otherwise it steps from the previous module's lower-left corner to a neighbour that is not yet
' wired, using a 5 cm gap tolerance.
Imports System.Xml.Serialization
Imports Galnelio.Typ

Namespace Data
Partial Public Class Dachzeichnung
    Implements IXmlSerializable


#Region "Felder und Eigenschaften - erster Level"
    Public Property ID() As Integer

    Public Overridable Property PVModul() As [Interface].Zeichnung.IPVModul

    ''' <summary>
    ''' Breite der Dachkonstruktion (Sparren, Pfetten) [cm]
    ''' </summary>
    Public Property BreiteDachkonstruktion_cm As Decimal

    ''' <summary>
    ''' Has no initializer, so it stays Nothing until something assigns it.
    ''' </summary>
    Public Property ListOfErrorTextKeys As List(Of String)

    ''' <summary>
    ''' Each Liste… property below is created empty together with the object, so callers can add
    ''' items without a null check.
    ''' </summary>
    Public Property ListePVModule As New List(Of PVModul)
    Public Property ListeSchienen As New List(Of Rail)
    Public Property ListeRafterPoints As New List(Of RafterPoint)
    ''' <summary>
    ''' Umriss des Daches, siehe erzeugeDachEckpunkte
    ''' </summary>
    Public Property ListeRoofPoints As New List(Of RoofPoint)
    Public Property ListeDachobjekte As New List(Of Dachobjekt)
    Public Property ListeShadows As New List(Of Shadow)
    Public Property ListeModulfields As New List(Of Modulfield)
    Public Property ListeDachkonstruktionen As New List(Of Dachkonstruktion)
    Public Property ListeBuegel As New List(Of Buegel)
    Public Property ListeVerblechungen As New List(Of Verblechung)
#End Region

    ''' <summary>
    ''' Produces one detail record per string and groups the records by the terminal's
    ''' InterneVerschaltungsIndex. SortedList keeps the groups in ascending key order, and several
    ''' terminals with the same index share one list. Returns an empty SortedList when p_kombination
    ''' is Nothing. Example: inverter A has a terminal with 2 strings of 10 modules, and inverter B
    ''' has one with 1 string of 8. That gives StrangFortlaufend 1, 2, 3, strangWr 0, 1, 0 and
    ''' wrNummer 0, 0, 1.
    ''' </summary>
    Public Shared Function erzeugeStrangVerschaltungKombinationsDetails(ByVal p_kombination As [Interface].Strangverschaltung.Kombination.IData) As SortedList(Of Integer, List(Of stangVerschaltungKombinationsDetailObjekt))
        Dim strangverschaltungKOmbinationsDetails As New SortedList(Of Integer, List(Of stangVerschaltungKombinationsDetailObjekt))
        ' index counts strings across all inverters and starts each string at 1.
        ' indexStrangQueueWR counts strings within the current inverter from 0. aktuellerWRNummer
        ' is the 0-based position of the inverter in Verschaltungen.
        Dim index As Integer = 0
        Dim indexStrangQueueWR As Integer = 0
        Dim aktuellerWRNummer As Integer = 0
        Dim neueVerschaltungHinzugefuegt As Boolean
        If Not p_kombination Is Nothing Then
            Dim strangverschaltungDetail As stangVerschaltungKombinationsDetailObjekt
            Dim countClemmen As Integer = 0

            If Not p_kombination Is Nothing Then
                Dim farbBenutzt As New List(Of Color)
                ' The colour list is indexed by the running string count, so it needs one entry
                ' for every string counted over all inverters and terminals.
                farbBenutzt = berechneFarben(p_kombination.AnzahlStraenge)

                For Each wr As [Interface].Strangverschaltung.IVerschaltung In p_kombination.Verschaltungen
                    ' The per-inverter string counter restarts here, so strangWr runs on across
                    ' all terminals of one inverter but not across inverters.
                    indexStrangQueueWR = 0
                    For Each klemme As [Interface].Strangverschaltung.Anschlussklemme.IData In wr.Anschlussklemmen.Anschlussklemmen

                        ' Terminals that are Nothing, or that have no strings or no modules per
                        ' string, add no records and leave every counter unchanged.
                        If Not klemme Is Nothing AndAlso klemme.AnzahlStrings > 0 AndAlso klemme.AnzahlModuleProString > 0 Then
                            neueVerschaltungHinzugefuegt = False
                            ' Each string of the terminal becomes its own record with the same
                            ' module count. The colour is taken at index - 1 because index is
                            ' 1-based.
                            For stringIndex As Integer = 1 To klemme.AnzahlStrings
                                index += 1
                                strangverschaltungDetail = New stangVerschaltungKombinationsDetailObjekt
                                strangverschaltungDetail.anzahlModule = klemme.AnzahlModuleProString
                                strangverschaltungDetail.stangFarbe = farbBenutzt(index - 1)
                                strangverschaltungDetail.StrangFortlaufend = index
                                strangverschaltungDetail.strangWr = indexStrangQueueWR
                                strangverschaltungDetail.wechselRichter = wr.Wechselrichter
                                strangverschaltungDetail.wrNummer = aktuellerWRNummer
                                ' Creates the group list the first time a wiring index appears.
                                ' Later strings with the same index are appended in visiting
                                ' order.
                                If Not strangverschaltungKOmbinationsDetails.ContainsKey(klemme.InterneVerschaltungsIndex) Then
                                    strangverschaltungKOmbinationsDetails.Add(klemme.InterneVerschaltungsIndex, New List(Of stangVerschaltungKombinationsDetailObjekt))
                                End If
                                strangverschaltungKOmbinationsDetails(klemme.InterneVerschaltungsIndex).Add(strangverschaltungDetail)
                                indexStrangQueueWR += 1
                            Next
                        End If
                    Next
                    ' Advances for every inverter, even one whose terminals were all skipped, so
                    ' wrNummer stays tied to the inverter's position in the list.
                    aktuellerWRNummer += 1
                Next
            End If
        End If
        Return strangverschaltungKOmbinationsDetails
    End Function

    ''' <summary>
    ''' Wires the strings of one group in list order, walking the modules of one orientation in the
    ''' given direction. modul is not reset between strings, so each new string continues from the
    ''' last module of the previous one. Only the very first call, or a call after a walker returned
    ''' Nothing, starts again from a corner. The loop stops early once every module in the list
    ''' reports IstStrangverschaltet.
    ''' </summary>
    Public Shared Sub strangVerschaltungSchreibeKombination(ByVal p_strangVerschaltungKombinationsDetails As List(Of stangVerschaltungKombinationsDetailObjekt), ByVal p_Richtung As Richtung, ByVal p_ModuleGleicherAusrichtung As IList(Of PVModul), ByVal p_PVModulLaenge_mm As Single, ByVal p_PVModulBreite_mm As Single)
        Dim modul As PVModul = Nothing
        Dim neuerStrang As Boolean
        ' Guards against marking the same module twice in this call. The check uses modul.ID, so
        ' modules must have distinct IDs.
        Dim bereitsVerwendeteComponentIDs As New List(Of Integer)
        For Each strangverschaltungKombinationsDetail As stangVerschaltungKombinationsDetailObjekt In p_strangVerschaltungKombinationsDetails
            ' True only for the first walker call of each string. It is passed to the walkers so
            ' that rightward and downward steps can take a string change into account.
            neuerStrang = True
            ' Position of the module inside its string, starting at 0. It grows only when a module
            ' is actually marked.
            Dim strangindex As Integer = 0
            'für jedes Modul in dem Strang
            For modulIndex As Integer = 1 To strangverschaltungKombinationsDetail.anzahlModule
                ' Once every module is wired, the walkers have no module left to go on to.
                If p_ModuleGleicherAusrichtung.All(Function(m) m.IstStrangverschaltet) Then Exit Sub
                ' Maps the direction to a walker: UNTEN starts at the bottom left, OBEN at the top
                ' left, RECHTS at the bottom right, and LINKS is handled by a walker that moves
                ' right from the bottom left.
                Select Case p_Richtung
                    Case Richtung.UNTEN
                        modul = getNextModulFuerStrangVonLinksUntenNachOben(modul, neuerStrang, p_PVModulLaenge_mm, p_PVModulBreite_mm, p_ModuleGleicherAusrichtung)
                    Case Richtung.OBEN
                        modul = getNextModulFuerStrangVonLinksObenNachUnten(modul, neuerStrang, p_PVModulLaenge_mm, p_PVModulBreite_mm, p_ModuleGleicherAusrichtung)
                    Case Richtung.RECHTS
                        modul = getNextModulFuerStrangVonRechtsUntenNachLinks(modul, neuerStrang, p_PVModulLaenge_mm, p_PVModulBreite_mm, p_ModuleGleicherAusrichtung)
                    Case Richtung.LINKS
                        modul = getNextModulFuerStrangVonLinksUntenNachRechts(modul, neuerStrang, p_PVModulLaenge_mm, p_PVModulBreite_mm, p_ModuleGleicherAusrichtung)
                End Select
                neuerStrang = False
                ' When the walker returns Nothing or an already used module, this modulIndex is
                ' used up without marking anything, so the string ends up with fewer modules than
                ' anzahlModule. If modul became Nothing, the next call restarts from the corner.
                If Not modul Is Nothing AndAlso bereitsVerwendeteComponentIDs.IndexOf(modul.ID) < 0 Then
                    bereitsVerwendeteComponentIDs.Add(modul.ID)
                    ' Hands the colour over as an ARGB integer, together with the running string
                    ' number, the inverter, the string index within the inverter, the inverter
                    ' number, the position in the string and the direction.
                    modul.setStrangverschaltung(strangverschaltungKombinationsDetail.stangFarbe.ToArgb(), strangverschaltungKombinationsDetail.StrangFortlaufend, strangverschaltungKombinationsDetail.wechselRichter, strangverschaltungKombinationsDetail.strangWr, strangverschaltungKombinationsDetail.wrNummer, strangindex, p_Richtung)
                    strangindex += 1
                End If
            Next
        Next
    End Sub

#Region "Private Methoden"

    ''' <summary>
    ''' Picks the module that follows p_Modul, or the bottom-left start module when p_Modul is
    ''' Nothing. It finds the nearest unwired module above, below and to the right, plus the next
    ''' unwired non-blind module. A candidate counts as adjacent if the gap to it is below 5 cm,
    ''' checked in the order above, below, right, next. Only when no candidate exists at all does it
    ''' fall back to comparing the corner-to-corner distances.
    ''' </summary>
    Private Shared Function getNextModulFuerStrangVonLinksUntenNachOben(ByVal p_Modul As Object, ByVal p_NeuerStrang As Boolean, ByVal p_PVModul_Laenge_mm As Single, ByVal p_PVModul_Breite_mm As Single, ByVal p_ModuleGleicherAusrichtung As List(Of PVModul)) As PVModul
        Debug.Print(p_ModuleGleicherAusrichtung.Count)
        Dim modulPos As New PointF
        Dim modulUnterhalbDasNochNcihtImStrangIst As PVModul = Nothing
        Dim modulOberhalbDasNochNichtImStangIst As PVModul = Nothing
        Dim modulRechtsDanenAberNochNichtImStrangIst As PVModul = Nothing
        Dim nächstesModulDasNochNichtImStrangIst As PVModul = Nothing
        Dim abstandUnterhalb As Single = -1
        Dim abstandOberhalb As Single = -1
        Dim abstandRechts As Single = -1
        Dim abstandAnderesModul As Single = -1
        Dim sicherheitsabstand As Single
        Dim modulHorizontalKleinerMaxX As Single = -1
        Dim modulHorizontalKleinerMaxY As Single = -1
        Dim modulHorizontalKleinerMinY As Single = -1
        Dim modulHorizontalKleinerMinX As Single = -1
        ' The tolerance is in metres, like the module dimensions converted below and the corner
        ' coordinates ending in _m.
        sicherheitsabstand = 0.05
        Dim hochkant As Boolean = True
        Dim neuerStrang As Boolean = True
        Dim modul_Laenge_m As Single = p_PVModul_Laenge_mm / 1000
        Dim modul_Breite_m As Single = p_PVModul_Breite_mm / 1000
        ' A missing previous module means a fresh start, so the walk begins at the bottom-left
        ' module that is not a blind module.
        If p_Modul Is Nothing Then
            Return getErstesModulVonLinksUntenKeinBlindmodul(p_ModuleGleicherAusrichtung)
        End If

        'maximalen Y-Punkt der aktuell größten Reihe ermitteln - nur Module diese Ausrichtung berücksichtigen
        Dim maxYPos As Single = Single.MinValue
        ' maxYPos is the highest lower-left Y among unwired modules. If all are wired it stays
        ' Single.MinValue. It limits which module counts as the right neighbour and is passed to
        ' the final helper.
        For Each m As PVModul In p_ModuleGleicherAusrichtung
            If m.getLinkeUntereEckeBezogenAufUntenLinks_m.Y > maxYPos AndAlso Not m.IstStrangverschaltet Then
                maxYPos = m.getLinkeUntereEckeBezogenAufUntenLinks_m.Y
            End If
        Next

        modulPos = New PointF
        Dim modulOrigin As PVModul = CType(p_Modul, PVModul)
        If Not modulOrigin Is Nothing Then
            modulPos = New PointF(modulOrigin.getLinkeUntereEckeBezogenAufUntenLinks_m.X, modulOrigin.getLinkeUntereEckeBezogenAufUntenLinks_m.Y)
        End If

        'Nun das Modul unterhalb auslesen
        modulUnterhalbDasNochNcihtImStrangIst = getModulUnterhalbDasNochNichImStrangIst(modulPos, p_ModuleGleicherAusrichtung)
        ' Each lookup starts from the previous module's lower-left corner and only returns modules
        ' that are not yet in a string.
        modulOberhalbDasNochNichtImStangIst = getModulOberhalbsNochNichImStrangIst(modulPos, p_ModuleGleicherAusrichtung)
        modulRechtsDanenAberNochNichtImStrangIst = getModulRechtsDanebenMitMaxYPosDasNichtImStrangIst(modulPos, maxYPos, p_ModuleGleicherAusrichtung)
        nächstesModulDasNochNichtImStrangIst = getNaechstesNichtBlindmodulDasInKeinemStrangIst(p_Modul, p_ModuleGleicherAusrichtung)

        ' A missing candidate gets Single.MaxValue, so it loses every <= comparison against a real
        ' distance in the fallback below.
        If modulUnterhalbDasNochNcihtImStrangIst Is Nothing Then
            abstandUnterhalb = Single.MaxValue
        Else
            abstandUnterhalb = berechenAbstandZwischenZweiPunkten(modulPos, modulUnterhalbDasNochNcihtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m)
        End If

        If modulOberhalbDasNochNichtImStangIst Is Nothing Then
            abstandOberhalb = Single.MaxValue
        Else
            abstandOberhalb = berechenAbstandZwischenZweiPunkten(modulPos, modulOberhalbDasNochNichtImStangIst.getLinkeUntereEckeBezogenAufUntenLinks_m)
        End If
        If modulRechtsDanenAberNochNichtImStrangIst Is Nothing Then
            abstandRechts = Single.MaxValue
        Else
            abstandRechts = berechenAbstandZwischenZweiPunkten(modulPos, modulRechtsDanenAberNochNichtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m)
        End If
        If nächstesModulDasNochNichtImStrangIst Is Nothing Then
            abstandAnderesModul = Single.MaxValue
        Else
            abstandAnderesModul = berechenAbstandZwischenZweiPunkten(modulPos, nächstesModulDasNochNichtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m)
        End If

        ' The gaps are edge-to-edge distances. A landscape module is Breite high and Laenge wide,
        ' while a portrait module swaps the two. Example, portrait with Laenge 1.7 m: current Y
        ' 1.72 and the module below at Y 0 give 1.72 - 1.7 = 0.02, so the module below counts as
        ' adjacent.
        If Not CType(p_Modul, PVModul).Hochkant Then
            'Moduldimension berücksichtigen
            If Not modulUnterhalbDasNochNcihtImStrangIst Is Nothing Then
                modulHorizontalKleinerMinY = modulPos.Y - (modulUnterhalbDasNochNcihtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.Y + modul_Breite_m)
            End If
            If Not modulOberhalbDasNochNichtImStangIst Is Nothing Then
                modulHorizontalKleinerMaxY = modulOberhalbDasNochNichtImStangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.Y - (modulPos.Y + modul_Breite_m)
            End If
            If Not modulRechtsDanenAberNochNichtImStrangIst Is Nothing Then
                modulHorizontalKleinerMaxX = modulRechtsDanenAberNochNichtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.X - (modulPos.X + modul_Laenge_m)
            End If
        Else
            If Not modulUnterhalbDasNochNcihtImStrangIst Is Nothing Then
                modulHorizontalKleinerMinY = modulPos.Y - (modulUnterhalbDasNochNcihtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.Y + modul_Laenge_m)
            End If
            If Not modulOberhalbDasNochNichtImStangIst Is Nothing Then
                modulHorizontalKleinerMaxY = modulOberhalbDasNochNichtImStangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.Y - (modulPos.Y + modul_Laenge_m)
            End If
            If Not modulRechtsDanenAberNochNichtImStrangIst Is Nothing Then
                modulHorizontalKleinerMaxX = modulRechtsDanenAberNochNichtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.X - (modulPos.X + modul_Breite_m)
            End If
        End If

        Dim kleinsterAbstandModul As PVModul = Nothing
        ' The chain prefers above, then below, then right. A right neighbour is not used directly
        ' but goes through getNextModulRechtsInAbhaengigkeitVonLage, which gets the previous
        ' module's running string number and the string-start flag.
        If Not modulOberhalbDasNochNichtImStangIst Is Nothing AndAlso modulHorizontalKleinerMaxY < sicherheitsabstand Then
            kleinsterAbstandModul = modulOberhalbDasNochNichtImStangIst
        ElseIf Not modulUnterhalbDasNochNcihtImStrangIst Is Nothing AndAlso modulHorizontalKleinerMinY < sicherheitsabstand Then
            kleinsterAbstandModul = modulUnterhalbDasNochNcihtImStrangIst
        ElseIf Not modulRechtsDanenAberNochNichtImStrangIst Is Nothing AndAlso modulHorizontalKleinerMaxX < sicherheitsabstand Then
            kleinsterAbstandModul = getNextModulRechtsInAbhaengigkeitVonLage(modulRechtsDanenAberNochNichtImStrangIst, CType(p_Modul, PVModul).StrangNummerFortlaufend, p_NeuerStrang, p_ModuleGleicherAusrichtung)
        ElseIf Not nächstesModulDasNochNichtImStrangIst Is Nothing Then
            kleinsterAbstandModul = nächstesModulDasNochNichtImStrangIst
        End If
        'Horizontale Inaktivität ansprechen
        If kleinsterAbstandModul Is Nothing Then
            ' Distances are rounded to two decimals, so differences under about a centimetre count
            ' as ties. Below and right may also win if they are within the next-module distance
            ' plus 0.6 module lengths. Here that distance is Single.MaxValue, so the bound is far
            ' above any real distance. If every candidate is missing, the result stays Nothing.
            If Math.Round(abstandUnterhalb, 2) <= Math.Round(abstandOberhalb, 2) AndAlso Math.Round(abstandUnterhalb, 2) <= Math.Round(abstandRechts, 2) AndAlso Math.Round(abstandUnterhalb, 2) <= Math.Round((abstandAnderesModul + 0.6 * modul_Laenge_m), 2) Then
                kleinsterAbstandModul = modulUnterhalbDasNochNcihtImStrangIst
            ElseIf Math.Round(abstandOberhalb, 2) <= Math.Round(abstandUnterhalb, 2) AndAlso Math.Round(abstandOberhalb, 2) <= Math.Round(abstandRechts, 2) Then
                kleinsterAbstandModul = modulOberhalbDasNochNichtImStangIst
                'ACHTUNG neuer rechter Stang
            ElseIf Math.Round(abstandRechts, 2) <= Math.Round(abstandOberhalb, 2) AndAlso Math.Round(abstandRechts, 2) <= Math.Round(abstandUnterhalb, 2) AndAlso Math.Round(abstandRechts, 2) <= Math.Round((abstandAnderesModul + 0.6 * modul_Laenge_m), 2) Then
                kleinsterAbstandModul = getNextModulRechtsInAbhaengigkeitVonLage(modulRechtsDanenAberNochNichtImStrangIst, CType(p_Modul, PVModul).StrangNummerFortlaufend, p_NeuerStrang, p_ModuleGleicherAusrichtung)
            ElseIf Math.Round(abstandAnderesModul, 2) <= Math.Round(abstandOberhalb, 2) AndAlso Math.Round(abstandAnderesModul, 2) <= Math.Round(abstandUnterhalb, 2) AndAlso Math.Round(abstandAnderesModul, 2) <= Math.Round(abstandRechts, 2) Then
                kleinsterAbstandModul = nächstesModulDasNochNichtImStrangIst
            End If
        End If
        ' Runs after the choice and receives the chosen module, the string-start flag, the
        ' previous module and maxYPos.
        getNextModulWennWeiterLinksHorizontal(kleinsterAbstandModul, p_NeuerStrang, p_Modul, maxYPos, p_ModuleGleicherAusrichtung)


        ' Nothing here makes the caller skip this step, and the next call then restarts from the
        ' corner.
        Return kleinsterAbstandModul
    End Function

    ''' <summary>
    ''' Apart from its start module, the top-left one that is not a blind module, this walker
    ''' follows the same steps as the bottom-left walker above. It uses the same 5 cm gap test, the
    ''' same priority of above, below, right and next, and the same rounded fallback with the 0.6
    ''' module-length allowance.
    ''' </summary>
    Private Shared Function getNextModulFuerStrangVonLinksObenNachUnten(ByVal p_Modul As Object, ByVal p_NeuerStrang As Boolean, ByVal PVModul_Laenge_mm As Single, ByVal PVModul_Breite_mm As Single, ByVal p_Module As List(Of PVModul)) As PVModul
        Dim modulPos As New PointF
        Dim modulUnterhalbDasNochNcihtImStrangIst As PVModul = Nothing
        Dim modulOberhalbDasNochNichtImStangIst As PVModul = Nothing
        Dim modulRechtsDanenAberNochNichtImStrangIst As PVModul = Nothing
        Dim nächstesModulDasNochNichtImStrangIst As PVModul = Nothing
        Dim abstandUnterhalb As Single = -1
        Dim abstandOberhalb As Single = -1
        Dim abstandRechts As Single = -1
        Dim abstandAnderesModul As Single = -1
        Dim sicherheitsabstand As Single
        Dim modulHorizontalKleinerMaxX As Single = -1
        Dim modulHorizontalKleinerMaxY As Single = -1
        Dim modulHorizontalKleinerMinY As Single = -1
        Dim modulHorizontalKleinerMinX As Single = -1
        sicherheitsabstand = 0.05
        Dim hochkant As Boolean = True
        Dim neuerStrang As Boolean = True
        Dim modul_Laenge_m As Single = PVModul_Laenge_mm / 1000
        Dim modul_Breite_m As Single = PVModul_Breite_mm / 1000
        If p_Modul Is Nothing Then
            Return getErstesModulVonLinksObenKeinBlindmodul(p_Module)
        End If

        'maximalen Y-Punkt der aktuell größten Reihe ermitteln - nur Module diese Ausrichtung berücksichtigen
        Dim maxYPos As Single = Single.MinValue
        ' Same maxYPos rule as above: the highest lower-left Y of the unwired modules, or
        ' Single.MinValue when all are wired.
        For Each m As PVModul In p_Module
            If m.getLinkeUntereEckeBezogenAufUntenLinks_m.Y > maxYPos AndAlso Not m.IstStrangverschaltet Then
                maxYPos = m.getLinkeUntereEckeBezogenAufUntenLinks_m.Y
            End If
        Next

        modulPos = New PointF
        Dim modulOrigin As PVModul = CType(p_Modul, PVModul)
        If Not modulOrigin Is Nothing Then
            modulPos = New PointF(modulOrigin.getLinkeUntereEckeBezogenAufUntenLinks_m.X, modulOrigin.getLinkeUntereEckeBezogenAufUntenLinks_m.Y)
        End If

        'Nun das Modul unterhalb auslesen
        modulUnterhalbDasNochNcihtImStrangIst = getModulUnterhalbDasNochNichImStrangIst(modulPos, p_Module)
        modulOberhalbDasNochNichtImStangIst = getModulOberhalbsNochNichImStrangIst(modulPos, p_Module)
        modulRechtsDanenAberNochNichtImStrangIst = getModulRechtsDanebenMitMaxYPosDasNichtImStrangIst(modulPos, maxYPos, p_Module)
        nächstesModulDasNochNichtImStrangIst = getNaechstesNichtBlindmodulDasInKeinemStrangIst(p_Modul, p_Module)

        If modulUnterhalbDasNochNcihtImStrangIst Is Nothing Then
            abstandUnterhalb = Single.MaxValue
        Else
            abstandUnterhalb = berechenAbstandZwischenZweiPunkten(modulPos, modulUnterhalbDasNochNcihtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m)
        End If

        If modulOberhalbDasNochNichtImStangIst Is Nothing Then
            abstandOberhalb = Single.MaxValue
        Else
            abstandOberhalb = berechenAbstandZwischenZweiPunkten(modulPos, modulOberhalbDasNochNichtImStangIst.getLinkeUntereEckeBezogenAufUntenLinks_m)
        End If
        If modulRechtsDanenAberNochNichtImStrangIst Is Nothing Then
            abstandRechts = Single.MaxValue
        Else
            abstandRechts = berechenAbstandZwischenZweiPunkten(modulPos, modulRechtsDanenAberNochNichtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m)
        End If
        If nächstesModulDasNochNichtImStrangIst Is Nothing Then
            abstandAnderesModul = Single.MaxValue
        Else
            abstandAnderesModul = berechenAbstandZwischenZweiPunkten(modulPos, nächstesModulDasNochNichtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m)
        End If

        ' As above, landscape uses Breite for the vertical gaps and Laenge for the horizontal gap,
        ' and portrait swaps them.
        If Not CType(p_Modul, PVModul).Hochkant Then
            'Moduldimension berücksichtigen
            If Not modulUnterhalbDasNochNcihtImStrangIst Is Nothing Then
                modulHorizontalKleinerMinY = modulPos.Y - (modulUnterhalbDasNochNcihtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.Y + modul_Breite_m)
            End If
            If Not modulOberhalbDasNochNichtImStangIst Is Nothing Then
                modulHorizontalKleinerMaxY = modulOberhalbDasNochNichtImStangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.Y - (modulPos.Y + modul_Breite_m)
            End If
            If Not modulRechtsDanenAberNochNichtImStrangIst Is Nothing Then
                modulHorizontalKleinerMaxX = modulRechtsDanenAberNochNichtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.X - (modulPos.X + modul_Laenge_m)
            End If
        Else
            If Not modulUnterhalbDasNochNcihtImStrangIst Is Nothing Then
                modulHorizontalKleinerMinY = modulPos.Y - (modulUnterhalbDasNochNcihtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.Y + modul_Laenge_m)
            End If
            If Not modulOberhalbDasNochNichtImStangIst Is Nothing Then
                modulHorizontalKleinerMaxY = modulOberhalbDasNochNichtImStangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.Y - (modulPos.Y + modul_Laenge_m)
            End If
            If Not modulRechtsDanenAberNochNichtImStrangIst Is Nothing Then
                modulHorizontalKleinerMaxX = modulRechtsDanenAberNochNichtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.X - (modulPos.X + modul_Breite_m)
            End If
        End If

        Dim kleinsterAbstandModul As PVModul = Nothing
        ' Above wins first even in this walker, which starts at the top. The order of these
        ' branches decides the walking pattern, so reordering them changes which module a string
        ' takes next.
        If Not modulOberhalbDasNochNichtImStangIst Is Nothing AndAlso modulHorizontalKleinerMaxY < sicherheitsabstand Then
            kleinsterAbstandModul = modulOberhalbDasNochNichtImStangIst
        ElseIf Not modulUnterhalbDasNochNcihtImStrangIst Is Nothing AndAlso modulHorizontalKleinerMinY < sicherheitsabstand Then
            kleinsterAbstandModul = modulUnterhalbDasNochNcihtImStrangIst
        ElseIf Not modulRechtsDanenAberNochNichtImStrangIst Is Nothing AndAlso modulHorizontalKleinerMaxX < sicherheitsabstand Then
            kleinsterAbstandModul = getNextModulRechtsInAbhaengigkeitVonLage(modulRechtsDanenAberNochNichtImStrangIst, CType(p_Modul, PVModul).StrangNummerFortlaufend, p_NeuerStrang, p_Module)
        ElseIf Not nächstesModulDasNochNichtImStrangIst Is Nothing Then
            kleinsterAbstandModul = nächstesModulDasNochNichtImStrangIst
        End If
        'Horizontale Inaktivität ansprechen
        If kleinsterAbstandModul Is Nothing Then
            If Math.Round(abstandUnterhalb, 2) <= Math.Round(abstandOberhalb, 2) AndAlso Math.Round(abstandUnterhalb, 2) <= Math.Round(abstandRechts, 2) AndAlso Math.Round(abstandUnterhalb, 2) <= Math.Round((abstandAnderesModul + 0.6 * modul_Laenge_m), 2) Then
                kleinsterAbstandModul = modulUnterhalbDasNochNcihtImStrangIst
            ElseIf Math.Round(abstandOberhalb, 2) <= Math.Round(abstandUnterhalb, 2) AndAlso Math.Round(abstandOberhalb, 2) <= Math.Round(abstandRechts, 2) Then
                kleinsterAbstandModul = modulOberhalbDasNochNichtImStangIst
                'ACHTUNG neuer rechter Stang
            ElseIf Math.Round(abstandRechts, 2) <= Math.Round(abstandOberhalb, 2) AndAlso Math.Round(abstandRechts, 2) <= Math.Round(abstandUnterhalb, 2) AndAlso Math.Round(abstandRechts, 2) <= Math.Round((abstandAnderesModul + 0.6 * modul_Laenge_m), 2) Then
                kleinsterAbstandModul = getNextModulRechtsInAbhaengigkeitVonLage(modulRechtsDanenAberNochNichtImStrangIst, CType(p_Modul, PVModul).StrangNummerFortlaufend, p_NeuerStrang, p_Module)
            ElseIf Math.Round(abstandAnderesModul, 2) <= Math.Round(abstandOberhalb, 2) AndAlso Math.Round(abstandAnderesModul, 2) <= Math.Round(abstandUnterhalb, 2) AndAlso Math.Round(abstandAnderesModul, 2) <= Math.Round(abstandRechts, 2) Then
                kleinsterAbstandModul = nächstesModulDasNochNichtImStrangIst
            End If
        End If
        ' Gets the same arguments as in the bottom-left walker, including this walker's module
        ' list.
        getNextModulWennWeiterLinksHorizontal(kleinsterAbstandModul, p_NeuerStrang, p_Modul, maxYPos, p_Module)


        Return kleinsterAbstandModul
    End Function

    ''' <summary>
    ''' Picks the module that follows p_Modul, starting at the bottom-right module that is not a
    ''' blind module when p_Modul is Nothing. It looks at the unwired neighbours left, right, below
    ''' and above, plus the next non-blind module. It prefers an adjacent module above, then to the
    ''' right, then below, then the next module. The closing step is the vertical helper instead of
    ''' the horizontal one.
    ''' </summary>
    Private Shared Function getNextModulFuerStrangVonRechtsUntenNachLinks(ByVal p_Modul As Object, ByVal p_NeuerStrang As Boolean, ByVal p_PVModul_Laenge_mm As Single, ByVal p_PVModul_Breite_mm As Single, ByVal p_Module As List(Of PVModul)) As PVModul

        Dim modulPos As New PointF

        Dim modulLinksDanenAberNochNichtImStrangIst As PVModul = Nothing
        Dim modulRechtsDanenAberNochNichtImStrangIst As PVModul = Nothing
        Dim nächstesModulDasNochNichtImStrangIst As PVModul = Nothing
        Dim modulUnterhalbDasNochNcihtImStrangIst As PVModul = Nothing
        Dim modulOberhalbDasNochNichtImStangIst As PVModul = Nothing
        Dim abstandRechts As Single = -1
        Dim abstandLinks As Single = -1
        Dim abstandAnderesModul As Single = -1
        Dim abstandUnterhalb As Single = -1
        Dim abstandOberhalb As Single = -1


        Dim VerticalKleinerMinY As Single = -1
        Dim VerticalKleinerMaxY As Single = -1

        Dim modulHorizontalKleinerMaxX As Single = -1
        Dim modulHorizontalKleinerMaxY As Single = -1
        Dim modulHorizontalKleinerMinY As Single = -1
        Dim modulHorizontalKleinerMinX As Single = -1

        Dim sicherheitsabstand As Single
        sicherheitsabstand = 0.05
        Dim hochkant As Boolean = True
        Dim neuerStrang As Boolean = True

        If p_Modul Is Nothing Then
            Return getErstesModulVonRechtsUntenKeinBlindmodul(p_Module)
        End If
        'maximalen Y-Punkt der aktuell größten Reihe ermitteln
        Dim maxYPos As Single = Single.MinValue
        ' The highest lower-left Y among unwired modules. It is used for both the left and the
        ' right neighbour lookup.
        For Each m As PVModul In p_Module
            If m.getLinkeUntereEckeBezogenAufUntenLinks_m.Y > maxYPos AndAlso Not m.IstStrangverschaltet Then
                maxYPos = m.getLinkeUntereEckeBezogenAufUntenLinks_m.Y
            End If
        Next

        modulPos = New PointF
        Dim modulOrigin As PVModul = CType(p_Modul, PVModul)
        If Not modulOrigin Is Nothing Then
            modulPos = New PointF(modulOrigin.getLinkeUntereEckeBezogenAufUntenLinks_m.X, modulOrigin.getLinkeUntereEckeBezogenAufUntenLinks_m.Y)
        End If

        'Nun die benachbarten Module auslesen
        modulLinksDanenAberNochNichtImStrangIst = getModulLinksDanebenMitMaxYPosDasNichtVerschlatenIst(modulPos, maxYPos, p_Module)
        modulRechtsDanenAberNochNichtImStrangIst = getModulRechtsDanebenMitMaxYPosDasNichtImStrangIst(modulPos, maxYPos, p_Module)
        nächstesModulDasNochNichtImStrangIst = getNaechstesNichtBlindmodulDasInKeinemStrangIst(p_Modul, p_Module)
        modulUnterhalbDasNochNcihtImStrangIst = getModulUnterhalbDasNochNichImStrangIst(modulPos, p_Module)
        modulOberhalbDasNochNichtImStangIst = getModulOberhalbsNochNichImStrangIst(modulPos, p_Module)


        If modulRechtsDanenAberNochNichtImStrangIst Is Nothing Then
            abstandRechts = Single.MaxValue
        Else
            abstandRechts = berechenAbstandZwischenZweiPunkten(modulPos, modulRechtsDanenAberNochNichtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m)
        End If
        If modulRechtsDanenAberNochNichtImStrangIst Is Nothing Then
            abstandRechts = Single.MaxValue
        Else
            abstandRechts = berechenAbstandZwischenZweiPunkten(modulPos, modulRechtsDanenAberNochNichtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m)
        End If
        If modulLinksDanenAberNochNichtImStrangIst Is Nothing Then
            abstandLinks = Single.MaxValue
        Else
            abstandLinks = berechenAbstandZwischenZweiPunkten(modulPos, modulLinksDanenAberNochNichtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m)
        End If
        If nächstesModulDasNochNichtImStrangIst Is Nothing Then
            abstandAnderesModul = Single.MaxValue
        Else
            abstandAnderesModul = berechenAbstandZwischenZweiPunkten(modulPos, nächstesModulDasNochNichtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m)
        End If

        If modulUnterhalbDasNochNcihtImStrangIst Is Nothing Then
            abstandUnterhalb = Single.MaxValue
        Else
            abstandUnterhalb = berechenAbstandZwischenZweiPunkten(modulPos, modulUnterhalbDasNochNcihtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m)
        End If
        If modulOberhalbDasNochNichtImStangIst Is Nothing Then
            abstandOberhalb = Single.MaxValue
        Else
            abstandOberhalb = berechenAbstandZwischenZweiPunkten(modulPos, modulOberhalbDasNochNichtImStangIst.getLinkeUntereEckeBezogenAufUntenLinks_m)
        End If




        Dim modul_Laenge_m As Single = p_PVModul_Laenge_mm / 1000
        Dim modul_Breite_m As Single = p_PVModul_Breite_mm / 1000
        ' Gaps use the same landscape and portrait swap of Breite and Laenge as the other walkers.
        ' VerticalKleinerMinY is the one that decides whether the module below counts as adjacent.
        If Not CType(p_Modul, PVModul).Hochkant Then
            'Moduldimension berücksichtigen
            If Not modulUnterhalbDasNochNcihtImStrangIst Is Nothing Then
                VerticalKleinerMaxY = modulPos.Y - (modulUnterhalbDasNochNcihtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.Y + modul_Breite_m)
            End If
            If Not modulUnterhalbDasNochNcihtImStrangIst Is Nothing Then
                ' Measures from the current lower edge moved down by one module height. Example,
                ' landscape with Breite 1.0 m: current module at Y 1.02 and the module below at Y 0
                ' give 0.02, which is under the tolerance.
                VerticalKleinerMinY = (modulPos.Y - modul_Breite_m) - modulUnterhalbDasNochNcihtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.Y
            End If
            If Not modulRechtsDanenAberNochNichtImStrangIst Is Nothing Then
                modulHorizontalKleinerMaxX = modulRechtsDanenAberNochNichtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.X - (modulPos.X + modul_Laenge_m)
            End If
            If Not modulOberhalbDasNochNichtImStangIst Is Nothing Then
                modulHorizontalKleinerMaxY = modulOberhalbDasNochNichtImStangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.Y - (modulPos.Y + modul_Breite_m)
            End If
        Else
            If Not modulUnterhalbDasNochNcihtImStrangIst Is Nothing Then
                VerticalKleinerMaxY = modulPos.Y - (modulUnterhalbDasNochNcihtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.Y + modul_Laenge_m)
            End If
            If Not modulUnterhalbDasNochNcihtImStrangIst Is Nothing Then
                ' Portrait example with Laenge 1.7 m: current Y 1.72 and the module below at Y 0
                ' give (1.72 - 1.7) - 0 = 0.02, so it counts as adjacent.
                VerticalKleinerMinY = (modulPos.Y - modul_Laenge_m) - modulUnterhalbDasNochNcihtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.Y
            End If
            If Not modulRechtsDanenAberNochNichtImStrangIst Is Nothing Then
                modulHorizontalKleinerMaxX = modulRechtsDanenAberNochNichtImStrangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.X - (modulPos.X + modul_Breite_m)
            End If
            If Not modulOberhalbDasNochNichtImStangIst Is Nothing Then
                modulHorizontalKleinerMaxY = modulOberhalbDasNochNichtImStangIst.getLinkeUntereEckeBezogenAufUntenLinks_m.Y - (modulPos.Y + modul_Laenge_m)
            End If
        End If


        Dim kleinsterAbstandModul As PVModul = Nothing
        ' Above comes before right here, and an adjacent right neighbour is taken directly. An
        ' adjacent module below is passed through getNextModulUnterhalbInAbhaengigkeitVonLage with
        ' the previous running string number and the string-start flag.
        If Not modulOberhalbDasNochNichtImStangIst Is Nothing AndAlso modulHorizontalKleinerMaxY < sicherheitsabstand Then
            kleinsterAbstandModul = modulOberhalbDasNochNichtImStangIst

        ElseIf Not modulRechtsDanenAberNochNichtImStrangIst Is Nothing AndAlso modulHorizontalKleinerMaxX < sicherheitsabstand Then
            kleinsterAbstandModul = modulRechtsDanenAberNochNichtImStrangIst

        ElseIf Not modulUnterhalbDasNochNcihtImStrangIst Is Nothing AndAlso VerticalKleinerMinY < sicherheitsabstand Then
            kleinsterAbstandModul = getNextModulUnterhalbInAbhaengigkeitVonLage(modulUnterhalbDasNochNcihtImStrangIst, CType(p_Modul, PVModul).StrangNummerFortlaufend, p_NeuerStrang, p_Module)

        ElseIf Not nächstesModulDasNochNichtImStrangIst Is Nothing Then
            kleinsterAbstandModul = nächstesModulDasNochNichtImStrangIst
        End If

        'Horizontale Inaktivität ansprechen
        If kleinsterAbstandModul Is Nothing Then
            ' The fallback compares right, left and below after rounding to two decimals, with
            ' right winning ties. Above takes no part, and there is no 0.6 module-length
            ' allowance. If only the module above exists and is not adjacent, the result stays
            ' Nothing.
            If Math.Round(abstandRechts, 2) <= Math.Round(abstandLinks, 2) AndAlso Math.Round(abstandRechts, 2) <= Math.Round(abstandUnterhalb, 2) Then
                kleinsterAbstandModul = modulRechtsDanenAberNochNichtImStrangIst
            ElseIf Math.Round(abstandLinks, 2) <= Math.Round(abstandRechts, 2) AndAlso Math.Round(abstandLinks, 2) <= Math.Round(abstandUnterhalb, 2) Then
                kleinsterAbstandModul = modulLinksDanenAberNochNichtImStrangIst
            ElseIf Math.Round(abstandAnderesModul, 2) <= Math.Round(abstandUnterhalb, 2) AndAlso Math.Round(abstandAnderesModul, 2) <= Math.Round(abstandRechts, 2) AndAlso Math.Round(abstandAnderesModul, 2) <= Math.Round(abstandLinks, 2) Then
                kleinsterAbstandModul = nächstesModulDasNochNichtImStrangIst
            End If
        End If
        ' Receives the chosen module, the string-start flag, the previous module and maxYPos, like
        ' the horizontal helper in the other walkers.
        getNextModulWennWeiterUntenVertikal(kleinsterAbstandModul, p_NeuerStrang, p_Modul, maxYPos, p_Module)

        ' A Nothing result makes strangVerschaltungSchreibeKombination restart from the
        ' bottom-right corner on its next call.
        Return kleinsterAbstandModul
    End Function

#End Region

End Class
End Namespace
