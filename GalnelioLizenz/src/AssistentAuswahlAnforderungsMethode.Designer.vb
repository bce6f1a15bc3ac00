<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssistentAuswahlAnforderungsMethode
    Inherits AssistentBase

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents radioAnforderungPerFax As System.Windows.Forms.RadioButton
    Friend WithEvents radioAnforderungPerTelefon As System.Windows.Forms.RadioButton
    Friend WithEvents radioAnforderungPerEmail As System.Windows.Forms.RadioButton

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.radioAnforderungPerEmail = New System.Windows.Forms.RadioButton()
        Me.radioAnforderungPerFax = New System.Windows.Forms.RadioButton()
        Me.radioAnforderungPerTelefon = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'radioAnforderungPerEmail
        '
        Me.radioAnforderungPerEmail.Location = New System.Drawing.Point(8, 44)
        Me.radioAnforderungPerEmail.Name = "radioAnforderungPerEmail"
        Me.radioAnforderungPerEmail.Size = New System.Drawing.Size(411, 45)
        Me.radioAnforderungPerEmail.TabIndex = 0
        Me.radioAnforderungPerEmail.TabStop = True
        Me.radioAnforderungPerEmail.UseVisualStyleBackColor = True
        '
        'radioAnforderungPerFax
        '
        Me.radioAnforderungPerFax.Location = New System.Drawing.Point(8, 92)
        Me.radioAnforderungPerFax.Name = "radioAnforderungPerFax"
        Me.radioAnforderungPerFax.Size = New System.Drawing.Size(411, 45)
        Me.radioAnforderungPerFax.TabIndex = 1
        Me.radioAnforderungPerFax.TabStop = True
        Me.radioAnforderungPerFax.UseVisualStyleBackColor = True
        '
        'radioAnforderungPerTelefon
        '
        Me.radioAnforderungPerTelefon.Location = New System.Drawing.Point(8, 140)
        Me.radioAnforderungPerTelefon.Name = "radioAnforderungPerTelefon"
        Me.radioAnforderungPerTelefon.Size = New System.Drawing.Size(411, 45)
        Me.radioAnforderungPerTelefon.TabIndex = 2
        Me.radioAnforderungPerTelefon.TabStop = True
        Me.radioAnforderungPerTelefon.UseVisualStyleBackColor = True
        '
        'AssistentAuswahlAnforderungsMethode
        '
        Me.Controls.Add(Me.radioAnforderungPerTelefon)
        Me.Controls.Add(Me.radioAnforderungPerFax)
        Me.Controls.Add(Me.radioAnforderungPerEmail)
        Me.Name = "AssistentAuswahlAnforderungsMethode"
        Me.Controls.SetChildIndex(Me.radioAnforderungPerEmail, 0)
        Me.Controls.SetChildIndex(Me.radioAnforderungPerFax, 0)
        Me.Controls.SetChildIndex(Me.radioAnforderungPerTelefon, 0)
        Me.ResumeLayout(False)
    End Sub

End Class
