' Defines row ranges O, OM and M, three column ranges, and their nine combinations.
Namespace Mach1FastWest

    Public Enum ReihenBereich
        O
        OM
        M
    End Enum

    Public Enum SpaltenBereich
        eins
        zwei
        drei
    End Enum

    ''' <summary>
    ''' Default values follow row index times three plus column index, so OM2 is 1*3+1 = 4.
    ''' </summary>
    Public Enum BereichKombiniert
        O1
        O2
        O3
        OM1
        OM2
        OM3
        M1
        M2
        M3
    End Enum

End Namespace
