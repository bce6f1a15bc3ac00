Imports Galnelio.Artikel
Imports Galnelio.Berechnung
Imports Galnelio.CAD
Imports Galnelio.Druck
Imports Galnelio.Dachzeichnung
Imports Galnelio.Formulare
Imports Galnelio.Helper
Imports Galnelio.Interface
Imports Galnelio.Serialisation
Imports System.Drawing.Drawing2D
Imports Galnelio.Statik
Imports Galnelio.Typ
Imports Galnelio.Verschattung
Imports Galnelio.Wirtschaftlichkeit
Imports Galnelio.Web
Imports System.Xml.Serialization
Imports Galnelio.Lizenz
Imports System.Drawing.Imaging
Imports Galnelio.Forms
Imports Galnelio.CArcArrow
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Module ModWelroNo

#Region "Pläne"

#Region "Datenbank"

    ''' <summary>
    '''  Datenbank für alle Elemente, welche in der Zeichnung vorkommen können (ModulSpalten, Module, Montagesysteme, Hindernisse)
    ''' </summary>
    '''     <_export>true</_export>
    Public Function HoleAlleArtikel() As List(Of Galnelio.Artikel.Artikel)
        ' Merges every vendor's article lists into one new flat list; apart from the rail-profile
        ' lookups, each list getter of the vendor modules is called exactly once here. The order
        ' in the result follows the call order below. Nothing removes duplicates, so an
        ' Artikelnummer present in two files appears twice.
        Dim datenbank As New List(Of Galnelio.Artikel.Artikel)

        Dim akku = getAkkuDatabase()
        ' Each step checks for Nothing before AddRange; AddRange copies the references, so the
        ' returned list is separate from the cached Calnovia lists while the article objects stay
        ' shared with them.
        If akku IsNot Nothing Then datenbank.AddRange(akku)

        Dim artikelCalnovia = ModDatenbankCalnovia.getDatabaseArtikelCalnovia()
        ' Cached by ModDatenbankCalnovia, so this and the other Calnovia calls are cheap after the
        ' first; the uncached vendor getters re-parse their files on every call here.
        If artikelCalnovia IsNot Nothing Then datenbank.AddRange(artikelCalnovia)

        Dim renusoldb = ModDatenbankRenusol.getDatabaseRenusol(False)
        ' False keeps unavailable Renusol articles too, so the merged list includes them.
        If renusoldb IsNot Nothing Then datenbank.AddRange(renusoldb)

        Dim buegelSchweizer = ModDatenbankSolRif.getDatabaseBuegelSchweizer()
        ' Only the SolRif brackets come here; its sheets and profiles are added further down.
        If buegelSchweizer IsNot Nothing Then datenbank.AddRange(buegelSchweizer)

        Dim hakenCalnovia = ModDatenbankCalnovia.getDatabaseHakenCalnovia()
        ' Hooks of five vendors in a row; Zenlalio's hooks are appended at the very end.
        If hakenCalnovia IsNot Nothing Then datenbank.AddRange(hakenCalnovia)

        Dim hakenLANNELIA = ModDatenbankLANNELIA.getDatabaseHakenLANNELIA()
        If hakenLANNELIA IsNot Nothing Then datenbank.AddRange(hakenLANNELIA)

        Dim hakenMiveTro = ModDatenbankMiveTro.getDatabaseHakenMiveTro()
        If hakenMiveTro IsNot Nothing Then datenbank.AddRange(hakenMiveTro)

        Dim hakenRALLATIX = ModDatenbankRALLATIX.getDatabaseHakenRALLATIX()
        If hakenRALLATIX IsNot Nothing Then datenbank.AddRange(hakenRALLATIX)

        Dim hakenLanvotra = ModDatenbankLanvotra.getDatabaseHakenLanvotra()
        If hakenLanvotra IsNot Nothing Then datenbank.AddRange(hakenLanvotra)

        Dim klemmenCalnovia = ModDatenbankCalnovia.getDatabaseKlemmenCalnovia()
        ' Clamps follow in the same vendor order as the hooks above.
        If klemmenCalnovia IsNot Nothing Then datenbank.AddRange(klemmenCalnovia)

        Dim klemmenLANNELIA = ModDatenbankLANNELIA.getDatabaseKlemmenLANNELIA()
        If klemmenLANNELIA IsNot Nothing Then datenbank.AddRange(klemmenLANNELIA)

        Dim klemmenMiveTro = ModDatenbankMiveTro.getDatabaseKlemmenMiveTro()
        If klemmenMiveTro IsNot Nothing Then datenbank.AddRange(klemmenMiveTro)

        Dim klemmenRALLATIX = ModDatenbankRALLATIX.getDatabaseKlemmenRALLATIX()
        If klemmenRALLATIX IsNot Nothing Then datenbank.AddRange(klemmenRALLATIX)

        Dim klemmenLanvotra = ModDatenbankLanvotra.getDatabaseKlemmenLanvotra()
        If klemmenLanvotra IsNot Nothing Then datenbank.AddRange(klemmenLanvotra)

        Dim pvmoduldb = getPVModulDatabase()
        ' PV modules arrive with power and size parsed, as they are read typed as PVModul.
        If pvmoduldb IsNot Nothing Then datenbank.AddRange(pvmoduldb)

        Dim wechselrichterpakete = getWechselrichterpakete()
        ' Inverter packages sit here among the modules; the single inverters follow much later.
        If wechselrichterpakete IsNot Nothing Then datenbank.AddRange(wechselrichterpakete)

        Dim schieneCalnovia = ModDatenbankCalnovia.getDatabaseSchieneCalnovia
        ' Called without parentheses, which VB allows for a parameterless function; the result is
        ' the cached Calnovia rail list.
        If schieneCalnovia IsNot Nothing Then datenbank.AddRange(schieneCalnovia)

        Dim schieneMiveTro = ModDatenbankMiveTro.getDatabaseSchieneMiveTro()
        ' Rails come from MiveTro, RALLATIX, Lanvotra, then LANNELIA, a different vendor order
        ' than for hooks and clamps.
        If schieneMiveTro IsNot Nothing Then datenbank.AddRange(schieneMiveTro)

        Dim schieneRALLATIX = ModDatenbankRALLATIX.getDatabaseSchieneRALLATIX()
        ' RALLATIX's own rail class is accepted by AddRange through IEnumerable covariance, as it
        ' must derive from Galnelio.Artikel.Artikel to meet the constraint of leseArtikel.
        If schieneRALLATIX IsNot Nothing Then datenbank.AddRange(schieneRALLATIX)

        Dim schieneLanvotra = ModDatenbankLanvotra.getDatabaseSchieneLanvotra()
        If schieneLanvotra IsNot Nothing Then datenbank.AddRange(schieneLanvotra)

        Dim schieneLANNELIA = ModDatenbankLANNELIA.getDatabaseSchieneLANNELIA()
        If schieneLANNELIA IsNot Nothing Then datenbank.AddRange(schieneLANNELIA)

        Dim schraubenCalnovia = ModDatenbankCalnovia.getDatabaseSchraubenCalnovia()
        ' Calnovia screws come from erzeugeSchraube rather than from the article file.
        If schraubenCalnovia IsNot Nothing Then datenbank.AddRange(schraubenCalnovia)

        Dim schraubenRALLATIX = ModDatenbankRALLATIX.getDatabaseSchraubenRALLATIX()
        If schraubenRALLATIX IsNot Nothing Then datenbank.AddRange(schraubenRALLATIX)

        Dim schraubenMiveTro = ModDatenbankMiveTro.getDatabaseSchraubenMiveTro()
        If schraubenMiveTro IsNot Nothing Then datenbank.AddRange(schraubenMiveTro)

        Dim schraubenLanvotra = ModDatenbankLanvotra.getDatabaseSchraubenLanvotra()
        If schraubenLanvotra IsNot Nothing Then datenbank.AddRange(schraubenLanvotra)

        Dim schraubenLANNELIA = ModDatenbankLANNELIA.getDatabaseSchraubenLANNELIA()
        If schraubenLANNELIA IsNot Nothing Then datenbank.AddRange(schraubenLANNELIA)

        Dim stuetzenCalnovia = ModDatenbankCalnovia.getDatabaseStuetzenCalnovia()
        ' Supports come only from Calnovia and RALLATIX, the two modules that offer that group.
        If stuetzenCalnovia IsNot Nothing Then datenbank.AddRange(stuetzenCalnovia)

        Dim stuetzenRALLATIX = ModDatenbankRALLATIX.getDatabaseStuetzenRALLATIX()
        If stuetzenRALLATIX IsNot Nothing Then datenbank.AddRange(stuetzenRALLATIX)

        '------- sonstige Artikel, Datenbanken

        ' Datenbank für Dachkonstruktionsartikel
        Dim dachkonstruktionsartikelCalnovia = ModDatenbankCalnovia.getDatabaseDKArtikelCalnovia()
        ' Roof construction articles exist only for Calnovia.
        If dachkonstruktionsartikelCalnovia IsNot Nothing Then datenbank.AddRange(dachkonstruktionsartikelCalnovia)

        ' ------------ UNTERKONSTRUKTIONEN ------------
        ' --------------- CALNOVIA -------------------

        Dim unterkonstruktionCalnovia = ModDatenbankCalnovia.getDatabaseUnterkonstruktionCalnovia()
        ' Substructures of five vendors follow; those of Obrotor, Renvotro and Zenlalio come later
        ' with their other groups.
        If unterkonstruktionCalnovia IsNot Nothing Then datenbank.AddRange(unterkonstruktionCalnovia)

        ' --------------- MIVETRO -------------------

        Dim unterkonstruktionMiveTro = ModDatenbankMiveTro.getDatabaseUnterkonstruktionMiveTro()
        If unterkonstruktionMiveTro IsNot Nothing Then datenbank.AddRange(unterkonstruktionMiveTro)

        ' --------------- RALLATIX -------------------

        Dim unterkonstruktionRALLATIX = ModDatenbankRALLATIX.getDatabaseUnterkonstruktionRALLATIX()
        If unterkonstruktionRALLATIX IsNot Nothing Then datenbank.AddRange(unterkonstruktionRALLATIX)

        ' --------------- Lanvotra -------------------

        Dim unterkonstruktionLanvotra = ModDatenbankLanvotra.getDatabaseUnterkonstruktionLanvotra()
        If unterkonstruktionLanvotra IsNot Nothing Then datenbank.AddRange(unterkonstruktionLanvotra)

        ' --------------- LANNELIA -------------------

        Dim unterkonstruktionLANNELIA = ModDatenbankLANNELIA.getDatabaseUnterkonstruktionLANNELIA()
        If unterkonstruktionLANNELIA IsNot Nothing Then datenbank.AddRange(unterkonstruktionLANNELIA)

        Dim blecheSchweizer = ModDatenbankSolRif.getDatabaseBlecheSchweizer()
        ' The remaining two SolRif groups, sheets and profiles, are added as plain Artikel.
        If blecheSchweizer IsNot Nothing Then datenbank.AddRange(blecheSchweizer)

        Dim profileSchweizer = ModDatenbankSolRif.getDatabaseProfileSchweizer()
        If profileSchweizer IsNot Nothing Then datenbank.AddRange(profileSchweizer)

        ' -------- Laden der Wechselrichter aus normaler Datenbank ----------
        Dim wechselrichterDatenbank = getWechselrichterDatabase()
        ' Single inverters, typed WelroNo.Artikel.Wechselrichter, sit near the end of the list.
        If wechselrichterDatenbank IsNot Nothing Then datenbank.AddRange(wechselrichterDatenbank)

        Dim schraubenObrotor = modDatenbankObrotor.getDatabaseSchraubenObrotor()
        ' Obrotor's four groups are appended together, in the order screws, rails, substructures,
        ' clamps.
        If schraubenObrotor IsNot Nothing Then datenbank.AddRange(schraubenObrotor)

        Dim schieneObrotor = modDatenbankObrotor.getDatabaseSchieneObrotor()
        If schieneObrotor IsNot Nothing Then datenbank.AddRange(schieneObrotor)

        Dim unterkonstruktionObrotor = modDatenbankObrotor.getDatabaseUnterkonstruktionObrotor()
        If unterkonstruktionObrotor IsNot Nothing Then datenbank.AddRange(unterkonstruktionObrotor)

        Dim klemmenObrotor = modDatenbankObrotor.getDatabaseKlemmenObrotor()
        If klemmenObrotor IsNot Nothing Then datenbank.AddRange(klemmenObrotor)

        ' -------- Laden der Komponenten von Renvotro in die Datenbank -------------
        Dim schraubenRenvotro = Renvotro.Datenbank.ModDatenbank.GetDatabaseSchrauben()
        ' Renvotro's getters are reached through their namespace, since their short names carry no
        ' vendor suffix.
        If schraubenRenvotro IsNot Nothing Then datenbank.AddRange(schraubenRenvotro)

        Dim schieneRenvotro = Renvotro.Datenbank.ModDatenbank.GetDatabaseSchiene()
        If schieneRenvotro IsNot Nothing Then datenbank.AddRange(schieneRenvotro)

        Dim klemmenRenvotro = Renvotro.Datenbank.ModDatenbank.GetDatabaseKlemmen()
        If klemmenRenvotro IsNot Nothing Then datenbank.AddRange(klemmenRenvotro)


        Dim unterkonstruktionRenvotro = Renvotro.Datenbank.ModDatenbank.GetDatabaseUnterkonstruktion()
        If unterkonstruktionRenvotro IsNot Nothing Then datenbank.AddRange(unterkonstruktionRenvotro)

        ' --------------- BALLAST ----------------
        Dim schraubenZenlalio = ModDatenbankZenlalio.getDatabaseSchraubenZenlalio()
        ' Zenlalio's five groups close the list, hooks last.
        If schraubenZenlalio IsNot Nothing Then datenbank.AddRange(schraubenZenlalio)

        Dim schieneZenlalio = ModDatenbankZenlalio.getDatabaseSchieneZenlalio()
        If schieneZenlalio IsNot Nothing Then datenbank.AddRange(schieneZenlalio)

        Dim klemmenZenlalio = ModDatenbankZenlalio.getDatabaseKlemmenZenlalio()
        If klemmenZenlalio IsNot Nothing Then datenbank.AddRange(klemmenZenlalio)

        Dim unterkonstruktionZenlalio = ModDatenbankZenlalio.getDatabaseUnterkonstruktionZenlalio()
        If unterkonstruktionZenlalio IsNot Nothing Then datenbank.AddRange(unterkonstruktionZenlalio)

        Dim hakenZenlalio = ModDatenbankZenlalio.getDatabaseHakenZenlalio()
        If hakenZenlalio IsNot Nothing Then datenbank.AddRange(hakenZenlalio)

        ' A fresh list on every call, so repeated calls repeat all the uncached parsing; a caller
        ' that needs the articles often should keep this result.
        Return datenbank
    End Function

#End Region

#End Region

End Module
