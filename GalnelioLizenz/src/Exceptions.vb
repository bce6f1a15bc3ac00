''' <summary>
''' Basisoberklasse
''' </summary>
Public Class Exception
    Inherits System.Exception

End Class

''' <summary>
''' Servicelizenz nicht vorhandene
''' </summary>
Public Class LicenseNotValid
    Inherits Exception

End Class

''' <summary>
''' Diese Ausnahme wird geworfen, wenn die maximale Anzahl an falschen Aktivierungscodeversuchen überschritten wurde
''' </summary>
Public Class MaxAttemptsWrongActivationKeyException
    Inherits Exception

End Class

''' <summary>
''' Die Version des Programms ist zu hoch, vermutlich Runtime Fake.
''' </summary>
Public Class ProgrammVersionZuHoch
    Inherits Exception

End Class
