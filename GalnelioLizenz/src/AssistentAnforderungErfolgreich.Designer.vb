<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssistentAnforderungErfolgreich
    Inherits AssistentBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich. Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AssistentAnforderungErfolgreich))
        Me.tbEmailStatus = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'tbEmailStatus
        '
        Me.tbEmailStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbEmailStatus.Location = New System.Drawing.Point(8, 48)
        Me.tbEmailStatus.Margin = New System.Windows.Forms.Padding(8)
        Me.tbEmailStatus.Multiline = True
        Me.tbEmailStatus.Name = "tbEmailStatus"
        Me.tbEmailStatus.ReadOnly = True
        Me.tbEmailStatus.Size = New System.Drawing.Size(414, 134)
        Me.tbEmailStatus.TabIndex = 17
        '
        'AssistentAnforderungErfolgreich
        '
        Me.Controls.Add(Me.tbEmailStatus)
        Me.Name = "AssistentAnforderungErfolgreich"
        Me.Controls.SetChildIndex(Me.tbEmailStatus, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tbEmailStatus As System.Windows.Forms.TextBox
End Class
