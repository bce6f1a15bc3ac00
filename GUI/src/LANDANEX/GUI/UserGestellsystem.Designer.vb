Namespace LANDANEX.GUI
    Partial Class UserGestellsystem
        Inherits Galnelio.UserControl
        Implements Galnelio.IUserGestellsystemTyp

    End Class
End Namespace
