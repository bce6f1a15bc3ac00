' Shows a modal message box built on the inherited timer form and returns the button the user
' chose, with button captions looked up through getText. showMsgBox passes the prompt, style,
' title and seconds value to the constructor. If a parent is given, it ties the dialog to the
' parent only while it is shown. It reads the result before releasing the form.
Imports Galnelio.Sprache.Sprache
Imports System.Windows.Forms

Partial Public Class FrmMsgBoxTimer
    Inherits Galnelio.Forms.FrmMsgBoxTimer

    Public Shared Shadows Function showMsgBox(ByVal p_parentForm As Form, ByVal p_prompt As String, ByVal p_msgBoxStyle As MsgBoxStyle, ByVal p_title As String, p_TimeToClose_sec As Integer) As MsgBoxResult
        Dim Dialog As FrmMsgBoxTimer

        Application.EnableVisualStyles()
        Application.DoEvents()


        Dialog = New FrmMsgBoxTimer(p_parentForm, p_prompt, p_msgBoxStyle, p_title, p_TimeToClose_sec)
        If p_parentForm IsNot Nothing Then
            ' The dialog is owned by the parent only while modal, and is removed afterwards so the
            ' parent keeps no reference to the closed form.
            p_parentForm.AddOwnedForm(Dialog)
            Dialog.BringToFront()
            Dialog.ShowDialog()
            p_parentForm.RemoveOwnedForm(Dialog)
        Else
            Dialog.ShowDialog()
        End If

        ' The result must be read before Dispose releases the form.
        showMsgBox = Dialog.MsgBoxResult
        Dialog.Dispose()
    End Function

    Protected Overrides Sub initMsgBoxButtonsText()
        ' Each caption field receives getText's translation of an English key.
        m_strMsgBoxButton_CANCEL = getText("Cancel") '"Abbrechen"
        m_strMsgBoxButton_OK = getText("OK") '"OK"
        m_strMsgBoxButton_YES = getText("Yes") '"Ja"
        m_strMsgBoxButton_NO = getText("No") '"Nein"
        m_strMsgBoxButton_RETRY = getText("Repeat") '"Wiederholen"
        m_strMsgBoxButton_ABORT = getText("Abort") '"Abbrechen"
        m_strMsgBoxButton_IGNORE = getText("Ignore") '"Ignorieren"
    End Sub
End Class
