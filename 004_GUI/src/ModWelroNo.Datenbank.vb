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
        Dim datenbank As New List(Of Galnelio.Artikel.Artikel)

        Dim akku = getAkkuDatabase()
        If akku IsNot Nothing Then datenbank.AddRange(akku)

        Dim calnoviadrschieb = ModDatenbankCalnovia.getDatabaseArtikelCalnovia()
        If calnoviadrschieb IsNot Nothing Then datenbank.AddRange(calnoviadrschieb)

        Dim renusoldb = ModDatenbankRenusol.getDatabaseRenusol(False)
        If renusoldb IsNot Nothing Then datenbank.AddRange(renusoldb)

        Dim scwDB = ModDatenbankSolRif.getDatabaseBuegelSchweizer()
        If scwDB IsNot Nothing Then datenbank.AddRange(scwDB)

        Dim sdbh = ModDatenbankCalnovia.getDatabaseHakenCalnovia()
        If sdbh IsNot Nothing Then datenbank.AddRange(sdbh)

        Dim hslhdb = ModDatenbankLANNELIA.getDatabaseHakenLANNELIA()
        If hslhdb IsNot Nothing Then datenbank.AddRange(hslhdb)

        Dim juwhdb = ModDatenbankMiveTro.getDatabaseHakenMiveTro()
        If juwhdb IsNot Nothing Then datenbank.AddRange(juwhdb)

        Dim mptechdb = ModDatenbankRALLATIX.getDatabaseHakenRALLATIX()
        If mptechdb IsNot Nothing Then datenbank.AddRange(mptechdb)

        Dim thesanhdb = ModDatenbankLanvotra.getDatabaseHakenLanvotra()
        If thesanhdb IsNot Nothing Then datenbank.AddRange(thesanhdb)

        Dim sdbk = ModDatenbankCalnovia.getDatabaseKlemmenCalnovia()
        If sdbk IsNot Nothing Then datenbank.AddRange(sdbk)

        Dim hslkdb = ModDatenbankLANNELIA.getDatabaseKlemmenLANNELIA()
        If hslkdb IsNot Nothing Then datenbank.AddRange(hslkdb)

        Dim juwkdb = ModDatenbankMiveTro.getDatabaseKlemmenMiveTro()
        If juwkdb IsNot Nothing Then datenbank.AddRange(juwkdb)

        Dim mptechkdb = ModDatenbankRALLATIX.getDatabaseKlemmenRALLATIX()
        If mptechkdb IsNot Nothing Then datenbank.AddRange(mptechkdb)

        Dim thesankdb = ModDatenbankLanvotra.getDatabaseKlemmenLanvotra()
        If thesankdb IsNot Nothing Then datenbank.AddRange(thesankdb)

        Dim pvmoduldb = getPVModulDatabase()
        If pvmoduldb IsNot Nothing Then datenbank.AddRange(pvmoduldb)

        Dim wrdb = getWechselrichterpakete()
        If wrdb IsNot Nothing Then datenbank.AddRange(wrdb)

        Dim sdbs = ModDatenbankCalnovia.getDatabaseSchieneCalnovia
        If sdbs IsNot Nothing Then datenbank.AddRange(sdbs)

        Dim juwsdb = ModDatenbankMiveTro.getDatabaseSchieneMiveTro()
        If juwsdb IsNot Nothing Then datenbank.AddRange(juwsdb)

        Dim mptecsdb = ModDatenbankRALLATIX.getDatabaseSchieneRALLATIX()
        If mptecsdb IsNot Nothing Then datenbank.AddRange(mptecsdb)

        Dim thesansdb = ModDatenbankLanvotra.getDatabaseSchieneLanvotra()
        If thesansdb IsNot Nothing Then datenbank.AddRange(thesansdb)

        Dim hslsdb = ModDatenbankLANNELIA.getDatabaseSchieneLANNELIA()
        If hslsdb IsNot Nothing Then datenbank.AddRange(hslsdb)

        Dim sdbsch = ModDatenbankCalnovia.getDatabaseSchraubenCalnovia()
        If sdbsch IsNot Nothing Then datenbank.AddRange(sdbsch)

        Dim mptecschdb = ModDatenbankRALLATIX.getDatabaseSchraubenRALLATIX()
        If mptecschdb IsNot Nothing Then datenbank.AddRange(mptecschdb)

        Dim juwschdb = ModDatenbankMiveTro.getDatabaseSchraubenMiveTro()
        If juwschdb IsNot Nothing Then datenbank.AddRange(juwschdb)

        Dim thesanschdb = ModDatenbankLanvotra.getDatabaseSchraubenLanvotra()
        If thesanschdb IsNot Nothing Then datenbank.AddRange(thesanschdb)

        Dim hslschdb = ModDatenbankLANNELIA.getDatabaseSchraubenLANNELIA()
        If hslschdb IsNot Nothing Then datenbank.AddRange(hslschdb)

        Dim sdbst = ModDatenbankCalnovia.getDatabaseStuetzenCalnovia()
        If sdbst IsNot Nothing Then datenbank.AddRange(sdbst)

        Dim mptecstDB = ModDatenbankRALLATIX.getDatabaseStuetzenRALLATIX()
        If mptecstDB IsNot Nothing Then datenbank.AddRange(mptecstDB)

        '------- sonstige Artikel, Datenbanken

        ' Datenbank für Dachkonstruktionsartikel
        Dim drdb = ModDatenbankCalnovia.getDatabaseDKArtikelCalnovia()
        If drdb IsNot Nothing Then datenbank.AddRange(drdb)

        ' ------------ UNTERKONSTRUKTIONEN ------------
        ' --------------- CALNOVIA -------------------

        Dim sdbui = ModDatenbankCalnovia.getDatabaseUnterkonstruktionCalnovia()
        If sdbui IsNot Nothing Then datenbank.AddRange(sdbui)

        ' --------------- MIVETRO -------------------

        Dim juwudb = ModDatenbankMiveTro.getDatabaseUnterkonstruktionMiveTro()
        If juwudb IsNot Nothing Then datenbank.AddRange(juwudb)

        ' --------------- RALLATIX -------------------

        Dim mptecudb = ModDatenbankRALLATIX.getDatabaseUnterkonstruktionRALLATIX()
        If mptecudb IsNot Nothing Then datenbank.AddRange(mptecudb)

        ' --------------- Lanvotra -------------------

        Dim thesanudb = ModDatenbankLanvotra.getDatabaseUnterkonstruktionLanvotra()
        If thesanudb IsNot Nothing Then datenbank.AddRange(thesanudb)

        ' --------------- LANNELIA -------------------

        Dim hsludb = ModDatenbankLANNELIA.getDatabaseUnterkonstruktionLANNELIA()
        If hsludb IsNot Nothing Then datenbank.AddRange(hsludb)

        Dim sdiDB = ModDatenbankSolRif.getDatabaseBlecheSchweizer()
        If sdiDB IsNot Nothing Then datenbank.AddRange(sdiDB)

        Dim scwspDB = ModDatenbankSolRif.getDatabaseProfileSchweizer()
        If scwspDB IsNot Nothing Then datenbank.AddRange(scwspDB)

        ' -------- Laden der Wechselrichter aus normaler Datenbank ----------
        Dim wrdb1 = getWechselrichterDatabase()
        If wrdb1 IsNot Nothing Then datenbank.AddRange(wrdb1)

        Dim mvDB = modDatenbankObrotor.getDatabaseSchraubenObrotor()
        If mvDB IsNot Nothing Then datenbank.AddRange(mvDB)

        Dim mvSDB = modDatenbankObrotor.getDatabaseSchieneObrotor()
        If mvSDB IsNot Nothing Then datenbank.AddRange(mvSDB)

        Dim mvUDB = modDatenbankObrotor.getDatabaseUnterkonstruktionObrotor()
        If mvUDB IsNot Nothing Then datenbank.AddRange(mvUDB)

        Dim mvKDB = modDatenbankObrotor.getDatabaseKlemmenObrotor()
        If mvKDB IsNot Nothing Then datenbank.AddRange(mvKDB)

        ' -------- Laden der Komponenten von Renvotro in die Datenbank -------------
        Dim twDB = Renvotro.Datenbank.ModDatenbank.GetDatabaseSchrauben()
        If twDB IsNot Nothing Then datenbank.AddRange(twDB)

        Dim twSDB = Renvotro.Datenbank.ModDatenbank.GetDatabaseSchiene()
        If twSDB IsNot Nothing Then datenbank.AddRange(twSDB)

        Dim twKDB = Renvotro.Datenbank.ModDatenbank.GetDatabaseKlemmen()
        If twKDB IsNot Nothing Then datenbank.AddRange(twKDB)


        Dim twUDB = Renvotro.Datenbank.ModDatenbank.GetDatabaseUnterkonstruktion()
        If twUDB IsNot Nothing Then datenbank.AddRange(twUDB)

        ' --------------- BALLAST ----------------
        Dim wsSDB = ModDatenbankZenlalio.getDatabaseSchraubenZenlalio()
        If wsSDB IsNot Nothing Then datenbank.AddRange(wsSDB)

        Dim wsscDB = ModDatenbankZenlalio.getDatabaseSchieneZenlalio()
        If wsscDB IsNot Nothing Then datenbank.AddRange(wsscDB)

        Dim wskDB = ModDatenbankZenlalio.getDatabaseKlemmenZenlalio()
        If wskDB IsNot Nothing Then datenbank.AddRange(wskDB)

        Dim wsUnterDB = ModDatenbankZenlalio.getDatabaseUnterkonstruktionZenlalio()
        If wsUnterDB IsNot Nothing Then datenbank.AddRange(wsUnterDB)

        Dim wshDB = ModDatenbankZenlalio.getDatabaseHakenZenlalio()
        If wshDB IsNot Nothing Then datenbank.AddRange(wshDB)

        Return datenbank
    End Function

#End Region

#End Region

End Module
