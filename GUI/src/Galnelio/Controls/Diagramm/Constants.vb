' Enumerations for diagram settings: target y axis, chart kind, legend corner and data-point
' marker shape.
Namespace Galnelio.Controls.Diagramm
    Public Enum ZuWelcherYAchse
        y1Achse
        y2Achse
    End Enum

    Public Enum DiagrammTypen
        Liniendiagramm
        Balkendiagramm

    End Enum

    Public Enum enumLegendePosition
        obenLinks
        obenRechts
        untenLinks
        untenRechts
    End Enum

    Public Enum enumMarker
        ''' <summary>
        ''' Keine is 0, so an unset marker field means no marker.
        ''' </summary>
        Keine
        KreisLeer
        KreiseGefüllt
        QuadratLeer
        QuadratGefüllt
        VertikalerStrich
        HorizontalerStrich
        KreuzQuerr
        KreuzNormal

    End Enum

End Namespace
