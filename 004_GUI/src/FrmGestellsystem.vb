''' <summary>
''' The dialog that a mounting-system panel (IUserGestellsystemTyp) names as its Parent: it shows
''' the panel and closes with OK or Abbrechen.
''' </summary>
Public Class FrmGestellsystem
    Inherits FrmBase

    Public Sub New(ByVal p_Panel As Galnelio.IUserGestellsystemTyp)
        Dim panel As Control = DirectCast(p_Panel, Control)
        ClientSize = New Size(panel.Width, panel.Height + 45)
        panel.Dock = DockStyle.Top
        Controls.Add(panel)
        p_Panel.Parent = Me
    End Sub

End Class
