Partial Class UserGestellsystemObrotor
    Inherits Galnelio.UserControl

End Class
