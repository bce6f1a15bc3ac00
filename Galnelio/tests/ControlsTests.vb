Imports System.Drawing
Imports System.Globalization
Imports System.Linq
Imports System.Windows.Forms
Imports Galnelio.Controls
Imports Galnelio.Globals.Enums
Imports Xunit

Public Class ControlsTests

    <Fact>
    Public Sub CompositeFieldLaysOutDescriptionValueAndUnitInOneRow()
        ' The field is 627 px wide with a gap of 3 px between its parts, so the value should start
        ' at 177 + 3 = 180 and the unit at 180 + 300 + 3 = 483.
        Using feld As New TextBoxDescValueUnitLanguage()
            feld.Size = New Size(627, 23)
            feld.Abstand = 3
            feld.BeschriftungText = "Firma"
            feld.BeschriftungBreite = 177
            feld.WertBreite = 300
            feld.EinheitBreite = 40
            feld.Unit = "mm"
            feld.Text = "12"
            ' The test relies on the child order description, value, unit in the field's Controls
            ' collection.
            Dim beschreibung As Control = feld.Controls(0), wert As Control = feld.Controls(1), einheit As Control = feld.Controls(2)
            ' Left and width of each part; a one-line input keeps the height of its font.
            Assert.Equal({0, 177, 180, 300, 483, 40}, {beschreibung.Left, beschreibung.Width, wert.Left, wert.Width, einheit.Left, einheit.Width})
            ' Only the description is expected to take the full row height of 23 px.
            Assert.Equal(23, beschreibung.Height)
            Assert.Equal({"Firma", "12", "mm"}, {beschreibung.Text, wert.Text, einheit.Text})
            ' Without a value width the value takes what the row leaves beside the unit; a hidden unit leaves it all.
            feld.WidthValue = 0
            ' Worked numbers: 627 - 180 - (40 + 3) = 404 px, which is the row left over after the
            ' value's start, the unit width and the gap before it.
            Assert.Equal(627 - 180 - 43, wert.Width)
            feld.UnitVisible = False
            ' With the unit hidden, its 40 px and its gap go back to the value: 627 - 180 = 447
            ' px.
            Assert.Equal(627 - 180, wert.Width)
        End Using
    End Sub

    <Fact>
    Public Sub NumberMaskTakesDigitsUpToItsPlacesAndRefusesLetters()
        ' Eingabe feeds single characters through the key-press handler, as typing would, and
        ' reports whether each one was accepted.
        Using eingabe As New Eingabe()
            ' German culture makes the comma the decimal separator and the dot the thousands
            ' separator. That is why "," is accepted here and the text later reads "1.234,57".
            eingabe.FormatProvider = New CultureInfo("de-DE")
            eingabe.Maske = Maske.ZahlNachStellen2
            Assert.True(eingabe.Tippe("-"c) AndAlso eingabe.Tippe("1"c) AndAlso eingabe.Tippe(","c) AndAlso eingabe.Tippe("5"c))
            Assert.False(eingabe.Tippe("a"c))
            ' With two decimal places, "0" fills the second place ("-1,50"). The "7" after it
            ' would be a third place, so it is refused.
            Assert.True(eingabe.Tippe("0"c))
            Assert.False(eingabe.Tippe("7"c))
            Assert.Equal(-1.5D, eingabe.Value)
            ' Without a minus when only positive numbers are allowed; a text mask takes everything.
            eingabe.Text = ""
            eingabe.PositiveOnly = True
            Assert.False(eingabe.Tippe("-"c))
            eingabe.Maske = Maske.None
            Assert.True(eingabe.Tippe("x"c))
        End Using
    End Sub

    <Fact>
    Public Sub MaskedFieldShowsNumbersAsItsMaskAndKeepsThemInRange()
        Using eingabe As New Eingabe()
            eingabe.FormatProvider = New CultureInfo("de-DE")
            eingabe.Maske = Maske.ZahlNachStellen2MitTausendertrennzeichen
            ' Worked numbers: 1234.567 rounds to two places and gets a thousands separator, giving
            ' "1.234,57".
            eingabe.Value = 1234.567D
            Assert.Equal("1.234,57", eingabe.Text)
            eingabe.Maximum = 100D
            eingabe.CheckRange = True
            ' Leaving the field raises Validating. With CheckRange on, the value above Maximum is
            ' expected to be cut back to 100, shown with two places.
            eingabe.Verlasse()
            Assert.Equal("100,00", eingabe.Text)
            ' EmptyIfZero shows zero as empty text instead of "0,00".
            eingabe.EmptyIfZero = True
            eingabe.Value = 0D
            Assert.Equal("", eingabe.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LanguageControlShowsTheTextOfItsKeyOrItsOwnText()
        ' setText is a shared call, so the key exists before any control is made. The key carries
        ' the test's own prefix.
        Galnelio.Sprache.Sprache.setText("ControlsTests.Firma", "Company")
        Using label As New LabelLanguage(), knopf As New ButtonLanguage()
            label.Text = "Firma"
            label.TextKey = "ControlsTests.Firma"
            Assert.Equal("Company", label.Text)
            ' With an unknown key the control falls back to the text it was given.
            label.TextKey = "ControlsTests.Unbekannt"
            Assert.Equal("Firma", label.Text)
            label.TextKey = "ControlsTests.Firma"
            ' With Translate off, the own text wins even though the key is known.
            label.Translate = False
            Assert.Equal("Firma", label.Text)
            ' A button's numeric TextId is its key.
            Galnelio.Sprache.Sprache.setText("4711", "Save")
            knopf.Text = "Speichern"
            ' The number is registered under its decimal string, "4711", as the key.
            knopf.TextId = 4711
            Assert.Equal("Save", knopf.Text)
        End Using
    End Sub

    ''' <summary>The credit dialog's buttons: its own Neu and its base form's Speichern, 20 px high.</summary>
    <Fact>
    Public Sub LowButtonsShowTheirText()
        Using dialog As New Galnelio.Practices.FrmBase()
            dialog.Controls.Add(New ButtonLanguage() With {.Text = "Neu"})
            ' The loop covers every control on the form, both the added button and those the base
            ' form brings along.
            For Each knopf As Control In dialog.Controls
                knopf.Size = New Size(96, 20)
                Dim bild As New Bitmap(96, 20)
                knopf.DrawToBitmap(bild, New Rectangle(0, 0, 96, 20))
                ' The scan covers x 5..90 and y 3..16, inside the 96×20 button. A pixel darker
                ' than brightness 0.4 is taken as drawn text.
                Dim schrift = From x In Enumerable.Range(5, 86) From y In Enumerable.Range(3, 14) Where bild.GetPixel(x, y).GetBrightness() < 0.4
                ' The button text is the failure message, so a failure names which button showed
                ' no text.
                Assert.True(schrift.Any(), knopf.Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub BaseFormClosesWithOkOrCancel()
        Using dialog As New Dialog(True)
            ' ShowDialog returns once Dialog's OnShown has clicked OK.
            Assert.Equal(DialogResult.OK, dialog.ShowDialog())
        End Using
        Using dialog As New Dialog(False)
            Assert.Equal(DialogResult.Cancel, dialog.ShowDialog())
        End Using
    End Sub

    <Fact>
    Public Sub DatabaseEditorShowsTheListFirstReturnsToItAndCloses()
        Using editor As New Editor()
            editor.Show()
            ' A shown database editor is expected to open with its list panel.
            Assert.True(editor.Liste.Visible)
            editor.Bearbeite()
            Assert.Equal({False, True}, {editor.Liste.Visible, editor.Bearbeitung.Visible})
            editor.Zurueck.PerformClick()
            Assert.Equal({True, False}, {editor.Liste.Visible, editor.Bearbeitung.Visible})
            ' Closing is expected to hide the form, not just switch panels.
            editor.Schliessen.PerformClick()
            Assert.False(editor.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ListViewSortsByTheClickedColumnAsNumbersThenTheOtherWayRound()
        Using liste As New Liste()
            liste.View = View.Details
            liste.Columns.Add("Name")
            liste.Columns.Add("Leistung")
            ' Worked numbers: as text "10" < "100" < "9", which would order B, C, A. As numbers 9
            ' < 10 < 100, which gives the expected A, B, C.
            For Each zeile As String() In {New String() {"B", "10"}, New String() {"A", "9"}, New String() {"C", "100"}}
                liste.Items.Add(New ListViewItem(zeile))
            Next
            liste.Sortable = True
            ' The control is created before the first click, so the list has a handle, as on a
            ' shown form.
            liste.CreateControl()
            liste.Klicke(1)
            Assert.Equal({"A", "B", "C"}, liste.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
            ' A second click on the same column reverses the order.
            liste.Klicke(1)
            Assert.Equal({"C", "B", "A"}, liste.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
        End Using
    End Sub

    ''' <summary>A database editor that opens its editing area as an editor's own button would.</summary>
    Private Class Editor
        Inherits FrmDatabase

        ''' <summary>
        ''' These read-only properties pass FrmDatabase's panels and buttons out to the test.
        ''' </summary>
        Public ReadOnly Property Liste As Control
            Get
                Return pnlListe
            End Get
        End Property

        Public ReadOnly Property Bearbeitung As Control
            Get
                Return pnlBearbeiten
            End Get
        End Property

        Public ReadOnly Property Zurueck As System.Windows.Forms.Button
            Get
                Return btnBack
            End Get
        End Property

        Public ReadOnly Property Schliessen As System.Windows.Forms.Button
            Get
                Return btnClose
            End Get
        End Property

        ''' <summary>
        ''' Bearbeite switches to the editing panel through the base form's Zeige, as an editor's
        ''' button would.
        ''' </summary>
        Public Sub Bearbeite()
            Zeige(pnlBearbeiten)
        End Sub
    End Class

    Private Class Liste
        Inherits Galnelio.Controls.ListView

        Public Sub Klicke(ByVal p_Spalte As Integer)
            ' A header click is simulated by raising the column-click handler directly with the
            ' column index.
            OnColumnClick(New ColumnClickEventArgs(p_Spalte))
        End Sub
    End Class

    ''' <summary>A dialog on the program's base form that, once shown, clicks OK or, under its other name, cancel.</summary>
    Private Class Dialog
        Inherits FrmBase

        ''' <summary>
        ''' True clicks OK, false clicks the exit button.
        ''' </summary>
        Private ReadOnly m_Ok As Boolean

        Public Sub New(ByVal p_Ok As Boolean)
            m_Ok = p_Ok
        End Sub

        Protected Overrides Sub OnShown(ByVal e As EventArgs)
            ' The base OnShown runs first, so the form's own shown handling is done before a
            ' button is clicked.
            MyBase.OnShown(e)
            If m_Ok Then ButtonOk.PerformClick() Else btnExit.PerformClick()
            ' A button that gave no result would leave the dialog open: close it with another.
            If DialogResult = DialogResult.None Then DialogResult = DialogResult.Abort
        End Sub
    End Class

    ''' <summary>Types into a masked field as a user does and leaves it.</summary>
    Private Class Eingabe
        Inherits TextBoxMaskedLanguage

        Public Function Tippe(ByVal p_Zeichen As Char) As Boolean
            Dim e As New KeyPressEventArgs(p_Zeichen)
            ' The caret goes to the end so the mask judges the key as appended to the current
            ' text.
            SelectionStart = Text.Length
            OnKeyPress(e)
            ' Raising OnKeyPress does not insert the character itself. An accepted key is appended
            ' by hand, and a key the mask marked Handled is dropped.
            If Not e.Handled Then Text &= p_Zeichen
            Return Not e.Handled
        End Function

        Public Sub Verlasse()
            ' A fresh CancelEventArgs stands for leaving the field; the result of the cancel flag
            ' is not checked.
            OnValidating(New System.ComponentModel.CancelEventArgs())
        End Sub
    End Class

End Class
