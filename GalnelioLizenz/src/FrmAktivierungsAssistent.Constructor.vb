' Sets up the activation wizard form by building the designer controls, showing the assembly's
' file version and placing each top-level AssistentBase page at one shared position and size above
' the Weiter button, which starts disabled in builds whose configuration isn't Entwicklung.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles
Imports Galnelio.Forms
Imports Galnelio.Web


Partial Public Class FrmAktivierungsAssistent
    Inherits System.Windows.Forms.Form


#Region "Variablen vom Designer neu hinzufügen"
    Friend WithEvents m_currentAssistentBase As AssistentBase
#End Region

#Region "Konstrukor"
    Private Sub New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'zeige die Versionsnummer
        Me.labAssemblyVersion.Text = " V" + System.Diagnostics.FileVersionInfo.GetVersionInfo(Me.GetType().Assembly().Location()).FileVersion()

        For Each ctrl As Control In Me.Controls
            If TypeOf (ctrl) Is AssistentBase Then
                DirectCast(ctrl, AssistentBase).Location() = New Drawing.Point(8, 20)
                ' The height ends 10 pixels above the button: with the button at Y 400, a page is
                ' 370 high and spans Y 20 to 390.
                DirectCast(ctrl, AssistentBase).Size() = New Drawing.Size(430, Me.buWeiter.Location.Y - 30)
            End If
        Next

#If Config <> "Entwicklung" Then
        Me.buWeiter.Enabled = False
#End If

    End Sub
#End Region

    Public Sub initCulturInfo(ByVal p_CultureInfo As CultureInfo)
    End Sub

End Class
