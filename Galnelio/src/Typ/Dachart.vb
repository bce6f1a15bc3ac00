Namespace Galnelio.Typ

    ''' <summary>
    ''' Outline of a roof face, with the meaning of its sides A to E (see
    ''' Galnelio.Dachzeichnung.Data.Dachzeichnung.erzeugeDachEckpunkte).
    ''' </summary>
    Public Enum Dachart
        ''' <summary>A width, B height.</summary>
        Rechteck
        ''' <summary>A base, B left side, C right side.</summary>
        Dreieck
        ''' <summary>A base, B top edge centred above it, C height.</summary>
        Trapez
        ''' <summary>A base, B height, C offset of the top edge to the right.</summary>
        Parallelogramm
        ''' <summary>A base, B right side, C distance of the ridge point from the left, D its height, E left side.</summary>
        Fuenfeck
    End Enum

End Namespace
