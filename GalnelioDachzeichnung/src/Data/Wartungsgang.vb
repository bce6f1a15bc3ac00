Option Strict On

Namespace Data
    ''' <summary>
    ''' Maintenance aisle on the roof: a strip that modules must leave free.
    ''' </summary>
    Public Class Wartungsgang
        Inherits Item
    End Class
End Namespace
