Imports Galnelio.Wirtschaftlichkeit.Konverter

''' <summary>
''' The credit conditions that the program holds (GalnelioWirtschaftlichkeit's ModWirtschaftlichkeit.ListeKreditKonditionen):
''' bank, interest, term and repayment-free years with a remark. Neu, Bearbeiten and Löschen keep
''' them; the condition chosen in the list is the one that Speichern hands to the page.
''' </summary>
Partial Public Class FrmKreditkonditionen

    ''' <summary>
    ''' The chosen condition, held by reference. Waehlen and BtnNeu set it, BtnLoeschen clears it,
    ''' and Auflisten checks the row whose condition is this very object.
    ''' </summary>
    Private m_Kondition As Kreditkondition

    ''' <summary>
    ''' The controls exist only after InitializeComponent, and the shared list must exist before
    ''' Auflisten walks it, so these steps keep this order.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Text = "Kreditkonditionen"
        ' Each label and button gets its German text and, by late binding, a TextKey equal to its
        ' own Name; a control listed here without a TextKey property makes CallByName throw at run
        ' time.
        For Each beschriftung As KeyValuePair(Of Control, String) In New Dictionary(Of Control, String) From {
            {LblBank, "Bank"}, {LblZinssatz, "Zinssatz"}, {LblZinsEinheit, "%"}, {LblLaufzeit, "Laufzeit [Jahre]"}, {LblTilgungsfrei, "Tilgungsfreie Jahre"},
            {LblBemerkung, "Bemerkung"}, {LblKredite, "Kreditkonditionen"}, {LblSpalte1, "Bank"}, {LblSpalte2, "Zinssatz [%]"}, {LblSpalte3, "Laufzeit [Jahre]"},
            {LblSpalte4, "Tilgungsfrei"}, {LblSpalte5, "Bemerkung"}, {BtnNeu, "Neu"}, {BtnBearbeiten, "Bearbeiten"}, {BtnLoeschen, "Löschen"}}
            beschriftung.Key.Text = beschriftung.Value
            CallByName(beschriftung.Key, "TextKey", CallType.Let, beschriftung.Key.Name)
        Next
        CmbLaufzeit.Items.Clear()
        ' Range(1, 21) gives the terms 1 to 21 as boxed Integers. Waehlen selects a term only
        ' where it equals one of them, so a term of 25 matches no item.
        CmbLaufzeit.Items.AddRange(Enumerable.Range(1, 21).Cast(Of Object)().ToArray())
        CmbTilgungsfrei.Items.Clear()
        ' Because the range starts at 0, repayment-free years run from 0 to 20.
        CmbTilgungsfrei.Items.AddRange(Enumerable.Range(0, 21).Cast(Of Object)().ToArray())
        ' The list lives in ModWirtschaftlichkeit, so every change made in this dialog outlasts
        ' the dialog.
        If ModWirtschaftlichkeit.ListeKreditKonditionen Is Nothing Then ModWirtschaftlichkeit.ListeKreditKonditionen = New List(Of Kreditkondition)()
        Auflisten()
    End Sub

    ' The controls that InitializeComponent creates.
    Friend WithEvents RtbBemerkung As Galnelio.Controls.RichTextBox
    Friend WithEvents ChkTilgungszuschuss As System.Windows.Forms.CheckBox
    Friend WithEvents CmbLaufzeit As Galnelio.Controls.ComboBox
    Friend WithEvents LblBank As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblZinsEinheit As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblLaufzeit As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblTilgungsfrei As Galnelio.Controls.LabelLanguage
    Friend WithEvents CmbTilgungsfrei As Galnelio.Controls.ComboBox
    Friend WithEvents LblTilgungszuschuss As Galnelio.Controls.LabelLanguage
    Friend WithEvents NumTilgungszuschuss As Galnelio.Controls.NumericUpDown
    Friend WithEvents LblTilgungszuschussEinheit As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblBemerkung As Galnelio.Controls.LabelLanguage
    Friend WithEvents PanelKredite As System.Windows.Forms.Panel
    Friend WithEvents LblSpalte5 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblSpalte4 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblSpalte3 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblSpalte2 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblSpalte1 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblKredite As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblZinssatz As Galnelio.Controls.LabelLanguage
    Friend WithEvents NumZinssatz As Galnelio.Controls.NumericUpDown
    Friend WithEvents BtnNeu As Galnelio.Controls.ButtonLanguage
    Friend WithEvents BtnBearbeiten As Galnelio.Controls.ButtonLanguage
    Friend WithEvents BtnLoeschen As Galnelio.Controls.ButtonLanguage
    Friend WithEvents CmbBank As Galnelio.Controls.ComboBox
    Friend WithEvents BtnInfo As Galnelio.Controls.ButtonLanguage
    Friend WithEvents TxtInfo As Galnelio.Controls.TextBoxMaskedLanguage

    ''' <summary>The condition chosen in the list; Nothing where none is.</summary>
    Public ReadOnly Property Kondition As Kreditkondition
        Get
            Return m_Kondition
        End Get
    End Property

    ''' <summary>Lists the conditions held, one row each under the column headings, and the banks among them.</summary>
    Private Sub Auflisten()
        ' Rows and bank choices are rebuilt from the shared list on every call, so after Neu,
        ' Bearbeiten or Löschen they match it again.
        PanelKredite.Controls.Clear()
        CmbBank.Items.Clear()
        ' Rows are 22 high and 24 apart, which leaves a 2-pixel gap; the third row starts at y 48.
        Dim y As Integer = 0
        For Each kondition As Kreditkondition In ModWirtschaftlichkeit.ListeKreditKonditionen
            ' The handler captures diese, so each radio button chooses the condition of its own
            ' row.
            Dim diese As Kreditkondition = kondition
            Dim variante As Variante = kondition.VariantenListe.FirstOrDefault()
            ' Checked is set before the handler is attached, so a rebuild re-checks the chosen row
            ' without calling Waehlen. Radio buttons in one panel uncheck each other.
            Dim wahl As New RadioButton() With {.Text = kondition.Bezeichnung, .Checked = kondition Is m_Kondition}
            ' CheckedChanged also fires when a button is unchecked; only the newly checked button
            ' reaches Waehlen.
            AddHandler wahl.CheckedChanged, Sub()
                                                If wahl.Checked Then Waehlen(diese)
                                            End Sub
            Dim spalten As Control() = {wahl, New Label() With {.Text = If(variante Is Nothing, "", variante.Nominalzins.ToString("N2"))},
                                        New Label() With {.Text = If(variante Is Nothing, "", variante.Laufzeit.ToString())},
                                        New Label() With {.Text = If(variante Is Nothing, "", variante.Anlaufjahre.ToString())}, New Label() With {.Text = kondition.Beschreibung}}
            Dim koepfe As Control() = {LblSpalte1, LblSpalte2, LblSpalte3, LblSpalte4, LblSpalte5}
            For spalte As Integer = 0 To spalten.Length - 1
                ' x is the header's Left minus the panel's Left, which gives panel coordinates.
                ' The first column reaches to the second header: with headers at 10 and 150 and
                ' the panel at 8, the radio button sits at x 2 and is 140 wide, while other
                ' columns take their header's width.
                spalten(spalte).SetBounds(koepfe(spalte).Left - PanelKredite.Left, y, If(spalte = 0, koepfe(1).Left - koepfe(0).Left, koepfe(spalte).Width), 22)
            Next
            PanelKredite.Controls.AddRange(spalten)
            ' Contains compares strings exactly, so two conditions of one bank give one entry, but
            ' names that differ only in case give two.
            If Not CmbBank.Items.Contains(kondition.Bezeichnung) Then CmbBank.Items.Add(kondition.Bezeichnung)
            y += 24
        Next
    End Sub

    ''' <summary>Chooses p_Kondition and shows it in the fields.</summary>
    Private Sub Waehlen(ByVal p_Kondition As Kreditkondition)
        m_Kondition = p_Kondition
        Dim variante As Variante = p_Kondition.VariantenListe.FirstOrDefault()
        CmbBank.Text = p_Kondition.Bezeichnung
        RtbBemerkung.Text = p_Kondition.Beschreibung
        ' Without a variant, the rate, term and repayment-free fields keep their last values, and
        ' a following Bearbeiten writes those values into this condition.
        If variante Is Nothing Then Return
        ' NumericUpDown.Value throws ArgumentOutOfRangeException for a rate outside the control's
        ' Minimum and Maximum.
        NumZinssatz.Value = variante.Nominalzins
        CmbLaufzeit.SelectedItem = variante.Laufzeit
        CmbTilgungsfrei.SelectedItem = variante.Anlaufjahre
    End Sub

    ''' <summary>Writes the fields into p_Kondition; False, saying what is missing, where a field is empty.</summary>
    Private Function Uebertragen(ByVal p_Kondition As Kreditkondition) As Boolean
        Dim fehlt As New List(Of String)
        ' The rate always has a value and the remark may be empty, so only these three fields are
        ' checked. With the constructor's texts, an empty bank and term give the message "Es
        ' fehlt: Bank, Laufzeit [Jahre]".
        If CmbBank.Text.Trim() = "" Then fehlt.Add(LblBank.Text)
        If CmbLaufzeit.SelectedItem Is Nothing Then fehlt.Add(LblLaufzeit.Text)
        If CmbTilgungsfrei.SelectedItem Is Nothing Then fehlt.Add(LblTilgungsfrei.Text)
        If fehlt.Count > 0 Then
            MessageBox.Show(Me, "Es fehlt: " & String.Join(", ", fehlt))
            Return False
        End If
        Dim laufzeit As Integer = CInt(CmbLaufzeit.SelectedItem)
        p_Kondition.Bezeichnung = CmbBank.Text.Trim()
        p_Kondition.Beschreibung = RtbBemerkung.Text
        ' One variant a condition: it is named by its term, and its interest is fixed for the whole
        ' term, as the dialog asks for no other.
        p_Kondition.VariantenListe.Clear()
        ' A term of 10 gives the variant the name "10 Jahre".
        p_Kondition.VariantenListe.Add(New Variante(laufzeit & " Jahre", laufzeit, CInt(CmbTilgungsfrei.SelectedItem), laufzeit, NumZinssatz.Value))
        Return True
    End Function

    Private Sub BtnNeu_Click(sender As Object, e As EventArgs) Handles BtnNeu.Click
        ' The new condition is filled and checked before it joins the list, so input that is
        ' refused adds nothing.
        Dim kondition As New Kreditkondition()
        If Not Uebertragen(kondition) Then Return
        ModWirtschaftlichkeit.ListeKreditKonditionen.Add(kondition)
        ' Set directly, not through Waehlen, because the fields already show what was just
        ' written; Auflisten then checks the new row.
        m_Kondition = kondition
        Auflisten()
    End Sub

    Private Sub BtnBearbeiten_Click(sender As Object, e As EventArgs) Handles BtnBearbeiten.Click
        ' Edits the chosen object in place, so the list needs no replacement.
        If m_Kondition Is Nothing OrElse Not Uebertragen(m_Kondition) Then Return
        Auflisten()
    End Sub

    Private Sub BtnLoeschen_Click(sender As Object, e As EventArgs) Handles BtnLoeschen.Click
        If m_Kondition Is Nothing Then Return
        ' Afterwards nothing is chosen and no row is checked, while the fields still show the
        ' removed condition.
        ModWirtschaftlichkeit.ListeKreditKonditionen.Remove(m_Kondition)
        m_Kondition = Nothing
        Auflisten()
    End Sub

End Class
