Namespace GSysDatas

    ''' <summary>
    ''' Montage eines PV-Moduls: hochkant oder quer.
    ''' </summary>
    Public Enum enumModulmontage
        HOCHKANT
        QUERKANT
    End Enum

End Namespace
