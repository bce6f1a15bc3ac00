Imports Galnelio.Controls

Namespace Galnelio.Forms

    ''' <summary>
    ''' The base of the database editors: a header (pnlHeader) above the main area (pnlMain, which
    ''' scrolls with MakeScrollable). In the main area the list of records (pnlListe), the editing
    ''' of one record (pnlBearbeiten) and where a record is used (pnlVerwendung) lie on top of each
    ''' other, the list shown first; btnBack returns to it and btnClose closes the editor. The
    ''' further controls (groups, buttons, the bar behind cancel and save) are made when an editor
    ''' first names them; btnSave and btnDatabaseSave are one button.
    ''' </summary>
    Public Class FrmDatabase
        Inherits System.Windows.Forms.Form

        Protected components As System.ComponentModel.IContainer

        Private ReadOnly m_pnlHeader As New System.Windows.Forms.Panel() With {.Name = "pnlHeader", .Dock = DockStyle.Top, .Height = 37}
        Private ReadOnly m_pnlMain As New System.Windows.Forms.Panel() With {.Name = "pnlMain", .Dock = DockStyle.Fill}
        Private m_pnlListe As System.Windows.Forms.Panel
        Private m_pnlBearbeiten As System.Windows.Forms.Panel
        Private m_pnlVerwendung As System.Windows.Forms.Panel
        Private m_tlpControl As TableLayoutPanel
        Private m_grpAllgemein As GroupBoxLanguage
        Private m_grpBenutzer As GroupBoxLanguage
        Private m_grpServer As GroupBoxLanguage
        Private m_grpModulverteilerCreate As GroupBoxLanguage
        Private m_toHidePanel As System.Windows.Forms.Panel
        Private m_grpCancelSave As Label
        Private m_btnSave As ButtonLanguage
        Private m_btnBack As ButtonLanguage
        Private m_btnClose As ButtonLanguage
        Private m_btnLanguageCode1 As ButtonLanguage
        Private m_btnLastModification As ButtonLanguage

        Public Sub New()
            Controls.Add(m_pnlMain)
            Controls.Add(m_pnlHeader)
        End Sub

        Public Property MakeScrollable As Boolean
            Get
                Return m_pnlMain.AutoScroll
            End Get
            Set(ByVal value As Boolean)
                m_pnlMain.AutoScroll = value
            End Set
        End Property

        Protected ReadOnly Property pnlHeader As System.Windows.Forms.Panel
            Get
                Return m_pnlHeader
            End Get
        End Property

        Protected ReadOnly Property pnlMain As System.Windows.Forms.Panel
            Get
                Return m_pnlMain
            End Get
        End Property

        Protected ReadOnly Property pnlListe As System.Windows.Forms.Panel
            Get
                Return Bereich(m_pnlListe, "pnlListe", True)
            End Get
        End Property

        Protected ReadOnly Property pnlBearbeiten As System.Windows.Forms.Panel
            Get
                Return Bereich(m_pnlBearbeiten, "pnlBearbeiten", False)
            End Get
        End Property

        Protected ReadOnly Property pnlVerwendung As System.Windows.Forms.Panel
            Get
                Return Bereich(m_pnlVerwendung, "pnlVerwendung", False)
            End Get
        End Property

        Protected ReadOnly Property tlpControl As TableLayoutPanel
            Get
                If m_tlpControl Is Nothing Then
                    Teil(m_tlpControl, "tlpControl", m_pnlMain).AutoSizeMode = AutoSizeMode.GrowAndShrink
                    m_tlpControl.AutoSize = True
                End If
                Return m_tlpControl
            End Get
        End Property

        Protected ReadOnly Property grpAllgemein As GroupBoxLanguage
            Get
                Return Teil(m_grpAllgemein, "grpAllgemein", m_pnlMain)
            End Get
        End Property

        Protected ReadOnly Property grpBenutzer As GroupBoxLanguage
            Get
                Return Teil(m_grpBenutzer, "grpBenutzer", m_pnlMain)
            End Get
        End Property

        Protected ReadOnly Property grpServer As GroupBoxLanguage
            Get
                Return Teil(m_grpServer, "grpServer", m_pnlMain)
            End Get
        End Property

        Protected ReadOnly Property grpModulverteilerCreate As GroupBoxLanguage
            Get
                Return Teil(m_grpModulverteilerCreate, "grpModulverteilerCreate", m_pnlMain)
            End Get
        End Property

        ''' <summary>A part of the main area that an editor hides and shows.</summary>
        Protected ReadOnly Property toHidePanel As System.Windows.Forms.Panel
            Get
                Return Teil(m_toHidePanel, "toHidePanel", m_pnlMain)
            End Get
        End Property

        ''' <summary>The bar in the header behind the cancel and save buttons.</summary>
        Protected ReadOnly Property grpCancelSave As Label
            Get
                Return Teil(m_grpCancelSave, "grpCancelSave", m_pnlHeader)
            End Get
        End Property

        Protected ReadOnly Property btnSave As ButtonLanguage
            Get
                Return Knopf(m_btnSave, "btnSave", "Speichern")
            End Get
        End Property

        Protected ReadOnly Property btnDatabaseSave As ButtonLanguage
            Get
                Return btnSave
            End Get
        End Property

        Protected ReadOnly Property btnBack As ButtonLanguage
            Get
                If m_btnBack Is Nothing Then AddHandler Knopf(m_btnBack, "btnBack", "Zurück").Click, Sub() Zeige(pnlListe)
                Return m_btnBack
            End Get
        End Property

        Protected ReadOnly Property btnClose As ButtonLanguage
            Get
                If m_btnClose Is Nothing Then AddHandler Knopf(m_btnClose, "btnClose", "Schließen").Click, Sub() Close()
                Return m_btnClose
            End Get
        End Property

        ''' <summary>The button of the language in which the record's texts are edited.</summary>
        Protected ReadOnly Property btnLanguageCode1 As ButtonLanguage
            Get
                Return Knopf(m_btnLanguageCode1, "btnLanguageCode1", "")
            End Get
        End Property

        ''' <summary>The button that tells when the record was last changed.</summary>
        Protected ReadOnly Property btnLastModification As ButtonLanguage
            Get
                Return Knopf(m_btnLastModification, "btnLastModification", "")
            End Get
        End Property

        ''' <summary>Shows p_Bereich, one of pnlListe, pnlBearbeiten and pnlVerwendung, and hides the others.</summary>
        Protected Sub Zeige(ByVal p_Bereich As System.Windows.Forms.Panel)
            For Each bereich As System.Windows.Forms.Panel In {m_pnlListe, m_pnlBearbeiten, m_pnlVerwendung}
                If bereich IsNot Nothing Then bereich.Visible = bereich Is p_Bereich
            Next
        End Sub

        Private Function Bereich(ByRef p_Feld As System.Windows.Forms.Panel, ByVal p_Name As String, ByVal p_Sichtbar As Boolean) As System.Windows.Forms.Panel
            If p_Feld Is Nothing Then Teil(p_Feld, p_Name, m_pnlMain).Visible = p_Sichtbar
            Return p_Feld
        End Function

        ''' <summary>p_Feld, made the first time, the size of p_In's client area, and put into p_In.</summary>
        Private Function Teil(Of T As {Control, New})(ByRef p_Feld As T, ByVal p_Name As String, ByVal p_In As Control) As T
            If p_Feld Is Nothing Then
                p_Feld = New T() With {.Name = p_Name, .Size = p_In.ClientSize}
                p_In.Controls.Add(p_Feld)
                p_Feld.BringToFront()
            End If
            Return p_Feld
        End Function

        Private Function Knopf(ByRef p_Feld As ButtonLanguage, ByVal p_Name As String, ByVal p_Text As String) As ButtonLanguage
            If p_Feld Is Nothing Then
                p_Feld = New ButtonLanguage() With {.Name = p_Name, .Text = p_Text, .Size = New Size(105, 23), .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right}
                Controls.Add(p_Feld)
                p_Feld.BringToFront()
            End If
            Return p_Feld
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace

Namespace Galnelio

    ''' <summary>The Galnelio.Forms.FrmDatabase under the name that the storage and inverter editors use.</summary>
    Public Class FrmDatabase
        Inherits Galnelio.Forms.FrmDatabase
    End Class

End Namespace

''' <summary>The Galnelio.Forms.FrmDatabase under the name that most database editors use.</summary>
Public Class FrmDatabase
    Inherits Galnelio.Forms.FrmDatabase
End Class
