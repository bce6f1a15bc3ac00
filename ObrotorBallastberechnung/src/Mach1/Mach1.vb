' Defines row ranges N, M and S, three column ranges, and an enum naming their nine combinations.
Namespace Mach1

    Public Enum ReihenBereich
        N
        M
        S
    End Enum

    Public Enum SpaltenBereich
        eins
        zwei
        drei
    End Enum

    Public Enum BereichKombiniert
        N1
        N2
        N3
        M1
        M2
        M3
        S1
        S2
        S3
    End Enum

End Namespace
