Partial Class UserRoofComplete
    Inherits System.Windows.Forms.UserControl

    Public WithEvents RoofElemente1 As RoofElemente
End Class
