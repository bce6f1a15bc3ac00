' Chooses, one call at a time, the next PVModul for a string on a roof drawing, walking from the
' lower left. Modules are compared only by their lower left corners in metres. Rows and columns
' match by exact equality of Y or X, and every neighbour search except getModulRechtsDaneben skips
' modules flagged IstStrangverschaltet. getNextModulFuerStrangVonLinksUntenNachRechts gathers the
' nearest free neighbours through the small finder functions and prefers one that touches. The
' InAbhaengigkeitVonLage and WennWeiter helpers may then redirect the choice to the end of a row
' or to a lower module. All methods are Shared and keep no state; nothing here sets
' IstStrangverschaltet or StrangNummerFortlaufend, so each call sees whatever has been marked
' since the previous one.
Imports System
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Xml
Imports System.Collections
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports Galnelio.Sprache.Data

Imports Galnelio.Dachzeichnung.Enumerations
Imports Galnelio.Dachzeichnung.Transform
Imports Galnelio.Dachzeichnung.Render
Imports Galnelio.Dachzeichnung.Data
Imports Galnelio.Dachzeichnung.Objekt

Namespace Data

Partial Public Class Dachzeichnung
    Implements System.Xml.Serialization.IXmlSerializable

#Region "Methoden"
#Region "Module"

#Region "Container"

#End Region

#Region "Suchen eines einzelnen Moduls"
    ''' <summary>
    ''' Sucht das nächste Modul für den Strang von links unten nach rechts
    ''' </summary>
    ''' <param name="p_Modul"></param>
    ''' <param name="p_NeuerStrang"></param>
    ''' <param name="p_PVModul_Laenge_mm"></param>
    ''' <param name="p_PVModul_Breite_mm"></param>
    ''' <param name="p_Module"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function getNextModulFuerStrangVonLinksUntenNachRechts(ByVal p_Modul As Object, _
                                                       ByVal p_NeuerStrang As Boolean, _
                                                       ByVal p_PVModul_Laenge_mm As Single, _
                                                       ByVal p_PVModul_Breite_mm As Single, _
                                                       ByVal p_Module As List(Of PVModul)) As PVModul
        Dim returnModule As PVModul

        Dim SuchPunkt As PointF = New PointF
        Dim ModulRechtsDanebenMitMinXPos As PVModul = Nothing
        Dim ModulLinksDanebenMitMaxXPos As PVModul = Nothing
        Dim ModulblindRechtsDanebenMitMinXPos As PVModul = Nothing
        Dim ModulUnterhalbMitMaxYPos As PVModul = Nothing
        Dim ModulOberhalbMitMinYPos As PVModul = Nothing
        ' Straight-line distances between lower left corners. A missing neighbour gets
        ' Single.MaxValue, so it loses every rounded comparison at the end unless all three
        ' candidates are missing.
        Dim AbstandNaechstesModulRechts As Single = -1
        Dim AbstandNaechstesModulLinks As Single = -1
        Dim AbstandNaechstesModulBlindRechts As Single = -1
        Dim AbstandNaechstesModulUnten As Single = -1
        ' -1 marks a gap that was never computed. Because -1 is below
        ' Abstand_Mindest_zum_naechsten_Modul, a found neighbour whose direct gap stays unset
        ' passes the touching test below. Both branches therefore set the direct gap of every
        ' found neighbour.
        Dim AbstandDirektModulRechts As Single = -1
        Dim AbstandDirektModulLinks As Single = -1
        Dim AbstandNaechstesModulOben As Single = -1
        Dim AbstandDirektModulUnten As Single = -1
        Dim AbstandNaechstesNichtVerschaltetesModul As Single = -1
        ' A gap in metres below this value counts as touching, and an overlap gives a negative gap
        ' that counts too. Example: a right neighbour 0.02 m away touches, one 0.10 m away does
        ' not.
        Dim Abstand_Mindest_zum_naechsten_Modul As Single = 0.05
        Dim Modulblindsuche As Boolean = True
        Dim ModulsucheerlaubtinX = True
        ' With no start module the string begins in the lowest row of all modules, at its leftmost
        ' free module.
        If p_Modul Is Nothing Then
            returnModule = getErstesModulVonLinksUntenKeinBlindmodul(p_Module)
            Return returnModule
        End If

        ' ModulMaxY becomes the highest corner Y among free modules and is handed to the left and
        ' right row searches as their upper bound. It stays Single.MinValue when every module is
        ' wired.
        Dim ModulMaxY As Single = Single.MinValue
        '# Bestimmung vom Modulblind mit max. Y-Pos
        For Each _modul As PVModul In p_Module
            If _modul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y > ModulMaxY AndAlso Not _modul.IstStrangverschaltet Then
                ModulMaxY = _modul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y
            End If
        Next

        Dim LinkeUntereEckeAusgangsModul As PointF = New PointF
        Dim Ausgangsmodulblind As PVModul = DirectCast(p_Modul, PVModul)
        If Ausgangsmodulblind IsNot Nothing Then
            ' From here on, the start module's lower left corner is the reference point for every
            ' search and distance.
            LinkeUntereEckeAusgangsModul = New PointF(Ausgangsmodulblind.getLinkeUntereEckeBezogenAufUntenLinks_m.X,
                                                        Ausgangsmodulblind.getLinkeUntereEckeBezogenAufUntenLinks_m.Y)
        End If

        ' The side searches keep to exactly the same row and take the nearest free module there.
        ' To the right that is the smallest larger X, to the left the largest smaller X.
        ModulRechtsDanebenMitMinXPos = getModulRechtsDanebenMitMaxYPosDasNichtImStrangIst(LinkeUntereEckeAusgangsModul, ModulMaxY, p_Module)
        ModulLinksDanebenMitMaxXPos = getModulLinksDanebenMitMaxYPosDasNichtVerschlatenIst(LinkeUntereEckeAusgangsModul, ModulMaxY, p_Module)
        ' This candidate may lie in any row. It is the free module nearest to the start corner,
        ' leaving out any module sitting exactly on that corner, and it serves when nothing
        ' touches.
        ModulblindRechtsDanebenMitMinXPos = getNaechstesNichtBlindmodulDasInKeinemStrangIst(p_Modul, p_Module)
        ' Below and above look only in exactly the same column and take the nearest free module
        ' there.
        ModulUnterhalbMitMaxYPos = getModulUnterhalbDasNochNichImStrangIst(LinkeUntereEckeAusgangsModul, p_Module)
        ModulOberhalbMitMinYPos = getModulOberhalbsNochNichImStrangIst(LinkeUntereEckeAusgangsModul, p_Module)

        If ModulRechtsDanebenMitMinXPos Is Nothing Then
            AbstandNaechstesModulRechts = Single.MaxValue
        Else
            AbstandNaechstesModulRechts = berechenAbstandZwischenZweiPunkten(LinkeUntereEckeAusgangsModul, ModulRechtsDanebenMitMinXPos.getLinkeUntereEckeBezogenAufUntenLinks_m)
        End If

        If ModulRechtsDanebenMitMinXPos Is Nothing Then
            AbstandNaechstesModulRechts = Single.MaxValue
        Else
            AbstandNaechstesModulRechts = berechenAbstandZwischenZweiPunkten(LinkeUntereEckeAusgangsModul, ModulRechtsDanebenMitMinXPos.getLinkeUntereEckeBezogenAufUntenLinks_m)
        End If
        If ModulLinksDanebenMitMaxXPos Is Nothing Then
            AbstandNaechstesModulLinks = Single.MaxValue
        Else
            AbstandNaechstesModulLinks = berechenAbstandZwischenZweiPunkten(LinkeUntereEckeAusgangsModul, ModulLinksDanebenMitMaxXPos.getLinkeUntereEckeBezogenAufUntenLinks_m)
        End If

        ' The distance of the anywhere candidate is used only in the rounded fallback comparison
        ' further down.
        If ModulblindRechtsDanebenMitMinXPos Is Nothing Then
            AbstandNaechstesModulBlindRechts = Single.MaxValue
        Else
            AbstandNaechstesModulBlindRechts = berechenAbstandZwischenZweiPunkten(LinkeUntereEckeAusgangsModul, ModulblindRechtsDanebenMitMinXPos.getLinkeUntereEckeBezogenAufUntenLinks_m)
        End If
        If ModulUnterhalbMitMaxYPos Is Nothing Then
            AbstandNaechstesModulUnten = Single.MaxValue
        Else
            AbstandNaechstesModulUnten = berechenAbstandZwischenZweiPunkten(LinkeUntereEckeAusgangsModul, ModulUnterhalbMitMaxYPos.getLinkeUntereEckeBezogenAufUntenLinks_m)
        End If
        ' Module dimensions arrive in millimetres and are turned into metres to match the corner
        ' coordinates, so 1650 mm becomes 1.65.
        Dim _L As Single = p_PVModul_Laenge_mm / 1000
        Dim _B As Single = p_PVModul_Breite_mm / 1000
        ' Only the start module's Hochkant flag decides the footprint. When it is False the module
        ' spans _L along X and _B along Y. For the left and lower gaps the neighbour is taken to
        ' have the same footprint, since its far edge is placed _L or _B beyond its corner.
        If DirectCast(p_Modul, PVModul).Hochkant = False Then
            If ModulUnterhalbMitMaxYPos IsNot Nothing Then
                AbstandDirektModulUnten = LinkeUntereEckeAusgangsModul.Y - (ModulUnterhalbMitMaxYPos.getLinkeUntereEckeBezogenAufUntenLinks_m.Y + _B)
            End If
            If ModulLinksDanebenMitMaxXPos IsNot Nothing Then
                AbstandDirektModulLinks = LinkeUntereEckeAusgangsModul.X - _L - ModulLinksDanebenMitMaxXPos.getLinkeUntereEckeBezogenAufUntenLinks_m.X
            End If

            If ModulRechtsDanebenMitMinXPos IsNot Nothing Then
                ' Example, lying module with _L = 1.65: a start at X = 0 and a right neighbour at
                ' X = 1.67 give 1.67 - 1.65 = 0.02. That is under the 0.05 threshold, so the
                ' neighbour touches.
                AbstandDirektModulRechts = ModulRechtsDanebenMitMinXPos.getLinkeUntereEckeBezogenAufUntenLinks_m.X - (LinkeUntereEckeAusgangsModul.X + _L)
            End If
            If ModulOberhalbMitMinYPos IsNot Nothing Then
                ' The upward gap is held in AbstandNaechstesModulOben, which is also the value the
                ' touching test reads for the module above.
                AbstandNaechstesModulOben = ModulOberhalbMitMinYPos.getLinkeUntereEckeBezogenAufUntenLinks_m.Y - (LinkeUntereEckeAusgangsModul.Y + _B)
            End If
        Else
            ' With Hochkant True the axes swap: the module spans _B along X and _L along Y.
            If ModulUnterhalbMitMaxYPos IsNot Nothing Then
                AbstandDirektModulUnten = LinkeUntereEckeAusgangsModul.Y - (ModulUnterhalbMitMaxYPos.getLinkeUntereEckeBezogenAufUntenLinks_m.Y + _L)
            End If
            If ModulLinksDanebenMitMaxXPos IsNot Nothing Then
                AbstandDirektModulLinks = LinkeUntereEckeAusgangsModul.X - _B - ModulLinksDanebenMitMaxXPos.getLinkeUntereEckeBezogenAufUntenLinks_m.X
            End If
            If ModulRechtsDanebenMitMinXPos IsNot Nothing Then
                AbstandDirektModulRechts = ModulRechtsDanebenMitMinXPos.getLinkeUntereEckeBezogenAufUntenLinks_m.X - (LinkeUntereEckeAusgangsModul.X + _B)
            End If
            If ModulOberhalbMitMinYPos IsNot Nothing Then
                AbstandNaechstesModulOben = ModulOberhalbMitMinYPos.getLinkeUntereEckeBezogenAufUntenLinks_m.Y - (LinkeUntereEckeAusgangsModul.Y + _L)
            End If
        End If
        Dim returnModul As PVModul = Nothing
        'direkt anliegende Module
        If ModulRechtsDanebenMitMinXPos IsNot Nothing AndAlso AbstandDirektModulRechts < Abstand_Mindest_zum_naechsten_Modul Then
            returnModul = ModulRechtsDanebenMitMinXPos
        ElseIf ModulLinksDanebenMitMaxXPos IsNot Nothing AndAlso AbstandDirektModulLinks < Abstand_Mindest_zum_naechsten_Modul Then
            returnModul = ModulLinksDanebenMitMaxXPos
        ElseIf ModulUnterhalbMitMaxYPos IsNot Nothing AndAlso AbstandDirektModulUnten < Abstand_Mindest_zum_naechsten_Modul Then
            returnModul = ModulUnterhalbMitMaxYPos
        ElseIf ModulOberhalbMitMinYPos IsNot Nothing AndAlso AbstandNaechstesModulOben < Abstand_Mindest_zum_naechsten_Modul Then
            ' Going up does not simply take the module above. The helper may move to the leftmost
            ' or rightmost free module of that row, depending on the string number and on whether
            ' a new string starts.
            returnModul = getNextModulOberhalbInAbhaengigkeitVonLage(ModulOberhalbMitMinYPos, DirectCast(p_Modul, PVModul).StrangNummerFortlaufend, p_NeuerStrang, p_Module)
        ElseIf ModulblindRechtsDanebenMitMinXPos IsNot Nothing Then
            returnModul = ModulblindRechtsDanebenMitMinXPos
        End If

        ' Distances are rounded to two decimals, centimetres, so near-equal ones tie, and ties
        ' favour right, then left, then the anywhere candidate. When all three are missing, the
        ' first branch assigns the missing right neighbour and the result stays Nothing.
        If returnModul Is Nothing Then
            'if no direct Module available, check which one is closer
            If Math.Round(AbstandNaechstesModulRechts, 2) <= Math.Round(AbstandNaechstesModulLinks, 2) AndAlso Math.Round(AbstandNaechstesModulRechts, 2) <= Math.Round(AbstandNaechstesModulBlindRechts, 2) Then
                '    'rechts
                returnModul = ModulRechtsDanebenMitMinXPos
            ElseIf Math.Round(AbstandNaechstesModulLinks, 2) <= Math.Round(AbstandNaechstesModulRechts, 2) AndAlso Math.Round(AbstandNaechstesModulLinks, 2) <= Math.Round(AbstandNaechstesModulBlindRechts, 2) Then
                returnModul = ModulLinksDanebenMitMaxXPos
            ElseIf Math.Round(AbstandNaechstesModulBlindRechts, 2) <= Math.Round(AbstandNaechstesModulLinks, 2) AndAlso
                                    Math.Round(AbstandNaechstesModulBlindRechts, 2) <= Math.Round(AbstandNaechstesModulRechts, 2) Then
                returnModul = ModulblindRechtsDanebenMitMinXPos
            End If
        End If


        ' The result is passed ByRef so the vertical helper can still replace it: with a lower
        ' free module when a new string starts, otherwise with any free module below the start in
        ' its column.
        getNextModulWennWeiterUntenVertikal(returnModul, p_NeuerStrang, p_Modul, CInt(ModulMaxY), p_Module)
        Return returnModul
    End Function
    ''' <summary>
    ''' Column counterpart of getNextModulOberhalbInAbhaengigkeitVonLage. When p_ModulRechts has
    ''' free modules both above and below it, the string may move to the lowest or highest free
    ''' module of that column instead of to p_ModulRechts itself.
    ''' </summary>
    Private Shared Function getNextModulRechtsInAbhaengigkeitVonLage(ByVal p_ModulRechts As Object, ByVal p_StrangNummerFortlaufend As Integer, ByVal p_NeuerStrang As Boolean, ByVal p_Module As List(Of PVModul)) As PVModul
        Dim LinkeUntereEckeAusgangsModul As PointF = DirectCast(p_ModulRechts, Item).getLinkeUntereEckeBezogenAufUntenLinks_m
        Dim ModulOberhalbMitMinYPos As PVModul = getModulOberhalb(LinkeUntereEckeAusgangsModul, p_Module)
        Dim ModulUnterhalbMitMaxYPos As PVModul = getModulUnterhalb(LinkeUntereEckeAusgangsModul, p_Module)
        ' getModulOberhalb and getModulUnterhalb return only free modules, so the
        ' IstStrangverschaltet tests hold whenever a module is found. The branch therefore needs a
        ' free module on both sides.
        If ModulOberhalbMitMinYPos IsNot Nothing AndAlso ModulOberhalbMitMinYPos.IstStrangverschaltet = False AndAlso
            ModulUnterhalbMitMaxYPos IsNot Nothing AndAlso ModulUnterhalbMitMaxYPos.IstStrangverschaltet = False Then
            Dim ModulMitMinYPos As PVModul = Nothing
            ' MinYPos starts at Single.MaxValue so that the first free module in the column always
            ' becomes the first candidate.
            Dim MinYPos As Single = Single.MaxValue
            Dim LinkeUntereEckePruefmodul As PointF

            ' Finds the lowest free module of the column, with X matching exactly; p_ModulRechts
            ' itself is included if it is free.
            For Each modul As PVModul In p_Module
                LinkeUntereEckePruefmodul = modul.getLinkeUntereEckeBezogenAufUntenLinks_m
                If LinkeUntereEckePruefmodul.Y < MinYPos Then
                    If modul.getLinkeUntereEckeBezogenAufUntenLinks_m.X = LinkeUntereEckeAusgangsModul.X Then
                        If modul.IstStrangverschaltet = False Then
                            MinYPos = modul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y
                            ModulMitMinYPos = modul
                        End If
                    End If
                End If
            Next
            Dim MaxYPos As Single = Single.MinValue
            Dim ModulMitMaxYPos As PVModul = Nothing
            ' Highest free module of the same column, found the same way with MaxYPos starting at
            ' Single.MinValue.
            For Each modul As PVModul In p_Module
                LinkeUntereEckePruefmodul = modul.getLinkeUntereEckeBezogenAufUntenLinks_m
                If LinkeUntereEckePruefmodul.Y > MaxYPos Then
                    If LinkeUntereEckePruefmodul.X = LinkeUntereEckeAusgangsModul.X Then
                        If modul.IstStrangverschaltet = False Then
                            MaxYPos = LinkeUntereEckePruefmodul.Y
                            ModulMitMaxYPos = modul
                        End If
                    End If
                End If
            Next

            ' An end whose free left neighbour carries p_StrangNummerFortlaufend continues the
            ' current string. The lowest end is checked first and wins when both ends match.
            If ModulMitMinYPos IsNot Nothing AndAlso getModulLinksDaneben(ModulMitMinYPos.getLinkeUntereEckeBezogenAufUntenLinks_m, p_Module) IsNot Nothing AndAlso
                getModulLinksDaneben(ModulMitMinYPos.getLinkeUntereEckeBezogenAufUntenLinks_m, p_Module).StrangNummerFortlaufend = p_StrangNummerFortlaufend Then
                getNextModulRechtsInAbhaengigkeitVonLage = ModulMitMinYPos
                Exit Function
            End If
            If ModulMitMaxYPos IsNot Nothing AndAlso getModulLinksDaneben(ModulMitMaxYPos.getLinkeUntereEckeBezogenAufUntenLinks_m, p_Module) IsNot Nothing AndAlso getModulLinksDaneben(ModulMitMaxYPos.getLinkeUntereEckeBezogenAufUntenLinks_m, p_Module).StrangNummerFortlaufend = p_StrangNummerFortlaufend Then
                getNextModulRechtsInAbhaengigkeitVonLage = ModulMitMaxYPos
                Exit Function
            End If

            If p_NeuerStrang Then
                ' For a new string the end nearer in Y is taken. Example: corner Y = 2, lowest end
                ' at 0 and highest at 5 give 2 < 3, so the lowest; equal distances pick the
                ' highest.
                If (LinkeUntereEckeAusgangsModul.Y - MinYPos) < (MaxYPos - LinkeUntereEckeAusgangsModul.Y) Then

                    'Passendes Modul Befindet sich Oberhalb
                    getNextModulRechtsInAbhaengigkeitVonLage = ModulMitMinYPos
                Else
                    'Passendes Modul Befindet sich Unterhalb

                    getNextModulRechtsInAbhaengigkeitVonLage = ModulMitMaxYPos
                End If
                Exit Function
            End If
        End If
        ' Reached when a side has no free module, or when neither end continues the string and no
        ' new string starts.
        getNextModulRechtsInAbhaengigkeitVonLage = DirectCast(p_ModulRechts, PVModul)
    End Function

    Private Shared Function getNextModulOberhalbInAbhaengigkeitVonLage(ByVal p_ModulOberhalb As Object, ByVal p_StrangNummerFortlaufend As Integer, ByVal p_NeuerStrang As Boolean, ByVal p_Module As List(Of PVModul)) As PVModul


        ' Everything below is measured from the corner of the module above, not from the string's
        ' current module.
        Dim LinkeUntereEckeAusgangsModul As PointF = DirectCast(p_ModulOberhalb, Item).getLinkeUntereEckeBezogenAufUntenLinks_m

        ' getModulRechtsDaneben can also return wired modules, hence its explicit
        ' IstStrangverschaltet test. getModulLinksDaneben already returns only free ones.
        If getModulRechtsDaneben(LinkeUntereEckeAusgangsModul, p_Module) IsNot Nothing AndAlso getModulRechtsDaneben(LinkeUntereEckeAusgangsModul, p_Module).IstStrangverschaltet = False AndAlso
            getModulLinksDaneben(LinkeUntereEckeAusgangsModul, p_Module) IsNot Nothing AndAlso getModulLinksDaneben(LinkeUntereEckeAusgangsModul, p_Module).IstStrangverschaltet = False Then

            ' The row must be evenly spaced around the module above: the gap to the right and the
            ' gap to the left may differ by less than 0.1 m. Example: left at X = 1, module at 2
            ' and right at 3 give |1 - 1| = 0 and pass; right at 3.5 gives 0.5 and fails.
            If Math.Abs(getModulRechtsDaneben(LinkeUntereEckeAusgangsModul, p_Module).getLinkeUntereEckeBezogenAufUntenLinks_m.X - DirectCast(p_ModulOberhalb, Item).getLinkeUntereEckeBezogenAufUntenLinks_m.X - (DirectCast(p_ModulOberhalb, Item).getLinkeUntereEckeBezogenAufUntenLinks_m.X - getModulLinksDaneben(LinkeUntereEckeAusgangsModul, p_Module).getLinkeUntereEckeBezogenAufUntenLinks_m.X)) < 0.1 Then

                Dim ModulMitMinXPos As PVModul = Nothing
                Dim MinXPos As Single = Single.MaxValue
                ' Finds the leftmost free module of the row by exact Y equality, counting the
                ' module above itself if it is free.
                For Each pruefmodul As PVModul In p_Module
                    If pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.X < MinXPos Then
                        If pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y = LinkeUntereEckeAusgangsModul.Y Then
                            If pruefmodul.IstStrangverschaltet = False Then
                                MinXPos = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.X
                                ModulMitMinXPos = pruefmodul
                            End If
                        End If
                    End If
                Next

                Dim ModulMitMaxXPos As PVModul = Nothing
                Dim MaxXPos As Single = Single.MinValue

                ' Rightmost free module of the same row, with MaxXPos starting at Single.MinValue
                ' so the first free match always counts.
                For Each pruefmodul As PVModul In p_Module
                    If pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.X > MaxXPos Then
                        If pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y = LinkeUntereEckeAusgangsModul.Y Then
                            If pruefmodul.IstStrangverschaltet = False Then
                                MaxXPos = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.X
                                ModulMitMaxXPos = pruefmodul
                            End If
                        End If
                    End If
                Next

                ' An end whose free module below carries p_StrangNummerFortlaufend continues the
                ' current string. The leftmost end is tested first and wins when both match.
                If ModulMitMinXPos IsNot Nothing AndAlso getModulUnterhalb(ModulMitMinXPos.getLinkeUntereEckeBezogenAufUntenLinks_m, p_Module) IsNot Nothing AndAlso
                    getModulUnterhalb(ModulMitMinXPos.getLinkeUntereEckeBezogenAufUntenLinks_m, p_Module).StrangNummerFortlaufend = p_StrangNummerFortlaufend Then
                    getNextModulOberhalbInAbhaengigkeitVonLage = ModulMitMinXPos
                    Exit Function
                End If
                If ModulMitMaxXPos IsNot Nothing AndAlso getModulUnterhalb(ModulMitMaxXPos.getLinkeUntereEckeBezogenAufUntenLinks_m, p_Module) IsNot Nothing AndAlso
                    getModulUnterhalb(ModulMitMaxXPos.getLinkeUntereEckeBezogenAufUntenLinks_m, p_Module).StrangNummerFortlaufend = p_StrangNummerFortlaufend Then
                    getNextModulOberhalbInAbhaengigkeitVonLage = ModulMitMaxXPos
                    Exit Function
                End If

                If p_NeuerStrang Then
                    ' For a new string the end nearer in X wins. Example: corner X = 3, leftmost
                    ' end at 0 and rightmost at 5 give 3 < 2 as false, so the rightmost; equal
                    ' distances also pick the rightmost.
                    If (LinkeUntereEckeAusgangsModul.X - MinXPos) < (MaxXPos - LinkeUntereEckeAusgangsModul.X) Then
                        'Passendes Modul Befindet sich Links
                        getNextModulOberhalbInAbhaengigkeitVonLage = ModulMitMinXPos
                    Else
                        'Passendes Modul Befindet sich Rechts
                        getNextModulOberhalbInAbhaengigkeitVonLage = ModulMitMaxXPos
                    End If
                    Exit Function
                End If
            End If
        End If
        ' Otherwise the module above itself is returned, as it also is when a side is missing,
        ' wired or unevenly spaced.
        getNextModulOberhalbInAbhaengigkeitVonLage = DirectCast(p_ModulOberhalb, PVModul)

    End Function


    ''' <summary>
    ''' Nearest free module to the left in the same row, matched by exact Y. The first hit seeds the
    ''' result, and later hits replace it only with a larger X. So the largest X left of the point
    ''' wins, and equal X keeps list order. Returns Nothing when no free module lies to the left.
    ''' </summary>
    Private Shared Function getModulLinksDaneben(ByVal p_AusgangsModulPunkt As PointF, ByVal p_Module As List(Of PVModul)) As PVModul
        Dim ModulLinksDaZurueck As PVModul = Nothing
        Dim LinkeUntereEckePruefmodulSngtmp As PointF = New PointF
        Dim sngLinkeUntereEckePruefmodul As PointF = New PointF
        Dim boolersterPruefmodulY As Boolean = True

        For Each pruefmodul As PVModul In p_Module
            sngLinkeUntereEckePruefmodul = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m

            If p_AusgangsModulPunkt.Y = sngLinkeUntereEckePruefmodul.Y Then

                If p_AusgangsModulPunkt.X > sngLinkeUntereEckePruefmodul.X Then


                    If pruefmodul.IstStrangverschaltet = False Then
                        If boolersterPruefmodulY = True Then
                            LinkeUntereEckePruefmodulSngtmp = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m
                            LinkeUntereEckePruefmodulSngtmp = New PointF(LinkeUntereEckePruefmodulSngtmp.X, pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y)
                            ModulLinksDaZurueck = pruefmodul
                            boolersterPruefmodulY = False
                        ElseIf p_AusgangsModulPunkt.Y = sngLinkeUntereEckePruefmodul.Y Then
                            If p_AusgangsModulPunkt.X > sngLinkeUntereEckePruefmodul.X Then
                                If LinkeUntereEckePruefmodulSngtmp.X < pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.X Then
                                    LinkeUntereEckePruefmodulSngtmp = New PointF(pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.X, pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y)
                                    ModulLinksDaZurueck = pruefmodul
                                End If

                            End If
                        End If

                    End If
                End If
            End If
        Next
        getModulLinksDaneben = ModulLinksDaZurueck
    End Function
    ''' <summary>
    ''' Nearest module to the right in the same row. The first hit seeds the result, and later hits
    ''' replace it only with a smaller X. This search does not skip wired modules, so callers test
    ''' IstStrangverschaltet themselves.
    ''' </summary>
    Private Shared Function getModulRechtsDaneben(ByVal p_AusgangsModulPunkt As PointF, ByVal p_Module As List(Of PVModul)) As PVModul
        Dim ModulRechtsDaZurueck As PVModul = Nothing
        Dim LinkeUntereEckePruefmodulSngtmp As PointF = New PointF
        Dim sngLinkeUntereEckePruefmodul As PointF = New PointF
        Dim boolersterPruefmodulY As Boolean = True
        For Each pruefmodul As PVModul In p_Module
            sngLinkeUntereEckePruefmodul = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m

            If p_AusgangsModulPunkt.Y = sngLinkeUntereEckePruefmodul.Y Then
                If p_AusgangsModulPunkt.X < sngLinkeUntereEckePruefmodul.X Then
                    If boolersterPruefmodulY = True Then
                        LinkeUntereEckePruefmodulSngtmp = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m
                        LinkeUntereEckePruefmodulSngtmp = New PointF(LinkeUntereEckePruefmodulSngtmp.X, pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y)
                        ModulRechtsDaZurueck = pruefmodul
                        boolersterPruefmodulY = False
                    ElseIf p_AusgangsModulPunkt.Y = sngLinkeUntereEckePruefmodul.Y Then
                        If p_AusgangsModulPunkt.X < sngLinkeUntereEckePruefmodul.X Then
                            If LinkeUntereEckePruefmodulSngtmp.X > pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.X Then
                                LinkeUntereEckePruefmodulSngtmp.X = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.X
                                LinkeUntereEckePruefmodulSngtmp.Y = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y
                                ModulRechtsDaZurueck = pruefmodul
                            End If
                        End If
                    End If
                End If
            End If
        Next
        Return ModulRechtsDaZurueck
    End Function

    ''' <summary>
    ''' Nearest free module below in the same column, matched by exact X. Among free modules with a
    ''' smaller Y the largest Y wins, and on equal Y the first in list order stays. Returns Nothing
    ''' when there is none.
    ''' </summary>
    Private Shared Function getModulUnterhalb(ByVal p_AusgangsModulPunkt As PointF, ByVal p_Module As List(Of PVModul)) As PVModul
        Dim ModulUnterhalbEckeLinks As PVModul = Nothing
        Dim LinkeUntereEckePruefmodulSngtmp As PointF = New PointF
        Dim sngLinkeUntereEckePruefmodul As PointF = New PointF
        Dim boolersterPruefmodulY As Boolean = True
        For Each pruefmodul As PVModul In p_Module

            sngLinkeUntereEckePruefmodul = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m

            If p_AusgangsModulPunkt.X = sngLinkeUntereEckePruefmodul.X Then

                If p_AusgangsModulPunkt.Y > sngLinkeUntereEckePruefmodul.Y Then

                    If pruefmodul.IstStrangverschaltet = False Then
                        If boolersterPruefmodulY = True Then
                            LinkeUntereEckePruefmodulSngtmp = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m
                            LinkeUntereEckePruefmodulSngtmp = New PointF(LinkeUntereEckePruefmodulSngtmp.X, pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y)
                            ModulUnterhalbEckeLinks = pruefmodul
                            boolersterPruefmodulY = False
                        ElseIf p_AusgangsModulPunkt.X = sngLinkeUntereEckePruefmodul.X Then
                            If p_AusgangsModulPunkt.Y > sngLinkeUntereEckePruefmodul.Y Then

                                If LinkeUntereEckePruefmodulSngtmp.Y < pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y Then
                                    LinkeUntereEckePruefmodulSngtmp = New PointF(pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.X, pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y)
                                    ModulUnterhalbEckeLinks = pruefmodul
                                End If

                            End If
                        End If

                    End If
                End If
            End If
        Next
        Return ModulUnterhalbEckeLinks
    End Function
    ''' <summary>
    ''' Nearest free module above in the same column. Among free modules with a larger Y the
    ''' smallest Y wins, and on ties the first in list order stays.
    ''' </summary>
    Private Shared Function getModulOberhalb(ByVal p_AusgangsModulPunkt As PointF, ByVal p_Module As List(Of PVModul)) As PVModul
        Dim ModulOberhalbEckeLinks As PVModul = Nothing
        Dim LinkeUntereEckePruefmodulSngtmp As PointF = New PointF
        Dim LinkeUntereEckePruefmodulSng As PointF = New PointF
        Dim boolersterPruefmodulY As Boolean = True

        For Each pruefmodul As PVModul In p_Module

            LinkeUntereEckePruefmodulSng = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m

            If p_AusgangsModulPunkt.X = LinkeUntereEckePruefmodulSng.X Then
                If p_AusgangsModulPunkt.Y < LinkeUntereEckePruefmodulSng.Y Then
                    If pruefmodul.IstStrangverschaltet = False Then
                        If boolersterPruefmodulY = True Then
                            LinkeUntereEckePruefmodulSngtmp = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m
                            LinkeUntereEckePruefmodulSngtmp = New PointF(LinkeUntereEckePruefmodulSngtmp.X, pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y)
                            ModulOberhalbEckeLinks = pruefmodul
                            boolersterPruefmodulY = False
                        ElseIf p_AusgangsModulPunkt.X = LinkeUntereEckePruefmodulSng.X Then
                            If p_AusgangsModulPunkt.Y < LinkeUntereEckePruefmodulSng.Y Then
                                If LinkeUntereEckePruefmodulSngtmp.Y > pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y Then
                                    LinkeUntereEckePruefmodulSngtmp = New PointF(pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.X, pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y)
                                    ModulOberhalbEckeLinks = pruefmodul
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next
        Return ModulOberhalbEckeLinks
    End Function

    ''' <summary>
    ''' Horizontal counterpart of getNextModulWennWeiterUntenVertikal. For a new string, the
    ''' leftmost free module replaces the candidate when it lies further left. Otherwise a free
    ''' module directly left of the start in its row does. The corners of the leftmost free module
    ''' and of p_ReturnModul are read before any Nothing check, so both have to exist.
    ''' </summary>
    Private Shared Sub getNextModulWennWeiterLinksHorizontal(ByRef p_ReturnModul As PVModul, ByVal p_NeuerStrang As Boolean, ByVal p_Modul As Object, ByVal p_MaxYpos As Integer, ByVal p_Module As List(Of PVModul))
        Dim LinkeUntereEckeAusgangsModul As PointF = DirectCast(p_Modul, Item).getLinkeUntereEckeBezogenAufUntenLinks_m
        Dim ModulblindLinks As PVModul = getErstesNichtBlindmodulDasInKeinemStrangIst(True, p_Module)
        Dim LinkeUntereEckePruefmodulSng As PointF = ModulblindLinks.getLinkeUntereEckeBezogenAufUntenLinks_m
        If LinkeUntereEckePruefmodulSng.X < p_ReturnModul.getLinkeUntereEckeBezogenAufUntenLinks_m.X AndAlso p_NeuerStrang Then
            p_ReturnModul = ModulblindLinks
        ElseIf getModulLinksDaneben(LinkeUntereEckeAusgangsModul, p_Module) IsNot Nothing AndAlso getModulLinksDaneben(LinkeUntereEckeAusgangsModul, p_Module).IstStrangverschaltet = False Then
            p_ReturnModul = getModulLinksDaneben(LinkeUntereEckeAusgangsModul, p_Module)
        End If

    End Sub
    ''' <summary>
    ''' May replace the candidate chosen by the main search. For a new string, the lowest free
    ''' module, leftmost in its row, is taken when it lies below the candidate. Otherwise any free
    ''' module below the start in its column replaces the candidate at whatever distance, so a free
    ''' module under the start beats every side neighbour.
    ''' </summary>
    Private Shared Sub getNextModulWennWeiterUntenVertikal(ByRef p_ReturnModul As PVModul, ByVal p_NeuerStrang As Boolean, ByVal p_Modul As Object, ByVal p_MaxYpos As Integer, ByVal p_Module As List(Of PVModul))
        Dim LinkeUntereEckeAusgangsModul As PointF = DirectCast(p_Modul, Item).getLinkeUntereEckeBezogenAufUntenLinks_m

        Dim ModulblindUnten As PVModul = getErstesNichtBlindmodulDasInKeinemStrangIst(False, p_Module)
        ' Example: a candidate corner at Y = 1 and the lowest free module at Y = 0, with
        ' p_NeuerStrang True, make the string jump down to that module.
        If ModulblindUnten.getLinkeUntereEckeBezogenAufUntenLinks_m.Y < p_ReturnModul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y AndAlso p_NeuerStrang Then
            p_ReturnModul = ModulblindUnten
            If getModulLinksDaneben(ModulblindUnten.getLinkeUntereEckeBezogenAufUntenLinks_m, p_Module) IsNot Nothing AndAlso getModulLinksDaneben(ModulblindUnten.getLinkeUntereEckeBezogenAufUntenLinks_m, p_Module).IstStrangverschaltet = False Then

                ' Within that row, a wired module whose left neighbour is free hands the result to
                ' that neighbour. With several such modules, the last in list order wins.
                For Each pruefmodul As PVModul In p_Module
                    If pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y = ModulblindUnten.getLinkeUntereEckeBezogenAufUntenLinks_m.Y Then
                        If pruefmodul.IstStrangverschaltet Then
                            If getModulLinksDaneben(pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m, p_Module) IsNot Nothing AndAlso getModulLinksDaneben(pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m, p_Module).IstStrangverschaltet = False Then
                                p_ReturnModul = getModulLinksDaneben(pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m, p_Module)
                            End If
                        End If
                    End If
                Next
            End If
        ElseIf getModulUnterhalb(LinkeUntereEckeAusgangsModul, p_Module) IsNot Nothing AndAlso getModulUnterhalb(LinkeUntereEckeAusgangsModul, p_Module).IstStrangverschaltet = False Then
            p_ReturnModul = getModulUnterhalb(LinkeUntereEckeAusgangsModul, p_Module)
        End If

    End Sub
    ''' <summary>
    ''' Leftmost free module of the top row. The row is fixed by the highest corner Y over all
    ''' modules, wired ones included. So when that row is fully wired the result is Nothing, even if
    ''' lower rows have free modules.
    ''' </summary>
    Private Shared Function getErstesModulVonLinksObenKeinBlindmodul(p_ModuleGleicherAusrichtung As IList(Of PVModul)) _
    As PVModul
        Dim LinkeUntereEckePruefmodulSngtmp As PointF = New PointF
        Dim ModulMitMinYPosUndMinXPos As PVModul = Nothing
        Dim boolersterPruefmodulY As Boolean = True
        Dim boolersterPruefmodulX As Boolean = True
        Dim MinYPos As Single = Single.MinValue
        Dim LinkeUntereEckePruefmodulSng As PointF
        ' MinYPos ends as that highest Y, despite its name.
        For Each Pruefmodul As PVModul In p_ModuleGleicherAusrichtung
            LinkeUntereEckePruefmodulSng = Pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m
            If LinkeUntereEckePruefmodulSng.Y > MinYPos Then
                MinYPos = Pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y
            End If
        Next
        For Each Pruefmodul As PVModul In p_ModuleGleicherAusrichtung
            ' The first free module in that row seeds the candidate. Later free ones in the row
            ' replace it only with a smaller X, so equal X keeps list order. Modules outside the
            ' row never pass the inner test.
            If (boolersterPruefmodulY = True AndAlso Pruefmodul.IstStrangverschaltet = False) AndAlso
                MinYPos = Pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y Then
                'ersten Pruefmodul in Feld legen
                LinkeUntereEckePruefmodulSngtmp = Pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m
                LinkeUntereEckePruefmodulSngtmp = New PointF(LinkeUntereEckePruefmodulSngtmp.X, Pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y)
                ModulMitMinYPosUndMinXPos = Pruefmodul
                boolersterPruefmodulY = False
            Else
                If LinkeUntereEckePruefmodulSngtmp.X > Pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.X Then
                    If Pruefmodul.IstStrangverschaltet = False Then
                        If MinYPos = Pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y Then
                            LinkeUntereEckePruefmodulSngtmp = New PointF(Pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.X, Pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y)
                            ModulMitMinYPosUndMinXPos = Pruefmodul
                        End If
                    End If
                End If
            End If
        Next
        Return ModulMitMinYPosUndMinXPos
    End Function

    ''' <summary>
    ''' First module of a string. The lowest, leftmost module of all is taken if it is free,
    ''' otherwise the leftmost free module of that lowest row. Example: a lowest row with a wired
    ''' module at X = 0 and a free one at X = 1.7 gives the one at 1.7. The list must not be empty,
    ''' because the first result is read before any Nothing check.
    ''' </summary>
    Private Shared Function getErstesModulVonLinksUntenKeinBlindmodul(p_ModuleGleicherAusrichtung As List(Of PVModul)) _
    As PVModul
        Dim MinYPos As Single = Single.MaxValue
        Dim MinXPos As Single = Single.MaxValue


        Dim ModulMitMinXundMinyKeinBlindmodul As PVModul = Nothing
        For Each pruefmodul As PVModul In p_ModuleGleicherAusrichtung
            ' A lower row always replaces the candidate, and in the same row a smaller or equal X
            ' does, so on identical corners the last in list order wins. Wired modules take part
            ' in this pass.
            If pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y <= MinYPos Then
                If pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y < MinYPos OrElse pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.X <= MinXPos Then
                    MinYPos = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y
                    MinXPos = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.X
                    ModulMitMinXundMinyKeinBlindmodul = pruefmodul
                End If
            End If
        Next
        If ModulMitMinXundMinyKeinBlindmodul.IstStrangverschaltet = False Then
            Return ModulMitMinXundMinyKeinBlindmodul
        End If

        Dim LinkeUntereEckePruefmodulSngtmp As PointF = New PointF
        Dim ModulMitMinYPosUndMinXPos As PVModul = Nothing
        Dim boolersterPruefmodulY As Boolean = True
        Dim boolersterPruefmodulX As Boolean = True
        Dim Pruefmodul_min_YPos As Single = Single.MaxValue


        ' Second pass: the lowest Y over all modules is found again, then the leftmost free module
        ' with exactly that Y. The result is Nothing if that row is fully wired.
        For Each pruefmodul As PVModul In p_ModuleGleicherAusrichtung
            If pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y < Pruefmodul_min_YPos Then
                Pruefmodul_min_YPos = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y
            End If
        Next

        For Each pruefmodul As PVModul In p_ModuleGleicherAusrichtung
            If (boolersterPruefmodulY = True AndAlso pruefmodul.IstStrangverschaltet = False) AndAlso
                Pruefmodul_min_YPos = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y Then
                'ersten Pruefmodul in Feld legen
                LinkeUntereEckePruefmodulSngtmp = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m
                LinkeUntereEckePruefmodulSngtmp = New PointF(LinkeUntereEckePruefmodulSngtmp.X, pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y)
                ModulMitMinYPosUndMinXPos = pruefmodul
                boolersterPruefmodulY = False
            Else
                If LinkeUntereEckePruefmodulSngtmp.X > pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.X Then
                    If pruefmodul.IstStrangverschaltet = False Then
                        If Pruefmodul_min_YPos = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y Then
                            LinkeUntereEckePruefmodulSngtmp = New PointF(pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.X, pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y)
                            ModulMitMinYPosUndMinXPos = pruefmodul
                        End If
                    End If
                End If
            End If
        Next
        Return ModulMitMinYPosUndMinXPos
    End Function

    ''' <summary>
    ''' A free module replaces the candidate when it is lower, or in the same row and no further
    ''' left. The result is Nothing for an empty list or when every module is wired.
    ''' </summary>
    Private Shared Function getErstesModulVonRechtsUntenKeinBlindmodul(p_Module As List(Of PVModul)) As PVModul
        Dim ModulMitMinYPosUndMaxXPos As PVModul = Nothing
        Dim MinYPos As Single = Single.MaxValue
        Dim MaxXPos As Single = Single.MinValue

        For Each pruefmodul As PVModul In p_Module
            Dim LinkeUntereEckePruefmodulSng As PointF = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m
            ' Both tests allow equality, so on identical corners the later free module in list
            ' order wins.
            If LinkeUntereEckePruefmodulSng.Y <= MinYPos Then
                If LinkeUntereEckePruefmodulSng.Y < MinYPos OrElse pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.X >= MaxXPos Then
                    If pruefmodul.IstStrangverschaltet = False Then
                        MinYPos = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.Y
                        MaxXPos = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m.X
                        ModulMitMinYPosUndMaxXPos = pruefmodul
                    End If
                End If
            End If
        Next
        Return ModulMitMinYPosUndMaxXPos
    End Function

    ''' <summary>
    ''' Abstand der beiden Punkte [m]
    ''' </summary>
    Private Shared Function berechenAbstandZwischenZweiPunkten(ByVal p_Punkt1 As PointF, ByVal p_Punkt2 As PointF) As Single
        ' Straight-line distance. Example: (0, 0) and (3, 4) give sqrt(9 + 16) = 5.
        Return CSng(Math.Sqrt((p_Punkt2.X - p_Punkt1.X) ^ 2 + (p_Punkt2.Y - p_Punkt1.Y) ^ 2))
    End Function

    ''' <summary>
    ''' Nearest free module below in the same column, as getModulUnterhalb.
    ''' </summary>
    Private Shared Function getModulUnterhalbDasNochNichImStrangIst(ByVal p_AusgangsModulPunkt As PointF, ByVal p_Module As List(Of PVModul)) As PVModul
        ' getModulUnterhalb already skips wired modules, so no extra filter is applied here.
        Return getModulUnterhalb(p_AusgangsModulPunkt, p_Module)
    End Function

    ''' <summary>
    ''' Nearest free module above in the same column, as getModulOberhalb.
    ''' </summary>
    Private Shared Function getModulOberhalbsNochNichImStrangIst(ByVal p_AusgangsModulPunkt As PointF, ByVal p_Module As List(Of PVModul)) As PVModul
        ' The wired test lives in getModulOberhalb, which this only forwards to.
        Return getModulOberhalb(p_AusgangsModulPunkt, p_Module)
    End Function

    ''' <summary>
    ''' Nearest free module right of the point in the same row, if that row is no higher than
    ''' p_MaxYPos, or Nothing.
    ''' </summary>
    Private Shared Function getModulRechtsDanebenMitMaxYPosDasNichtImStrangIst(ByVal p_AusgangsModulPunkt As PointF, ByVal p_MaxYPos As Single, ByVal p_Module As List(Of PVModul)) As PVModul
        ' The row is fixed by exact Y equality, so the nearest by distance is the free module with
        ' the smallest X to the right. getNaechstesFreiesModul adds the free-module filter.
        Return getNaechstesFreiesModul(p_AusgangsModulPunkt, p_Module, Function(p As PointF) p.X > p_AusgangsModulPunkt.X AndAlso p.Y = p_AusgangsModulPunkt.Y AndAlso p.Y <= p_MaxYPos)
    End Function

    ''' <summary>
    ''' Nearest free module left of the point in the same row, if that row is no higher than
    ''' p_MaxYPos, or Nothing.
    ''' </summary>
    Private Shared Function getModulLinksDanebenMitMaxYPosDasNichtVerschlatenIst(ByVal p_AusgangsModulPunkt As PointF, ByVal p_MaxYPos As Single, ByVal p_Module As List(Of PVModul)) As PVModul
        ' Mirrors the right-hand search, so the nearest match is the free module with the largest
        ' X left of the point.
        Return getNaechstesFreiesModul(p_AusgangsModulPunkt, p_Module, Function(p As PointF) p.X < p_AusgangsModulPunkt.X AndAlso p.Y = p_AusgangsModulPunkt.Y AndAlso p.Y <= p_MaxYPos)
    End Function

    ''' <summary>
    ''' Nearest free module other than p_Modul, anywhere on the roof, or Nothing.
    ''' </summary>
    Private Shared Function getNaechstesNichtBlindmodulDasInKeinemStrangIst(ByVal p_Modul As Object, ByVal p_Module As List(Of PVModul)) As PVModul
        ' Exclusion is by corner. PointF inequality compares X and Y, so any free module sitting
        ' exactly on the start corner, the start included, is left out.
        Dim ausgangsPunkt As PointF = DirectCast(p_Modul, Item).getLinkeUntereEckeBezogenAufUntenLinks_m
        Return getNaechstesFreiesModul(ausgangsPunkt, p_Module, Function(p As PointF) p <> ausgangsPunkt)
    End Function

    ''' <summary>
    ''' Free module nearest to the point among those whose lower left corner passes p_Bedingung.
    ''' On equal distance the first in list order is kept.
    ''' </summary>
    Private Shared Function getNaechstesFreiesModul(ByVal p_AusgangsModulPunkt As PointF, ByVal p_Module As List(Of PVModul), ByVal p_Bedingung As Func(Of PointF, Boolean)) As PVModul
        ' Starting at Single.MaxValue lets the first matching module always win. An empty list or
        ' no match returns Nothing, and the distance is computed again for each module that wins.
        Dim naechstesModul As PVModul = Nothing
        Dim kleinsterAbstand As Single = Single.MaxValue
        For Each pruefmodul As PVModul In p_Module
            Dim punkt As PointF = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m
            If Not pruefmodul.IstStrangverschaltet AndAlso p_Bedingung(punkt) AndAlso berechenAbstandZwischenZweiPunkten(p_AusgangsModulPunkt, punkt) < kleinsterAbstand Then
                kleinsterAbstand = berechenAbstandZwischenZweiPunkten(p_AusgangsModulPunkt, punkt)
                naechstesModul = pruefmodul
            End If
        Next
        Return naechstesModul
    End Function

    ''' <summary>
    ''' First free module: with p_VonLinks the leftmost (the lowest of those), otherwise the lowest
    ''' (the leftmost of those). Nothing when every module is wired.
    ''' </summary>
    Private Shared Function getErstesNichtBlindmodulDasInKeinemStrangIst(ByVal p_VonLinks As Boolean, ByVal p_Module As List(Of PVModul)) As PVModul
        Dim erstesModul As PVModul = Nothing
        Dim erstePos As PointF
        ' Example with free corners (0, 1) and (1, 0): p_VonLinks True picks (0, 1), and False
        ' picks (1, 0). Wired modules are skipped before their corner is read.
        For Each pruefmodul As PVModul In p_Module
            If pruefmodul.IstStrangverschaltet Then Continue For
            Dim punkt As PointF = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m
            ' erstePos is read only after erstesModul has been set, because the Nothing test comes
            ' first in the OrElse chain.
            If erstesModul Is Nothing OrElse
                (p_VonLinks AndAlso (punkt.X < erstePos.X OrElse (punkt.X = erstePos.X AndAlso punkt.Y < erstePos.Y))) OrElse
                (Not p_VonLinks AndAlso (punkt.Y < erstePos.Y OrElse (punkt.Y = erstePos.Y AndAlso punkt.X < erstePos.X))) Then
                erstesModul = pruefmodul
                erstePos = punkt
            End If
        Next
        Return erstesModul
    End Function

    ''' <summary>
    ''' Counterpart of getNextModulOberhalbInAbhaengigkeitVonLage for a module below. It applies
    ''' when the row of p_ModulUnterhalb has free modules left and right of it at even spacing. The
    ''' string then moves to the leftmost or rightmost free module of that row: first the one whose
    ''' module above carries p_StrangNummerFortlaufend, else for a new string the nearer end in X.
    ''' In every other case p_ModulUnterhalb itself is returned.
    ''' </summary>
    Private Shared Function getNextModulUnterhalbInAbhaengigkeitVonLage(ByVal p_ModulUnterhalb As Object, ByVal p_StrangNummerFortlaufend As Integer, ByVal p_NeuerStrang As Boolean, ByVal p_Module As List(Of PVModul)) As PVModul
        Dim LinkeUntereEckeAusgangsModul As PointF = DirectCast(p_ModulUnterhalb, Item).getLinkeUntereEckeBezogenAufUntenLinks_m
        Dim ModulRechts As PVModul = getModulRechtsDaneben(LinkeUntereEckeAusgangsModul, p_Module)
        Dim ModulLinks As PVModul = getModulLinksDaneben(LinkeUntereEckeAusgangsModul, p_Module)

        ' ModulLinks needs no wired test because getModulLinksDaneben returns only free modules,
        ' while getModulRechtsDaneben can return wired ones. The spacing test is the same 0.1 m
        ' symmetry check as in the upward case.
        If ModulRechts IsNot Nothing AndAlso ModulRechts.IstStrangverschaltet = False AndAlso ModulLinks IsNot Nothing AndAlso
            Math.Abs(ModulRechts.getLinkeUntereEckeBezogenAufUntenLinks_m.X - LinkeUntereEckeAusgangsModul.X - (LinkeUntereEckeAusgangsModul.X - ModulLinks.getLinkeUntereEckeBezogenAufUntenLinks_m.X)) < 0.1 Then

            Dim ModulMitMinXPos As PVModul = Nothing
            Dim ModulMitMaxXPos As PVModul = Nothing
            ' Finds the leftmost and rightmost free module of the row in one pass, keeping the
            ' first in list order on equal X. Both exist here, because the free left and right
            ' neighbours lie in this row.
            For Each pruefmodul As PVModul In p_Module
                Dim punkt As PointF = pruefmodul.getLinkeUntereEckeBezogenAufUntenLinks_m
                If punkt.Y = LinkeUntereEckeAusgangsModul.Y AndAlso pruefmodul.IstStrangverschaltet = False Then
                    If ModulMitMinXPos Is Nothing OrElse punkt.X < ModulMitMinXPos.getLinkeUntereEckeBezogenAufUntenLinks_m.X Then ModulMitMinXPos = pruefmodul
                    If ModulMitMaxXPos Is Nothing OrElse punkt.X > ModulMitMaxXPos.getLinkeUntereEckeBezogenAufUntenLinks_m.X Then ModulMitMaxXPos = pruefmodul
                End If
            Next

            ' The leftmost end is tested first, so it wins when both ends continue the string.
            For Each randModul As PVModul In {ModulMitMinXPos, ModulMitMaxXPos}
                Dim modulOberhalb As PVModul = getModulOberhalb(randModul.getLinkeUntereEckeBezogenAufUntenLinks_m, p_Module)
                If modulOberhalb IsNot Nothing AndAlso modulOberhalb.StrangNummerFortlaufend = p_StrangNummerFortlaufend Then Return randModul
            Next

            If p_NeuerStrang Then
                ' Example: corner X = 2, leftmost at 0 and rightmost at 6 give 2 < 4, so the
                ' leftmost; equal distances give the rightmost.
                If (LinkeUntereEckeAusgangsModul.X - ModulMitMinXPos.getLinkeUntereEckeBezogenAufUntenLinks_m.X) < (ModulMitMaxXPos.getLinkeUntereEckeBezogenAufUntenLinks_m.X - LinkeUntereEckeAusgangsModul.X) Then
                    Return ModulMitMinXPos
                End If
                Return ModulMitMaxXPos
            End If
        End If
        Return DirectCast(p_ModulUnterhalb, PVModul)
    End Function

    ''' <summary>
    ''' p_Anzahl well distinguishable colours, one per string, spread over the colour circle.
    ''' </summary>
    Private Shared Function berechneFarben(ByVal p_Anzahl As Integer) As List(Of Color)
        ' The hue circle is cut into six sectors. Within a sector one RGB channel rises or falls
        ' between 0 and 255 while another stays at 255. A p_Anzahl of zero or less gives an empty
        ' list without dividing.
        Dim farben As New List(Of Color)
        For i As Integer = 0 To p_Anzahl - 1
            ' Example with p_Anzahl = 4: h is 0, 1.5, 3 and 4.5, giving (255, 0, 0), (127, 255,
            ' 0), (0, 255, 255) and (128, 0, 255).
            Dim h As Double = 6.0 * i / p_Anzahl
            Dim sektor As Integer = CInt(Math.Floor(h))
            ' CInt rounds halves to even, so 127.5 becomes 128 and fallend becomes 127.
            Dim steigend As Integer = CInt(255 * (h - sektor))
            Dim fallend As Integer = 255 - steigend
            Select Case sektor
                Case 0 : farben.Add(Color.FromArgb(255, steigend, 0))
                Case 1 : farben.Add(Color.FromArgb(fallend, 255, 0))
                Case 2 : farben.Add(Color.FromArgb(0, 255, steigend))
                Case 3 : farben.Add(Color.FromArgb(0, fallend, 255))
                Case 4 : farben.Add(Color.FromArgb(steigend, 0, 255))
                ' Case Else covers sector 5, since h stays below 6. Color.FromArgb with three
                ' values gives fully opaque colours.
                Case Else : farben.Add(Color.FromArgb(255, 0, fallend))
            End Select
        Next
        Return farben
    End Function

#End Region

#End Region

#End Region


End Class

End Namespace
