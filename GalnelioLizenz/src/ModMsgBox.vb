''' <summary>
''' Routes message-box requests either to callbacks registered by another assembly or to the
''' built-in Galnelio.Forms dialogs. initMsgBox stores the two delegates in module fields. Until it
''' is called, or if it is given Nothing, showMsgBox and showMsgBoxTimer fall back to FrmMsgBox and
''' FrmMsgBoxTimer. Both entry points first replace an empty or missing title with the application's
''' product name before dispatching.
''' </summary>
Public Module ModMsgBox
    'Call-back MsgBoxFunction for another Assemblies
    Private m_funcMsgBox As ModSplashScreen.delegateMsgBox
    Private m_funcMsgBoxTimer As ModSplashScreen.delegateMsgBoxTimer

    ''' <summary>
    ''' Either delegate may be Nothing on its own; each one only affects its own entry point, and a
    ''' later call replaces both.
    ''' </summary>
    Public Sub initMsgBox(ByVal p_funcMsgBox As ModSplashScreen.delegateMsgBox, _
                          ByVal p_funcMsgBoxTimer As ModSplashScreen.delegateMsgBoxTimer)
        m_funcMsgBox = p_funcMsgBox
        m_funcMsgBoxTimer = p_funcMsgBoxTimer
    End Sub

    ''' <summary>
    ''' Anzeigen einer Form mit Meldungstext
    ''' </summary>
    ''' <param name="p_parentForm">Owner-Form der MsgBox</param>
    ''' <param name="p_prompt">Meldungstext</param>
    ''' <param name="p_msgBoxStyle">MsgBoxStyle-Form; Standart ->MsgBoxStyle.Information</param>
    ''' <param name="p_title">Titeltext der Form; Standart ->Application.ProductName</param>
    Friend Function showMsgBox(ByVal p_parentForm As System.Windows.Forms.Form, _
                               ByVal p_prompt As String, _
                               Optional ByVal p_msgBoxStyle As MsgBoxStyle = MsgBoxStyle.Information, _
                               Optional ByVal p_title As String = "") As MsgBoxResult

        If String.IsNullOrEmpty(p_title) Then p_title = System.Windows.Forms.Application.ProductName

        ' A registered callback fully replaces the built-in form, and its result is returned
        ' unchanged.
        If Not m_funcMsgBox Is Nothing Then Return m_funcMsgBox(p_parentForm, p_prompt, p_msgBoxStyle, p_title)

        Return Galnelio.Forms.FrmMsgBox.showMsgBox(p_parentForm, p_prompt, p_msgBoxStyle, p_title)
    End Function

    Friend Function showMsgBoxTimer(ByVal p_parentForm As System.Windows.Forms.Form, _
           ByVal p_prompt As String, _
           ByVal p_TimeToClose_sec As Integer, _
           Optional ByVal p_msgBoxStyle As MsgBoxStyle = MsgBoxStyle.Information, _
           Optional ByVal p_title As String = "") As MsgBoxResult

        If String.IsNullOrEmpty(p_title) Then p_title = System.Windows.Forms.Application.ProductName

        If Not m_funcMsgBoxTimer Is Nothing Then Return m_funcMsgBoxTimer(p_parentForm, p_prompt, _
                                                                          p_TimeToClose_sec, _
                                                                          p_msgBoxStyle, _
                                                                          p_title)

        ' The fallback form takes the timeout as its last argument, unlike the callback, where it
        ' follows the prompt.
        Return Galnelio.Forms.FrmMsgBoxTimer.showMsgBox(p_parentForm, p_prompt, _
                                                            p_msgBoxStyle, _
                                                            p_title, _
                                                            p_TimeToClose_sec)
    End Function

End Module
