Namespace Galnelio.Controls

    ''' <summary>A panel holding a picture box, such as for a map, that shows its picture filling the panel in its proportions.</summary>
    Public Class PanelWithPictureBox
        Inherits System.Windows.Forms.Panel

        Public ReadOnly PictureBox As New System.Windows.Forms.PictureBox()

        Public Sub New()
            PictureBox.Dock = DockStyle.Fill
            PictureBox.SizeMode = PictureBoxSizeMode.Zoom
            Controls.Add(PictureBox)
        End Sub

    End Class

End Namespace
