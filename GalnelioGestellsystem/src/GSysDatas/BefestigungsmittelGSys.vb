Namespace GSysDatas
''' <summary>
''' Kleinster und größter Abstand der Befestigungsmittel (Dachhaken) entlang waagerechter und
''' senkrechter Schienen in mm.
''' </summary>
Public Class BefestigungsmittelGSys
    Public Property MinAbstand_horizontal_mm As Decimal
    Public Property MaxAbstand_horizontal_mm As Decimal
    Public Property MinAbstand_vertikal_mm As Decimal
    Public Property MaxAbstand_vertikal_mm As Decimal
End Class
End Namespace
