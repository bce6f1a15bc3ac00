<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssistentAusgabeSeriennummer
    Inherits AssistentBase

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tbSeriennummer = New System.Windows.Forms.TextBox()
        Me.labSeriennummer = New System.Windows.Forms.Label()
        Me.labSeriennummerHinweis = New System.Windows.Forms.Label()
        Me.cbSeriennummerSpeichern = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'tbSeriennummer
        '
        Me.tbSeriennummer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSeriennummer.Location = New System.Drawing.Point(8, 67)
        Me.tbSeriennummer.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.tbSeriennummer.Name = "tbSeriennummer"
        Me.tbSeriennummer.Size = New System.Drawing.Size(411, 20)
        Me.tbSeriennummer.TabIndex = 10
        '
        'labSeriennummer
        '
        Me.labSeriennummer.Location = New System.Drawing.Point(8, 44)
        Me.labSeriennummer.Name = "labSeriennummer"
        Me.labSeriennummer.Size = New System.Drawing.Size(411, 20)
        Me.labSeriennummer.TabIndex = 9
        Me.labSeriennummer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labSeriennummerHinweis
        '
        Me.labSeriennummerHinweis.Location = New System.Drawing.Point(8, 89)
        Me.labSeriennummerHinweis.Name = "labSeriennummerHinweis"
        Me.labSeriennummerHinweis.Size = New System.Drawing.Size(411, 58)
        Me.labSeriennummerHinweis.TabIndex = 14
        '
        'cbSeriennummerSpeichern
        '
        Me.cbSeriennummerSpeichern.Checked = True
        Me.cbSeriennummerSpeichern.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSeriennummerSpeichern.Location = New System.Drawing.Point(8, 150)
        Me.cbSeriennummerSpeichern.Name = "cbSeriennummerSpeichern"
        Me.cbSeriennummerSpeichern.Size = New System.Drawing.Size(411, 20)
        Me.cbSeriennummerSpeichern.TabIndex = 15
        Me.cbSeriennummerSpeichern.UseVisualStyleBackColor = True
        '
        'AssistentAusgabeSeriennummer
        '
        Me.Controls.Add(Me.cbSeriennummerSpeichern)
        Me.Controls.Add(Me.labSeriennummerHinweis)
        Me.Controls.Add(Me.tbSeriennummer)
        Me.Controls.Add(Me.labSeriennummer)
        Me.Name = "AssistentAusgabeSeriennummer"
        Me.Controls.SetChildIndex(Me.labSeriennummer, 0)
        Me.Controls.SetChildIndex(Me.tbSeriennummer, 0)
        Me.Controls.SetChildIndex(Me.labSeriennummerHinweis, 0)
        Me.Controls.SetChildIndex(Me.cbSeriennummerSpeichern, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbSeriennummer As System.Windows.Forms.TextBox
    Friend WithEvents labSeriennummer As System.Windows.Forms.Label
    Friend WithEvents labSeriennummerHinweis As System.Windows.Forms.Label
    Friend WithEvents cbSeriennummerSpeichern As System.Windows.Forms.CheckBox

End Class
