''' <summary>
''' The dialog of the mounting system, which a mounting-system panel (IUserGestellsystemTyp) names
''' as its Parent.
''' </summary>
Public Class FrmGestellsystem
    Inherits FrmBase
End Class
