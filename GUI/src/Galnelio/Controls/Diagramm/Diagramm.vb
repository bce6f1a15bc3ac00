Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Namespace Galnelio.Controls.Diagramm
    ''' <summary>Ein Diagramm bestehend aus X-Achse, Y1-Achse, Y2-Achse, Legende
    ''' Dieses Control ist dazu gedacht als Grundlage für alle Diagramm-Entwicklungen.
    ''' </summary>
    ''' <commentobject type="control" /> 
    Partial Public Class Diagramm
        Inherits System.Windows.Forms.UserControl
        Implements Galnelio.Language.IControlMultiLanguage

#Region "Ereignisse"

        ''' <summary>Tritt ein wenn in der Zwischenablage Werte kopiert werden</summary>
        ''' <param name="sender">Das Control dem die Werte gehören</param>
        ''' <param name="data">Die kopierten Werte</param>
        Public Delegate Sub DataCopyedToClipboardEventHandler(ByVal sender As Object, ByVal data As DataObject)

        ''' <summary>
        ''' Tritt ein wenn ein Fehler im Diagramm-Control aufgetreten ist.
        ''' </summary>
        ''' <param name="sender">Das Control in dem der Fehler aufgetreten ist.</param>
        ''' <param name="errorID">Eine ID vom Typ Errors welche den Fehler beschreibt.</param>
        Public Delegate Sub ErrorOccurredEventHandler(ByVal sender As Object, ByVal errorID As Diagramm.Errors)

        ''' <summary>
        ''' Has the same parameters as MouseEventHandler, so any method written for that handler can
        ''' be attached here. The two delegate types are still distinct, so an existing
        ''' MouseEventHandler instance cannot be assigned directly.
        ''' </summary>
        Public Delegate Sub MouseIsUpEventHandler(ByVal sender As Object, ByVal e As MouseEventArgs)
#End Region

        ''' <summary>
        ''' Fehler die innerhalb des Diagramms auftreten.
        ''' </summary>
        Public Enum Errors
            ''' <summary>
            ''' OK comes first without an explicit value, so it is 0 and therefore the default of
            ''' Errors: an unset Errors variable reads as OK. The other members are numbered by
            ''' position, so inserting or reordering members changes the numbers of those after
            ''' them.
            ''' </summary>
            <Description("Alles OK")> OK

            ''' <summary>Der zu zeichnende Text ist zu groß für das Rechteck in dem er gezeichnet wird Werte X-Achse</summary>
            <Description("Text zu groß für Rechteck, Werte X-Achse")> TextZuGrossFuerRechteck_WerteXAchse

            ''' <summary>Der zu zeichnende Text ist zu groß für das Rechteck in dem er gezeichnet wird Werte Y1-Achse</summary>
            <Description("Text zu groß für Rechteck, Werte Y1-Achse")> TextZuGrossFuerRechteck_WerteY1Achse

            ''' <summary>Der zu zeichnende Text ist zu groß für das Rechteck in dem er gezeichnet wird Werte Y2-Achse</summary>
            <Description("Text zu groß für Rechteck, Werte Y2-Achse")> TextZuGrossFuerRechteck_WerteY2Achse

            ''' <summary>Die Legende ist größer als die Beschriftungsgröße der Legende (Beschriftungmin)</summary>
            <Description("Text zu groß für Die Legende")> TextZuGrossFuerDieLegende

            ''' <summary>Transparenz zu hoch stellen </summary>
            <Description("Transparenz zu hoch")> TransparenzZuHoch

            ''' <summary>Nur Marker sollen gezeichnet werden, aber Marker sind nicht sichtbar</summary>
            <Description("Wenn nur Marker gezeichnet werden soll dann muss MarkerVisible auf true sein")> MarkerNotDrawn
        End Enum

    End Class
End Namespace
