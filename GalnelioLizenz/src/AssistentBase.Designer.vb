<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssistentBase
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso m_components IsNot Nothing Then
                m_components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents labHeadline As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private m_components As System.ComponentModel.IContainer

    Friend WithEvents pWorkingArea As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.labHeadline = New System.Windows.Forms.Label
        Me.pWorkingArea = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'labHeadline
        '
        Me.labHeadline.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labHeadline.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labHeadline.Location = New System.Drawing.Point(0, 0)
        Me.labHeadline.Name = "labHeadline"
        Me.labHeadline.Size = New System.Drawing.Size(430, 40)
        Me.labHeadline.TabIndex = 0
        Me.labHeadline.Text = "<in DesignMode>"
        Me.labHeadline.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pWorkingArea
        '
        Me.pWorkingArea.Location = New System.Drawing.Point(0, 40)
        Me.pWorkingArea.Margin = New System.Windows.Forms.Padding(0)
        Me.pWorkingArea.Name = "pWorkingArea"
        Me.pWorkingArea.Size = New System.Drawing.Size(430, 150)
        Me.pWorkingArea.TabIndex = 1
        '
        'AssistentBase
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.pWorkingArea)
        Me.Controls.Add(Me.labHeadline)
        Me.Name = "AssistentBase"
        Me.Size = New System.Drawing.Size(430, 190)
        Me.ResumeLayout(False)

    End Sub

End Class
