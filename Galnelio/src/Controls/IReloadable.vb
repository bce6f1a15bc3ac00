' Control contracts for reload, save and reset, plus switching displayed units to a given unit
' system.
Namespace Galnelio.Controls

    Public Interface IReloadable
        Sub ReloadMe()
        Sub SaveMe()
        Sub ResetMe()
    End Interface

    Public Interface IUnitConvertable
        Sub SetDisplayUnitToChosenSystem(ByVal p_ZielEinheitensystem As Galnelio.Typ.Einheitensystem)
    End Interface

End Namespace
