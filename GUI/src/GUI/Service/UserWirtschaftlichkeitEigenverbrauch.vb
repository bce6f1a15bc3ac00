Imports Galnelio.Wirtschaftlichkeit.Konverter
Imports Konverter = Galnelio.Wirtschaftlichkeit.Konverter
Imports Galnelio.Wirtschaftlichkeit.Konverter.Typ

Namespace GUI.Service

    ''' <summary>
    ''' The page "Eigenverbrauch": the plant's own use of its power. Its inputs go into the
    ''' self-consumption (Eigenstromnutzung) of the program's economics project, which the page
    ''' "Wirtschaftlichkeit" shares, and its two euro figures are what GalnelioWirtschaftlichkeit computes for the first year.
    ''' </summary>
    Partial Public Class UserWirtschaftlichkeitEigenverbrauch

        Private m_Projekt As Konverter.Projekt
        Private m_Anzeigen As Boolean

        Public Sub New()
            InitializeComponent()
            nudPVLeistung.Maximum = 100000
            nudZaehlerkosten.Maximum = 100000
            cbStromtarif.Items.AddRange(KostenartTyp.getAlleKostenarten())
            lblStromverbrauchPrivatBisher.Text = "Stromkosten [ct/kWh]"
            lblZaehlerkosten.Text = "Zählerkosten [€/a]"
            lblPVLeistungEinheit.Text = "kWp"
            lblEEGVergutungPrivatEinheit.Text = "€/kWh"
            lblEigenverbrauchsanteilEinheit.Text = "%"
            lblWR_BDAc_kWhEinheit.Text = "kWh"
            lblStromverbrauchsbudget.AutoSize = True
            lblZaehlerkostenBudget.AutoSize = True
            For Each eingabe As Control In Controls
                UserWirtschaftlichkeitsFinanzierung.Melden(eingabe, AddressOf Geaendert)
            Next
        End Sub

        ''' <summary>The economics project whose self-consumption the page shows and fills.</summary>
        Public Property Projekt As Konverter.Projekt
            Get
                Return m_Projekt
            End Get
            Set(ByVal value As Konverter.Projekt)
                m_Projekt = value
                Anzeigen()
            End Set
        End Property

        ''' <summary>The page shows the project again whenever it shows, as the page "Wirtschaftlichkeit" may have changed it.</summary>
        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Visible Then Anzeigen()
        End Sub

        Private Sub Anzeigen()
            If m_Projekt Is Nothing Then Return
            m_Anzeigen = True
            Dim eigen As Eigenstromnutzung = m_Projekt.WirtEigenstromnutzung
            nudPVLeistung.Value = m_Projekt.WirtProjektdaten.Anlagengroesse
            ckbBestehendeStromanlage.Checked = eigen IsNot Nothing
            If eigen IsNot Nothing Then
                cbStromtarif.SelectedItem = eigen.KostenArtNetzbezug
                giStromverbrauchPrivatBisher.Value = eigen.KostenNetzbezugsstrom
                nudZaehlerkosten.Value = eigen.RegelmaessigeKosten
                giEEGVergutungPrivat.Value = eigen.VerguetungDirektverbrauch
                giEigenverbrauchsanteil.Value = eigen.DirektverbrauchsQuote
            Else
                giEigenverbrauchsanteil.Value = 0
            End If
            m_Anzeigen = False
            Berechnen()
        End Sub

        Private Sub Geaendert(ByVal sender As Object, ByVal e As EventArgs)
            If m_Anzeigen OrElse m_Projekt Is Nothing Then Return
            Lesen()
            Berechnen()
        End Sub

        ''' <summary>
        ''' Reads the page into the project: the plant's power, and while the plant's power is used
        ''' on the existing installation, its self-consumption.
        ''' </summary>
        Private Sub Lesen()
            m_Projekt.WirtProjektdaten.Anlagengroesse = nudPVLeistung.Value
            If Not ckbBestehendeStromanlage.Checked Then
                m_Projekt.WirtEigenstromnutzung = Nothing
                Return
            End If
            Dim steuer As Steuer = m_Projekt.WirtFinanzierung.Steuer
            Dim eigen As Eigenstromnutzung = m_Projekt.WirtEigenstromnutzung
            If eigen Is Nothing Then
                ' Until chosen on the page "Wirtschaftlichkeit", self-consumption starts with the plant,
                ' and operator and consumer are one where a single person pays the taxes.
                eigen = New Eigenstromnutzung() With {.DirektverbrauchJahr = m_Projekt.WirtProjektdaten.InbetriebnahmeJahr,
                                                      .PersonenIdentitaet = UserWirtschaftlichkeitsFinanzierung.JaNein(steuer.Steuerzahler Is Steuerzahler.Einzelperson)}
                m_Projekt.WirtEigenstromnutzung = eigen
            End If
            eigen.Direktverbrauch = True
            ' No control asks for the input tax deduction: it is the plant's VAT deduction, and until
            ' a tariff is chosen, the grid power is priced net where VAT is deducted.
            eigen.VStAbzugsberechtigt = UserWirtschaftlichkeitsFinanzierung.JaNein(steuer.UmsatzsteuerAbzug)
            eigen.KostenArtNetzbezug = If(TryCast(cbStromtarif.SelectedItem, KostenartTyp), If(steuer.UmsatzsteuerAbzug, KostenartTyp.Netto, KostenartTyp.Brutto))
            eigen.KostenNetzbezugsstrom = giStromverbrauchPrivatBisher.Value
            eigen.RegelmaessigeKosten = nudZaehlerkosten.Value
            eigen.VerguetungDirektverbrauch = giEEGVergutungPrivat.Value
            eigen.DirektverbrauchsQuote = giEigenverbrauchsanteil.Value
        End Sub

        ''' <summary>The grid power that the plant's own power saves, and the costs of its own use, in its first year.</summary>
        Private Sub Berechnen()
            Dim p As Galnelio.Wirtschaftlichkeit.Data.Project = m_Projekt.GetDataProject()
            lblStromverbrauchsbudget.Text = UserWirtschaftlichkeitsFinanzierung.Betrag(p.VermiedeneStrombezugskosten(1)) & " €"
            lblZaehlerkostenBudget.Text = UserWirtschaftlichkeitsFinanzierung.Betrag(p.BetriebskostenEigenverbrauch(1)) & " €"
        End Sub

        ' The controls that InitializeComponent creates.
        Friend WithEvents lblStromnutzung As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblStromverbrauchsbudget As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblPVLeistungEinheit As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblZaehlerkostenBudget As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblEEGVergutungPrivatEinheit As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblWR_BDAc_kWhEinheit As Galnelio.Controls.LabelLanguage
        Friend WithEvents ppiWR_BDAc_kWh As Galnelio.Controls.TextBoxMaskedLanguage
        Friend WithEvents giEEGVergutungPrivat As Galnelio.Controls.TextBoxMaskedLanguage
        Friend WithEvents nudZaehlerkosten As Galnelio.Controls.NumericUpDown
        Friend WithEvents nudPVLeistung As Galnelio.Controls.NumericUpDown
        Friend WithEvents giStromverbrauchPrivatBisher As Galnelio.Controls.TextBoxMaskedLanguage
        Friend WithEvents lblWR_BDAc_kWh As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblEEGVergutungPrivat As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblZaehlerkosten As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblPVLeistung As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblStromverbrauchPrivatBisher As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblStromtarif As Galnelio.Controls.LabelLanguage
        Friend WithEvents cbStromtarif As Galnelio.Controls.ComboBoxLanguage
        Friend WithEvents ckbBestehendeStromanlage As Galnelio.Controls.CheckBoxLanguage
        Friend WithEvents pbZaehlerkosten As Galnelio.Controls.ButtonLanguage
        Friend WithEvents lblEigenverbrauchsanteilEinheit As Galnelio.Controls.LabelLanguage
        Friend WithEvents giEigenverbrauchsanteil As Galnelio.Controls.TextBoxMaskedLanguage
        Friend WithEvents lblEigenverbrauchsanteil As Galnelio.Controls.LabelLanguage
        Friend WithEvents lblWechselrichter As Galnelio.Controls.LabelLanguage
        Friend WithEvents cbWechselrichter As Galnelio.Controls.ComboBoxLanguage

    End Class

End Namespace
