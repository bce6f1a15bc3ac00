<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssistentAnforderungPerFax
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.labSpeicherort = New System.Windows.Forms.TextBox()
        Me.buSpeicherortDurchsuchen = New System.Windows.Forms.Button()
        Me.tbSpeicherort = New System.Windows.Forms.TextBox()
        Me.cbFaxVorlageAnzeigen = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'labSpeicherort
        '
        Me.labSpeicherort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labSpeicherort.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.labSpeicherort.Location = New System.Drawing.Point(8, 48)
        Me.labSpeicherort.Margin = New System.Windows.Forms.Padding(8)
        Me.labSpeicherort.Multiline = True
        Me.labSpeicherort.Name = "labSpeicherort"
        Me.labSpeicherort.ReadOnly = True
        Me.labSpeicherort.Size = New System.Drawing.Size(408, 61)
        Me.labSpeicherort.TabIndex = 16
        '
        'buSpeicherortDurchsuchen
        '
        Me.buSpeicherortDurchsuchen.Location = New System.Drawing.Point(391, 120)
        Me.buSpeicherortDurchsuchen.Name = "buSpeicherortDurchsuchen"
        Me.buSpeicherortDurchsuchen.Size = New System.Drawing.Size(25, 23)
        Me.buSpeicherortDurchsuchen.TabIndex = 27
        Me.buSpeicherortDurchsuchen.UseVisualStyleBackColor = True
        '
        'tbSpeicherort
        '
        Me.tbSpeicherort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSpeicherort.Location = New System.Drawing.Point(8, 122)
        Me.tbSpeicherort.Name = "tbSpeicherort"
        Me.tbSpeicherort.ReadOnly = True
        Me.tbSpeicherort.Size = New System.Drawing.Size(377, 20)
        Me.tbSpeicherort.TabIndex = 26
        '
        'cbFaxVorlageAnzeigen
        '
        Me.cbFaxVorlageAnzeigen.Checked = True
        Me.cbFaxVorlageAnzeigen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbFaxVorlageAnzeigen.Location = New System.Drawing.Point(8, 158)
        Me.cbFaxVorlageAnzeigen.Name = "cbFaxVorlageAnzeigen"
        Me.cbFaxVorlageAnzeigen.Size = New System.Drawing.Size(408, 24)
        Me.cbFaxVorlageAnzeigen.TabIndex = 28
        Me.cbFaxVorlageAnzeigen.UseVisualStyleBackColor = True
        '
        'AssistentAnforderungPerFax
        '
        Me.Controls.Add(Me.cbFaxVorlageAnzeigen)
        Me.Controls.Add(Me.buSpeicherortDurchsuchen)
        Me.Controls.Add(Me.tbSpeicherort)
        Me.Controls.Add(Me.labSpeicherort)
        Me.Name = "AssistentAnforderungPerFax"
        Me.Controls.SetChildIndex(Me.labSpeicherort, 0)
        Me.Controls.SetChildIndex(Me.tbSpeicherort, 0)
        Me.Controls.SetChildIndex(Me.buSpeicherortDurchsuchen, 0)
        Me.Controls.SetChildIndex(Me.cbFaxVorlageAnzeigen, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labSpeicherort As System.Windows.Forms.TextBox
    Friend WithEvents buSpeicherortDurchsuchen As System.Windows.Forms.Button
    Friend WithEvents tbSpeicherort As System.Windows.Forms.TextBox
    Friend WithEvents cbFaxVorlageAnzeigen As System.Windows.Forms.CheckBox

End Class
