' Adapts the shared Bundesnetzagentur registration print range for this language area, passing
' every constructor value straight to the base class and fixing the answers of the two bottom-left
' information hooks.
Namespace Galnelio.Sprache
Partial Public Class EEG_Abwicklung2

#Region "Print Range Anmeldung Bundesnetzagentur"
    ''' <summary>
    ''' Nested in EEG_Abwicklung2, this class keeps no state of its own; everything except the two
    ''' hooks is inherited unchanged.
    ''' </summary>
    Public Class PrintRangeAnmeldungBundesnetzagentur
        Inherits Galnelio.Druck.PrintRangeAnmeldungBundesnetzagentur2011

        ''' <summary>
        ''' All seventeen arguments are forwarded to the base constructor in the same order, so
        ''' adding or reordering a parameter means changing both signatures together.
        ''' </summary>
        Public Sub New(ByVal p_EEGAntrag As Boolean, p_Ueberschrift As List(Of String), ByVal p_Paragraph1 As String, ByVal p_Paragraph2 As String, ByVal p_NummeriertePunkte As Collections.Generic.Dictionary(Of Integer, System.Collections.Generic.List(Of System.Collections.Generic.List(Of String))), ByVal p_Strasse As String, ByVal p_Flurstueck As String, ByVal p_PLZ As String, ByVal p_Ort As String, ByVal p_NennleistungModule As Decimal, ByVal p_Rueckfragen As String, ByVal p_Email As String, ByVal p_Telefonisch As String, ByVal p_TelefonischZeit As String, ByVal p_Fax As String, ByVal p_FaxKosten As String, ByVal p_Schriftlich As String)
            MyBase.New(p_EEGAntrag, p_Ueberschrift, p_Paragraph1, p_Paragraph2, p_NummeriertePunkte, p_Strasse, p_Flurstueck, p_PLZ, p_Ort, p_NennleistungModule, p_Rueckfragen, p_Email, p_Telefonisch, p_TelefonischZeit, p_Fax, p_FaxKosten, p_Schriftlich)
        End Sub

        ''' <summary>
        ''' Always answers False, whatever values the constructor received, including p_EEGAntrag.
        ''' </summary>
        Public Overrides Function addInformationOnTheLeftBottom() As Boolean
            Return False
        End Function

        'wollen wir immer
        Public Overrides Function shouldPrintInformationOnTheLeftBottom() As Boolean
            ' Also fixed, independent of any constructor input, so callers of this subclass cannot
            ' switch the bottom-left printing off.
            Return True
        End Function

    End Class
#End Region

End Class
End Namespace
