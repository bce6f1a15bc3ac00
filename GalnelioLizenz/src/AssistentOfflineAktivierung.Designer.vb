<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssistentOfflineAktivierung
    Inherits Galnelio.Lizenz.AssistentBase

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
        Me.tbSeriennummer = New System.Windows.Forms.TextBox()
        Me.labSeriennummer = New System.Windows.Forms.Label()
        Me.tbAktivierungscode = New System.Windows.Forms.TextBox()
        Me.labAktivierungscode = New System.Windows.Forms.Label()
        Me.labSeriennummerMuster = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        ' 
        ' tbSeriennummer
        ' 
        Me.tbSeriennummer.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.tbSeriennummer.Location = New System.Drawing.Point(8, 82)
        Me.tbSeriennummer.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.tbSeriennummer.Name = "tbSeriennummer"
        Me.tbSeriennummer.Size = New System.Drawing.Size(411, 20)
        Me.tbSeriennummer.TabIndex = 10
        ' 
        ' labSeriennummer
        ' 
        Me.labSeriennummer.Location = New System.Drawing.Point(8, 44)
        Me.labSeriennummer.Name = "labSeriennummer"
        Me.labSeriennummer.Size = New System.Drawing.Size(411, 35)
        Me.labSeriennummer.TabIndex = 9
        Me.labSeriennummer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' tbAktivierungscode
        ' 
        Me.tbAktivierungscode.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.tbAktivierungscode.Location = New System.Drawing.Point(8, 168)
        Me.tbAktivierungscode.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.tbAktivierungscode.Name = "tbAktivierungscode"
        Me.tbAktivierungscode.Size = New System.Drawing.Size(411, 20)
        Me.tbAktivierungscode.TabIndex = 12
        ' 
        ' labAktivierungscode
        ' 
        Me.labAktivierungscode.Location = New System.Drawing.Point(8, 130)
        Me.labAktivierungscode.Name = "labAktivierungscode"
        Me.labAktivierungscode.Size = New System.Drawing.Size(411, 35)
        Me.labAktivierungscode.TabIndex = 11
        Me.labAktivierungscode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' labSeriennummerMuster
        ' 
        Me.labSeriennummerMuster.Location = New System.Drawing.Point(8, 104)
        Me.labSeriennummerMuster.Name = "labSeriennummerMuster"
        Me.labSeriennummerMuster.Size = New System.Drawing.Size(411, 20)
        Me.labSeriennummerMuster.TabIndex = 13
        Me.labSeriennummerMuster.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' AssistentOfflineAktivierung
        ' 
        Me.Controls.Add(Me.labSeriennummerMuster)
        Me.Controls.Add(Me.tbAktivierungscode)
        Me.Controls.Add(Me.labAktivierungscode)
        Me.Controls.Add(Me.tbSeriennummer)
        Me.Controls.Add(Me.labSeriennummer)
        Me.Name = "AssistentOfflineAktivierung"
        Me.Controls.SetChildIndex(Me.labSeriennummer, 0)
        Me.Controls.SetChildIndex(Me.tbSeriennummer, 0)
        Me.Controls.SetChildIndex(Me.labAktivierungscode, 0)
        Me.Controls.SetChildIndex(Me.tbAktivierungscode, 0)
        Me.Controls.SetChildIndex(Me.labSeriennummerMuster, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents tbSeriennummer As System.Windows.Forms.TextBox
    Friend WithEvents labSeriennummer As System.Windows.Forms.Label
    Friend WithEvents tbAktivierungscode As System.Windows.Forms.TextBox
    Friend WithEvents labAktivierungscode As System.Windows.Forms.Label
    Friend WithEvents labSeriennummerMuster As System.Windows.Forms.Label
End Class
