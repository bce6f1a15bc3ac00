''' <summary>
''' Defines the compass directions, value ranges and the edge and parapet system choices, plus two
''' functions that derive those choices. getSystemWahlRand turns an edge distance and an edge-zone
''' width into a SystemWahlRand. getKombinationSystemWahlRandAttika then pairs that result with a
''' SystemWahlAttika to give one of six combined values.
''' </summary>
Public Module modEnum
    ''' <summary>
    ''' The numbering is not contiguous: 4 is unassigned and the diagonal directions run from 5 to
    ''' 8, so a plain 0..N loop over the values does not match the members.
    ''' </summary>
    Public Enum Himmelsrichtung
        Nord = 0
        Sued = 1
        Ost = 2
        West = 3
        NordOst = 5
        NordWest = 6
        SuedOst = 7
        SuedWest = 8
    End Enum

    Public Enum WerteBereich
        Blockwerte = 0
        ReihenWerte = 1
        EinzelWerte = 2
    End Enum

    Public Enum KombinationSystemWahlRandAttika
        KLRA_ATT = 0
        KLRA_ATM = 1
        KLRA_ATH = 2
        GRRA_ATT = 3
        GRRA_ATM = 4
        GRRA_ATH = 5
    End Enum

    Public Enum SystemWahlRand
        KLRA = 0
        GRRA = 1
    End Enum

    Public Enum SystemWahlAttika
        ATT = 0
        ATM = 1
        ATH = 2
    End Enum

    Public Function getSystemWahlRand(p_Randabstand_mm As Double, p_Randzone_mm As Double) As SystemWahlRand
        ' Equality counts as inside the zone. For example, 500 mm against a 500 mm zone gives
        ' KLRA, and 501 mm gives GRRA.
        If p_Randabstand_mm <= p_Randzone_mm Then
            Return SystemWahlRand.KLRA
        Else
            Return SystemWahlRand.GRRA
        End If
    End Function

    ''' <summary>
    ''' The combined value always equals Rand * 3 + Attika, so GRRA (1) with ATH (2) gives 5
    ''' (GRRA_ATH). An input outside the defined members matches no branch, so the function returns
    ''' the enum default 0 (KLRA_ATT).
    ''' </summary>
    Public Function getKombinationSystemWahlRandAttika(p_SystemWahlRand As SystemWahlRand, p_SystemWahlAttika As SystemWahlAttika) As KombinationSystemWahlRandAttika

        If p_SystemWahlRand = SystemWahlRand.KLRA AndAlso p_SystemWahlAttika = SystemWahlAttika.ATT Then
            Return KombinationSystemWahlRandAttika.KLRA_ATT
        ElseIf p_SystemWahlRand = SystemWahlRand.KLRA AndAlso p_SystemWahlAttika = SystemWahlAttika.ATM Then
            Return KombinationSystemWahlRandAttika.KLRA_ATM
        ElseIf p_SystemWahlRand = SystemWahlRand.KLRA AndAlso p_SystemWahlAttika = SystemWahlAttika.ATH Then
            Return KombinationSystemWahlRandAttika.KLRA_ATH
        ElseIf p_SystemWahlRand = SystemWahlRand.GRRA AndAlso p_SystemWahlAttika = SystemWahlAttika.ATT Then
            Return KombinationSystemWahlRandAttika.GRRA_ATT
        ElseIf p_SystemWahlRand = SystemWahlRand.GRRA AndAlso p_SystemWahlAttika = SystemWahlAttika.ATM Then
            Return KombinationSystemWahlRandAttika.GRRA_ATM        'GRRA_ATM
        ElseIf p_SystemWahlRand = SystemWahlRand.GRRA AndAlso p_SystemWahlAttika = SystemWahlAttika.ATH Then
            Return KombinationSystemWahlRandAttika.GRRA_ATH
        End If

    End Function

End Module
