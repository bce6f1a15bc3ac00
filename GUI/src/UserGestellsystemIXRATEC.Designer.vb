Partial Class UserGestellsystemIXRATEC
    Inherits Galnelio.UserControl
    Implements Galnelio.IUserGestellsystemTyp

End Class
