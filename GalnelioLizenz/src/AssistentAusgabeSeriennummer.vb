' The wizard step asks for the serial number. On activation it prefills the text box from the
' parent activation form, selects and focuses it, and sets localized labels and the headline
' through the supplied text function. checkAllowNextStep allows the next step only while the box
' holds text. Seriennummer reads and writes the box directly.
Option Explicit On
Option Infer Off
Option Strict On

''' <summary>
''' Bestimme, welche-Seriennummer aktuell vorhanden ist.
''' </summary>
Public Class AssistentAusgabeSeriennummer
    Inherits AssistentBase

  Public Overrides Sub activate(ByVal p_Headline As String, ByVal p_HeadlineStatus As enumHeadlineStatus, ByVal p_funcGetText As ModFrmAktivierungsAssistent.delegateGetText)

    ' The base activation runs first, so the headline set at the end of this method replaces
    ' whatever the base assigned.
    MyBase.activate(p_Headline, p_HeadlineStatus, p_funcGetText)

    ' Prefilling and enabling the next step happen only when the step is hosted in
    ' FrmAktivierungsAssistent.
    If TypeOf Me.ParentForm Is FrmAktivierungsAssistent Then
      Dim frmAssistent As FrmAktivierungsAssistent = CType(Me.ParentForm, FrmAktivierungsAssistent)

      Me.tbSeriennummer.Text = frmAssistent.getSeriennummer()
      Me.tbSeriennummer.SelectAll()
      Me.tbSeriennummer.Focus()

      Me.doAllowNextStep(Me, New EventArgs)
    End If

    Me.labSeriennummer.Text = p_funcGetText("Seriennummer für den Lizenz-Code:")

    Me.labSeriennummerHinweis.Text = p_funcGetText("Benötigter Inhalt: MW4D-09A2-B8C0-3DF2-KM0Q")

    Me.cbSeriennummerSpeichern.Text = p_funcGetText("Seriennummer merken")

    Me.Headline = p_funcGetText("Gebe die CD-Key-Zeile ein.")

  End Sub

  ''' <summary>
  ''' Prüfe, ob weiter gegangen werden darf.
  ''' </summary>
  Public Overrides Function checkAllowNextStep() As Boolean

    ' Empty text blocks the next step and returns False; any non-empty text enables it and returns
    ' True.
    If String.IsNullOrEmpty(CType(Me.tbSeriennummer.Text, String)) Then
      Me.doNotAllowNextStep(Me, New EventArgs)
      Return False
    ElseIf CType(Me.tbSeriennummer.Text, String).Length > 0 Then
      Me.doAllowNextStep(Me, New EventArgs)
    Else
      ' Wir haben ein Ausschlusskriterium
      Me.doNotAllowNextStep(Me, New EventArgs)
      Return False
    End If

    Return True
  End Function

  Public Property NextAssistentBase() As AssistentBase
    Get
      Return m_NextAssistentBase
    End Get
    Set(ByVal value As AssistentBase)
      m_NextAssistentBase = value
    End Set
  End Property : Private m_NextAssistentBase As AssistentBase

  Public Property Seriennummer() As String
    Get
      Return Me.tbSeriennummer.Text
    End Get
    Set(ByVal value As String)
      Me.tbSeriennummer.Text = value
    End Set
  End Property

End Class
