Namespace Galnelio.Controls

    ''' <summary>Shows the position of a PV object; Modus tells which object it follows.</summary>
    Public Class PVObjektPosition
        Inherits DesignUserControl

        Public Enum PVObjektPositionModus
            Dachpunkt
        End Enum

        Public Property Modus As PVObjektPositionModus

    End Class

End Namespace
