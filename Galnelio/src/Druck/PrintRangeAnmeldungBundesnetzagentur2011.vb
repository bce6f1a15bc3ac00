Namespace Galnelio.Druck

    ''' <summary>
    ''' The range of a printout that registers the plant with the Bundesnetzagentur (the form of 2011): heading,
    ''' paragraphs, numbered points, the plant's address and module power, and the ways to ask back, which the
    ''' lower-left information block carries.
    ''' </summary>
    Public Class PrintRangeAnmeldungBundesnetzagentur2011

        Public ReadOnly Property EEGAntrag As Boolean
        Public ReadOnly Property Ueberschrift As List(Of String)
        Public ReadOnly Property Paragraph1 As String
        Public ReadOnly Property Paragraph2 As String
        Public ReadOnly Property NummeriertePunkte As Dictionary(Of Integer, List(Of List(Of String)))
        Public ReadOnly Property Strasse As String
        Public ReadOnly Property Flurstueck As String
        Public ReadOnly Property PLZ As String
        Public ReadOnly Property Ort As String
        Public ReadOnly Property NennleistungModule As Decimal
        Public ReadOnly Property Rueckfragen As String
        Public ReadOnly Property Email As String
        Public ReadOnly Property Telefonisch As String
        Public ReadOnly Property TelefonischZeit As String
        Public ReadOnly Property Fax As String
        Public ReadOnly Property FaxKosten As String
        Public ReadOnly Property Schriftlich As String

        Public Sub New(ByVal p_EEGAntrag As Boolean, p_Ueberschrift As List(Of String), ByVal p_Paragraph1 As String, ByVal p_Paragraph2 As String, ByVal p_NummeriertePunkte As Dictionary(Of Integer, List(Of List(Of String))), ByVal p_Strasse As String, ByVal p_Flurstueck As String, ByVal p_PLZ As String, ByVal p_Ort As String, ByVal p_NennleistungModule As Decimal, ByVal p_Rueckfragen As String, ByVal p_Email As String, ByVal p_Telefonisch As String, ByVal p_TelefonischZeit As String, ByVal p_Fax As String, ByVal p_FaxKosten As String, ByVal p_Schriftlich As String)
            EEGAntrag = p_EEGAntrag
            Ueberschrift = p_Ueberschrift
            Paragraph1 = p_Paragraph1
            Paragraph2 = p_Paragraph2
            NummeriertePunkte = p_NummeriertePunkte
            Strasse = p_Strasse
            Flurstueck = p_Flurstueck
            PLZ = p_PLZ
            Ort = p_Ort
            NennleistungModule = p_NennleistungModule
            Rueckfragen = p_Rueckfragen
            Email = p_Email
            Telefonisch = p_Telefonisch
            TelefonischZeit = p_TelefonischZeit
            Fax = p_Fax
            FaxKosten = p_FaxKosten
            Schriftlich = p_Schriftlich
        End Sub

        ''' <summary>Whether the lower-left information block gets content of its own added.</summary>
        Public Overridable Function addInformationOnTheLeftBottom() As Boolean
            Return True
        End Function

        ''' <summary>Whether the lower-left information block is printed.</summary>
        Public Overridable Function shouldPrintInformationOnTheLeftBottom() As Boolean
            Return False
        End Function

    End Class

End Namespace
