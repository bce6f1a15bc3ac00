Namespace Galnelio
Partial Class UserGestellsystemObrotor
    Inherits Galnelio.UserControl

End Class
End Namespace
