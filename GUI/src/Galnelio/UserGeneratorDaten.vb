' Declares the child controls of UserGeneratorDaten, a UserControl that implements
' IControlUserMainFrame and IReloadable. Every field is declared WithEvents. Any method of the
' class can therefore subscribe to a field's events with a Handles clause, and assigning a new
' instance to a field moves those handlers to the new control. The class is Partial, so these
' fields belong to every Partial declaration of UserGeneratorDaten in this namespace. Friend
' fields can be reached from anywhere in the assembly, while Private ones can be reached only
' inside the class.
Imports Galnelio.Forms
Imports Galnelio.Berechnung
Imports Galnelio.CAD.Drawing
Imports Galnelio.Auslegung
Imports Galnelio.Dachzeichnung.DachedoProjekt
Imports System.Math
Imports Galnelio.Navigation
Imports Galnelio.Typ.Text
Imports Galnelio.Interface
Imports Galnelio.Practices
Imports Galnelio.Controls
Imports Galnelio.Serialisation
Imports Galnelio.SuchtabellenViewer
Imports Galnelio.Artikel
Imports Galnelio.Typ
Imports Galnelio.Font
Imports Galnelio.Bild
Imports Galnelio.CAD

Namespace Galnelio
Partial Public Class UserGeneratorDaten
    Inherits UserControl
    Implements IControlUserMainFrame
    Implements IReloadable

    ''' <summary>
    ''' The picture radio buttons are Friend, so code elsewhere in the same assembly can read or
    ''' change them. Renaming them or narrowing them to Private breaks such access at compile time.
    ''' </summary>
    Friend WithEvents rbpDreieckdach As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents rbpFlachdach As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents rbpSatteldach As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents rbpPultdach As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents rbpWalmdach As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents rbpSchleppdach As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents panDummyForBefestigungssystem As Galnelio.Controls.Panel
    Friend WithEvents rbpAufdach As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents rbpIndach As Galnelio.Controls.RadioButton.RadioButtonPicture
    Private WithEvents labBefestigungssystemAuswahl As Galnelio.Controls.LabelLanguage
    Friend WithEvents pAbstandOLD As Galnelio.Controls.Panel
    ''' <summary>
    ''' The four OLD fields still use the Galnelio.Controls TextBoxDescValueUnitLanguage type and
    ''' are still WithEvents. Removing one therefore also requires removing any Handles clause that
    ''' names it, or the class no longer compiles.
    ''' </summary>
    Private WithEvents labAbstandHorizontal1OLD As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents labAbstandVertikal1OLD As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents labAbstandHorizontal2OLD As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents labAbstandVertikal2OLD As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents labDachFormAuswahl As Galnelio.Controls.LabelLanguage
    Friend WithEvents rbpKrueppelwalmdach As Galnelio.Controls.RadioButton.RadioButtonPicture
    Private WithEvents labAbstandErsteHochsicke As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents labAbstandHochSicken As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents labBreiteHochsicke_mm As Galnelio.Controls.TextBoxDescValueUnitLanguage
    ''' <summary>
    ''' comboStahlqualitaet and comboMaterialart are ComboBoxLanguage fields with LabelLanguage
    ''' captions declared beside them. Changing a combo's type changes which events its Handles
    ''' clauses can bind to.
    ''' </summary>
    Private WithEvents comboStahlqualitaet As Galnelio.Controls.ComboBoxLanguage
    Private WithEvents comboMaterialart As Galnelio.Controls.ComboBoxLanguage
    Private WithEvents labStahlqualitaet As Galnelio.Controls.LabelLanguage
    Private WithEvents labMaterialart As Galnelio.Controls.LabelLanguage
    Friend WithEvents rbpAufstaenderung As Galnelio.Controls.RadioButton.RadioButtonPicture
    Friend WithEvents grpDachParameter As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents pRestlicheEingaben As Galnelio.Controls.Panel
    Friend WithEvents pZiegelraster As Galnelio.Controls.Panel
    Private WithEvents labStartpos As Galnelio.Controls.LabelLanguage
    Private WithEvents labAbstandHorizontalStartpunkt As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents comboStartpos As Galnelio.Controls.ComboBoxLanguage
    Private WithEvents labAbstandVertikalStartpunkt As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents labZiegelSichtbareBreite As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents labZiegelSichtbareLaenge As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents checkTrapezeindeckung As Galnelio.Controls.CheckBoxLanguage
    Private WithEvents labModulausrichtung As Galnelio.Controls.LabelLanguage
    Private WithEvents labDacheindeckung As Galnelio.Controls.LabelLanguage
    Private WithEvents comboDacheindeckung As Galnelio.Controls.ComboBoxLanguage
    ''' <summary>
    ''' This field and the other Quicktip fields use a different type than the Galnelio.Controls
    ''' fields, even though the name TextBoxDescValueUnitLanguage is the same. The full namespace
    ''' keeps them apart, so changing the namespace changes the type and its members.
    ''' </summary>
    Private WithEvents labDachHoehe As Galnelio.UserControls.Quicktip.TextBoxDescValueUnitLanguage
    Private WithEvents labAusrichtung As Galnelio.UserControls.Quicktip.TextBoxDescValueUnitLanguage
    Private WithEvents labBlechdicke As Galnelio.Controls.LabelLanguage
    Private WithEvents labBlechdicke_Einheit As Galnelio.Controls.LabelLanguage
    ''' <summary>
    ''' This is a plain Galnelio.Controls.ComboBox, unlike the other combo fields, which are
    ''' ComboBoxLanguage.
    ''' </summary>
    Private WithEvents comboBlechdicke As Galnelio.Controls.ComboBox
    ''' <summary>
    ''' The four margin fields use the Galnelio.Controls TextBoxDescValueUnitLanguage type, like the
    ''' tile and start-point fields above, rather than the Quicktip type used by labDachNeigung and
    ''' labDachkonstruktion.
    ''' </summary>
    Private WithEvents labLinkrand As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents labObenrand As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents labRechtrand As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents labUntenrand As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents labDachNeigung As Galnelio.UserControls.Quicktip.TextBoxDescValueUnitLanguage
    Private WithEvents labDachkonstruktion As Galnelio.UserControls.Quicktip.TextBoxDescValueUnitLanguage
    Private WithEvents ComboDachkonstruktion As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents pSparren As Galnelio.Controls.Panel
    ''' <summary>
    ''' TextboxDescValueUnitConverterLanguage is a separate type from TextBoxDescValueUnitLanguage.
    ''' Visual Basic names are case-insensitive, so the two differ by the Converter part of the
    ''' name, not by the spelling of Textbox. The four Sparren and Pfetten fields are the only ones
    ''' of this type in the class.
    ''' </summary>
    Private WithEvents labErstSparren As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Private WithEvents labSparrenAbstand As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents pPfetten As Galnelio.Controls.Panel
    Private WithEvents labErstPfetten As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Private WithEvents labPfettenAbstand As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents labSonnenEinfallswinkel As Galnelio.Controls.LabelLanguage
    ''' <summary>
    ''' The value field is Friend like labSonnenEinfallswinkel, while its unit label below is
    ''' Private. Only the value and its caption can be reached from elsewhere in the assembly.
    ''' </summary>
    Friend WithEvents numSonnenEinfallswinkel_Wert As Galnelio.Controls.NumericUpDown
    Private WithEvents labSonnenEinfallswinkel_Einheit As Galnelio.Controls.LabelLanguage
    Private WithEvents comboModulausrichtung As Galnelio.Controls.ComboBoxLanguage
    Private WithEvents labDescText As Galnelio.Controls.LabelLanguage
    ''' <summary>
    ''' labA through labE use the Quicktip type like labDachHoehe, not the Galnelio.Controls type
    ''' used by the margin and tile fields.
    ''' </summary>
    Private WithEvents labB As Galnelio.UserControls.Quicktip.TextBoxDescValueUnitLanguage
    Private WithEvents labA As Galnelio.UserControls.Quicktip.TextBoxDescValueUnitLanguage
    Private WithEvents labC As Galnelio.UserControls.Quicktip.TextBoxDescValueUnitLanguage
    Private WithEvents labD As Galnelio.UserControls.Quicktip.TextBoxDescValueUnitLanguage
    Private WithEvents labE As Galnelio.UserControls.Quicktip.TextBoxDescValueUnitLanguage
    Private WithEvents labLattungsHoehe_mm As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents panDummyScrol As Galnelio.Controls.Panel
    ''' <summary>
    ''' buDachAktuallisieren is a Private WithEvents ButtonLanguage. Any Handles clause for its
    ''' events must therefore be written inside UserGeneratorDaten.
    ''' </summary>
    Private WithEvents buDachAktuallisieren As Galnelio.Controls.ButtonLanguage
    Private WithEvents labHinweisGestellsystemPruefen As Galnelio.Controls.LabelLanguage

End Class
End Namespace
