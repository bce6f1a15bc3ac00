' Holds the stored state of a Haken article as a partial class deriving from
' Galnelio.Artikel.Haken. It declares a protected XML element name, two public article-number
' constants, private per-instance fields for dimensions, screw data, variant and statics table,
' and shared string collections. None of the fields has an initializer, so numbers start at zero,
' Booleans at False and references at Nothing until they are assigned.
Namespace Calnovia.Artikel

    Partial Public Class Haken
        Inherits Galnelio.Artikel.Haken

#Region "Fields"
        'XElement-names
#Region "XElement-names"
        ''' <summary>
        ''' Being Protected lets derived classes use the same element name, and its value is fixed
        ''' at compile time.
        ''' </summary>
        Protected Const c_XML_ELEMENT_STATIKWERTETABELLE As String = "StatikWerteTabelle"
#End Region

        'Hakennummer
#Region "Hakennummer"

        '''<summary>
        ''' Hakennummer für FIX 2000 KlickTop
        '''</summary>
        Public Const c_ARTNUM_113002_000_FIX2000_KLICKTOP As String = "113002-000"
        ''' <summary>
        ''' Matches the preceding number except for the last three digits, so the two differ by
        ''' suffix alone.
        ''' </summary>
        Public Const c_ARTNUM_113002_001_FIX2000_KLICKTOP_MIT_GUMMI As String = "113002-001"
#End Region

#Region "Private"
        Private m_MitAufsitz As Boolean

        ''' <summary>
        ''' Starts as Nothing, so it must be assigned before any member of it is used.
        ''' </summary>
        Private m_StatikWerteTabelle As Galnelio.Statik.StatikWerteTabelle

        Private m_GestellsystemArt As Galnelio.Typ.GestellsystemArt

        ''' <summary>
        ''' The _mm suffix marks millimetre lengths, while the Min and Max pairs bound the Schenkel2
        ''' and Schenkel4 values.
        ''' </summary>
        Private m_Hakenbreite_mm As Double
        Private m_Dicke_t_mm As Double
        Private m_Schenkel1_mm As Double
        Private m_Schenkel2Min_mm As Double
        Private m_Schenkel2Max_mm As Double
        Private m_Schenkel3_mm As Double
        Private m_Schenkel4Min_mm As Double
        Private m_Schenkel4Max_mm As Double
        Private m_Fussplatte_mm As Double
        Private m_E1_mm As Double
        Private m_E2_mm As Double

        ''' <summary>
        ''' Kept as Integer because it is a whole count, unlike the Double measures around it.
        ''' </summary>
        Private m_Schraubenanzahl_stueck As Integer
        Private m_Neigung_grad As Double
        Private m_FussplatteGeschw As Boolean

        Private m_Lloch_mm As Double
        Private m_ElochAussen_mm As Double
        Private m_Schnitt1EInnen_mm As Double
        Private m_Schnitt1EAussen_mm As Double

        Private m_KlickTopVariante As Variante
        Private m_KlickTopArtikelnummer As String

        Private m_Trapzeblechhalter_a_mm As Double
        Private m_Trapzeblechhalter_b_mm As Double
        Private m_Trapzeblechhalter_c_mm As Double
        Private m_Trapzeblechhalter_d_mm As Double
        Private m_Wellenraster_cm As Double

        ''' <summary>
        ''' Decimal rather than Double, so these screw sizes keep exact decimal digits.
        ''' </summary>
        Private m_SchraubenDurchmesser_mm As Decimal
        Private m_SchraubenLaenge_mm As Decimal

#End Region

        ''' <summary>
        ''' Each Shared collection belongs to the class and is shared by all instances, so a change
        ''' made through one instance is seen by every other.
        ''' </summary>
        Private Shared HakenStandard As ICollection(Of String)
        Private Shared RapidHakenVertikal As ICollection(Of String)
        Private Shared Rapidhaken As ICollection(Of String)
        'Hiermit können Haken zugewiesen werden die auf spezielle
        'Dachstein/Dachziegel gehen.
        Private Shared frankfurterPfanne As ICollection(Of String)
        Private Shared biberschwanz As ICollection(Of String)
        Private Shared moench_nonne As ICollection(Of String)
        Private Shared bitumen As ICollection(Of String)
        Private Shared tegalit As ICollection(Of String)
        Private Shared schiefer As ICollection(Of String)
        Private Shared welldach As ICollection(Of String)
        Private Shared doppelWelldach As ICollection(Of String)
        Private Shared trapeze As ICollection(Of String)
        Private Shared falze As ICollection(Of String)
        Private Shared kalzip As ICollection(Of String)

        Private Shared klemmen As ICollection(Of String)
        Private Shared stockschraube As ICollection(Of String)

        Private Shared fixPlan As ICollection(Of String)
        Private Shared flachdach As ICollection(Of String)

        ''' <summary>
        ''' Declared as an array, unlike its ICollection neighbours, so its length is fixed once it
        ''' is created.
        ''' </summary>
        Private Shared HakenMitAufliegenMoeglich() As String
        Private Shared sparrenGeeignet As ICollection(Of String)
        Private Shared pfettenGeeignet As ICollection(Of String)
        Private Shared blechGeeignet As ICollection(Of String)

        Private Shared SingleFix As ICollection(Of String)
        Private Shared SingleFixMitSchiene As ICollection(Of String)
#End Region


    End Class

End Namespace
