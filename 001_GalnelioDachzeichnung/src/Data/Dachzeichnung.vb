#Region " Imports "

Imports System.Xml.Serialization

#End Region

Namespace Data

    Partial Public Class Dachzeichnung
        Implements IXmlSerializable

#Region " Subs and Functions "

        ''' <summary>
        ''' Erzeuge ein Dachabbild
        ''' </summary>
        ''' <param name="p_Dachart">Angabe der Dachart</param>
        ''' <param name="p_DachAbmessungen_a_mm">Seite A im Dach [mm]</param>
        ''' <param name="p_DachAbmessungen_b_mm">Seite B im Dach [mm]</param>
        ''' <param name="p_DachAbmessungen_c_mm">Seite C im Dach [mm] (Vorgabe 0)</param>
        ''' <param name="p_DachAbmessungen_d_mm">Seite D im Dach [mm] (Vorgabe 0)</param>
        ''' <param name="p_DachAbmessungen_e_mm">Seite E im Dach [mm] (Vorgabe 0)</param>
        Public Sub erzeugeDachEckpunkte( _
                ByVal p_Dachart As Galnelio.Typ.Dachart, _
                ByVal p_DachAbmessungen_a_mm As Decimal, _
                ByVal p_DachAbmessungen_b_mm As Decimal, _
                Optional ByVal p_DachAbmessungen_c_mm As Decimal = 0, _
                Optional ByVal p_DachAbmessungen_d_mm As Decimal = 0, _
                Optional ByVal p_DachAbmessungen_e_mm As Decimal = 0)

            ' Delegates to the overload that takes an extra Boolean, always passing False as the
            ' default option. All five sides go through unchanged, so omitted sides C, D and E
            ' arrive there as 0 mm.
            erzeugeDachEckpunkte(p_Dachart, False, p_DachAbmessungen_a_mm, p_DachAbmessungen_b_mm, p_DachAbmessungen_c_mm, p_DachAbmessungen_d_mm, p_DachAbmessungen_e_mm)

        End Sub

#End Region

    End Class

End Namespace
