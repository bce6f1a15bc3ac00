Imports Galnelio.Controls

Namespace Galnelio.Forms

    ''' <summary>
    ''' The base of the program's dialogs. OK and Abbrechen stand at the bottom right and close the
    ''' dialog with OK and Cancel. The further buttons (help, apply, back), the header (PanelTop
    ''' with PanelIcon, LabelTitle and LabelExplanation) and the line at the bottom are made when a
    ''' dialog first names them. A control stands under several names: btnOK and ButtonOk,
    ''' btnAbbrechen, ButtonCancel and btnExit, btnHilfe and ButtonOpenHelp, LabelInfo and
    ''' labelStatus. With UseLanguage the dialog's title is the text of its Name in the program's
    ''' text table.
    ''' </summary>
    Public Class FrmBase
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Only Dispose reads this container, and only to dispose it when a derived dialog has set
        ''' it.
        ''' </summary>
        Protected components As System.ComponentModel.IContainer

        ''' <summary>
        ''' OK and Abbrechen are created in the constructor and never replaced; the other button
        ''' fields stay Nothing until their property is first read.
        ''' </summary>
        Private ReadOnly m_btnOK As ButtonLanguage
        Private ReadOnly m_btnAbbrechen As ButtonLanguage
        Private m_btnHilfe As ButtonLanguage
        Private m_btnAnwenden As ButtonLanguage
        Private m_btnZurueck As ButtonLanguage
        Private m_PanelTop As System.Windows.Forms.Panel
        Private m_PanelIcon As System.Windows.Forms.Panel
        Private m_LabelTitle As LabelLanguage
        Private m_LabelExplanation As LabelLanguage
        Private m_LabelInfo As LabelLanguage

        Public Sub New()
            ' Abbrechen is created first, at place 1, so it sits rightmost. With a client width of
            ' 400, Abbrechen starts at x 289, OK at 178, and a third button at 67.
            m_btnAbbrechen = Knopf("btnAbbrechen", "Abbrechen", 1)
            ' Because of this DialogResult, a click closes the dialog with Cancel without any
            ' handler; CancelButton below also lets Esc press it.
            m_btnAbbrechen.DialogResult = DialogResult.Cancel
            m_btnOK = Knopf("btnOK", "OK", 2)
            m_btnOK.DialogResult = DialogResult.OK
            ' Enter presses OK, which closes the dialog with DialogResult.OK.
            AcceptButton = m_btnOK
            CancelButton = m_btnAbbrechen
        End Sub

        ''' <summary>
        ''' Only OnLoad reads this flag, so it must be set before the dialog loads for the title to
        ''' be translated.
        ''' </summary>
        Public Property UseLanguage As Boolean

        Protected ReadOnly Property btnOK As ButtonLanguage
            Get
                Return m_btnOK
            End Get
        End Property

        ''' <summary>
        ''' This is the same instance as btnOK, so handlers and settings made through either name
        ''' affect one button.
        ''' </summary>
        Protected ReadOnly Property ButtonOk As ButtonLanguage
            Get
                Return m_btnOK
            End Get
        End Property

        Protected ReadOnly Property btnAbbrechen As ButtonLanguage
            Get
                Return m_btnAbbrechen
            End Get
        End Property

        Protected ReadOnly Property ButtonCancel As ButtonLanguage
            Get
                Return m_btnAbbrechen
            End Get
        End Property

        ''' <summary>
        ''' This is a third name for the Abbrechen button, so a dialog's exit closes it with Cancel.
        ''' </summary>
        Protected ReadOnly Property btnExit As ButtonLanguage
            Get
                Return m_btnAbbrechen
            End Get
        End Property

        ''' <summary>Opens the dialog's help, as F1 does.</summary>
        Protected ReadOnly Property btnHilfe As ButtonLanguage
            Get
                If m_btnHilfe Is Nothing Then
                    ' Help takes place 3, the same place that btnAnwenden and btnZurueck take.
                    m_btnHilfe = Knopf("btnHilfe", "Hilfe", 3)
                    ' The handler is added only when the button is made, so it is hooked once. It
                    ' passes the mouse's screen position and raises the form's HelpRequested
                    ' event.
                    AddHandler m_btnHilfe.Click, Sub() OnHelpRequested(New HelpEventArgs(MousePosition))
                End If
                Return m_btnHilfe
            End Get
        End Property

        Protected ReadOnly Property ButtonOpenHelp As ButtonLanguage
            Get
                ' This goes through btnHilfe, so the click handler is also hooked when the button
                ' is first reached by this name.
                Return btnHilfe
            End Get
        End Property

        Protected ReadOnly Property btnAnwenden As ButtonLanguage
            Get
                If m_btnAnwenden Is Nothing Then m_btnAnwenden = Knopf("btnAnwenden", "Anwenden", 3)
                Return m_btnAnwenden
            End Get
        End Property

        Protected ReadOnly Property btnZurueck As ButtonLanguage
            Get
                If m_btnZurueck Is Nothing Then m_btnZurueck = Knopf("btnZurueck", "Zurück", 3)
                Return m_btnZurueck
            End Get
        End Property

        ''' <summary>The header across the top of the dialog.</summary>
        Protected ReadOnly Property PanelTop As System.Windows.Forms.Panel
            Get
                If m_PanelTop Is Nothing Then
                    ' The header is 60 pixels high, docked to the top and added to the form
                    ' itself.
                    m_PanelTop = New System.Windows.Forms.Panel() With {.Name = "PanelTop", .Dock = DockStyle.Top, .Height = 60, .BackColor = Color.White}
                    Controls.Add(m_PanelTop)
                End If
                Return m_PanelTop
            End Get
        End Property

        Protected ReadOnly Property PanelIcon As System.Windows.Forms.Panel
            Get
                If m_PanelIcon Is Nothing Then
                    m_PanelIcon = New System.Windows.Forms.Panel() With {.Name = "PanelIcon", .Dock = DockStyle.Left, .Width = 60, .BackgroundImageLayout = ImageLayout.Center}
                    ' Reading PanelTop here makes the header first if needed, so naming only the
                    ' icon or a title line is enough to build it.
                    PanelTop.Controls.Add(m_PanelIcon)
                End If
                Return m_PanelIcon
            End Get
        End Property

        Protected ReadOnly Property LabelTitle As LabelLanguage
            Get
                ' The title starts at x 70, right of the 60-pixel icon panel; the explanation sits
                ' below it at y 30.
                If m_LabelTitle Is Nothing Then m_LabelTitle = Zeile(PanelTop, "LabelTitle", New Point(70, 8), FontStyle.Bold)
                Return m_LabelTitle
            End Get
        End Property

        Protected ReadOnly Property LabelExplanation As LabelLanguage
            Get
                If m_LabelExplanation Is Nothing Then m_LabelExplanation = Zeile(PanelTop, "LabelExplanation", New Point(70, 30), FontStyle.Regular)
                Return m_LabelExplanation
            End Get
        End Property

        Protected ReadOnly Property LabelInfo As LabelLanguage
            Get
                ' The position comes from the client height at the first read. With a height of
                ' 300 the line starts at y 270, and it keeps that place when the dialog is later
                ' resized.
                If m_LabelInfo Is Nothing Then m_LabelInfo = Zeile(Me, "LabelInfo", New Point(12, ClientSize.Height - 30), FontStyle.Regular)
                Return m_LabelInfo
            End Get
        End Property

        Protected ReadOnly Property labelStatus As LabelLanguage
            Get
                Return LabelInfo
            End Get
        End Property

        ''' <summary>A button at the bottom right, p_Platz places from the right.</summary>
        Private Function Knopf(ByVal p_Name As String, ByVal p_Text As String, ByVal p_Platz As Integer) As ButtonLanguage
            Dim knopfNeu As New ButtonLanguage() With {.Name = p_Name, .Text = p_Text, .Size = New Size(105, 23)}
            ' Stepping 111 per place leaves 6 pixels between the 105-wide buttons. Height minus 33
            ' leaves 10 pixels below the 23-high button.
            knopfNeu.Location = New Point(ClientSize.Width - p_Platz * 111, ClientSize.Height - 33)
            ' The bottom-right anchor keeps the button at the same distance from that corner when
            ' the dialog is resized.
            knopfNeu.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            Controls.Add(knopfNeu)
            Return knopfNeu
        End Function

        Private Function Zeile(ByVal p_In As Control, ByVal p_Name As String, ByVal p_Ort As Point, ByVal p_Stil As FontStyle) As LabelLanguage
            Dim label As New LabelLanguage() With {.Name = p_Name, .Location = p_Ort, .AutoSize = True}
            ' Only the style changes; family and size come from the label's current font.
            label.Font = New Font(label.Font, p_Stil)
            p_In.Controls.Add(label)
            Return label
        End Function

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            ' The title is set before MyBase.OnLoad raises Load, so Load handlers already see the
            ' translated text.
            If UseLanguage Then Text = Uebersetze(Name, Text)
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' The container is disposed only on an explicit Dispose, not from the finalizer.
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace

Namespace Galnelio

    ''' <summary>The Galnelio.Forms.FrmBase under the name that the settings dialog uses.</summary>
    Public Class FrmBase
        Inherits Galnelio.Forms.FrmBase
    End Class

End Namespace

''' <summary>The Galnelio.Forms.FrmBase under the name that most dialogs use.</summary>
Public Class FrmBase
    Inherits Galnelio.Forms.FrmBase
End Class
