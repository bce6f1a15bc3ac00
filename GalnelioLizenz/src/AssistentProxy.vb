''' <summary>
''' Shows a wizard page where the user picks either no proxy or their own proxy host, port and
''' login, and keeps the parent activation form updated with the result. activate fills the controls
''' from the parent's current proxy. Each later change to a radio button or text field rebuilds a
''' WebProxy through getProxyServer and passes it back via setProxyToParentForm. The port field
''' accepts only digit keys, and checkAllowNextStep permits moving on once either radio button is
''' checked.
''' </summary>
Public Class AssistentProxy

#Region "Override AsisstentBase"
    Public Overrides Sub activate(ByVal p_Headline As String, _
                                  ByVal p_HeadlineStatus As AssistentBase.enumHeadlineStatus, _
                                  ByVal p_funcGetText As ModFrmAktivierungsAssistent.delegateGetText)

        Dim proxyServer As System.Net.WebProxy
        Dim credential As System.Net.NetworkCredential

        ' The base call runs first. The fields and captions below are filled only when the page
        ' sits on a FrmAktivierungsAssistent.
        MyBase.activate(p_Headline, p_HeadlineStatus, p_funcGetText)

        'set proxys
        If TypeOf Me.ParentForm Is FrmAktivierungsAssistent Then
            ' Every assignment to a radio button or text box below raises its change handler. That
            ' handler rebuilds a proxy from the fields filled so far and sends it to the parent.
            ' The values themselves come from this local reference, which is read beforehand.
            proxyServer = CType(Me.ParentForm, FrmAktivierungsAssistent).getProxyServer

            If IsNothing(proxyServer) Then
                Me.radioProxyKeiner.Checked = True
            Else

                ' A proxy without an address, which getProxyServer returns for the no-proxy case,
                ' clears the fields but leaves the radio selection as it was.
                If proxyServer.Address Is Nothing Then
                    Me.tbProxyServer.Text = String.Empty
                    Me.tbProxyPort.Text = String.Empty
                Else
                    Me.radioProxyEigener.Checked = True
                    Me.tbProxyServer.Text = proxyServer.Address.Host
                    Me.tbProxyPort.Text = proxyServer.Address.Port.ToString()
                End If

                ' Login fields are cleared when the proxy has no credentials or when the
                ' credential lookup returns nothing.
                If proxyServer.Credentials Is Nothing Then
                    Me.tbProxyServerLoginBenutzername.Text = String.Empty
                    Me.tbProxyServerLoginPassort.Text = String.Empty
                Else
                    credential = proxyServer.Credentials.GetCredential(proxyServer.Address, "")

                    If credential Is Nothing Then
                        Me.tbProxyServerLoginBenutzername.Text = String.Empty
                        Me.tbProxyServerLoginPassort.Text = String.Empty

                    Else

                        Me.tbProxyServerLoginBenutzername.Text = credential.UserName
                        Me.tbProxyServerLoginPassort.Text = credential.Password
                    End If
                End If

            End If

            Me.grpProxyServerLogin.Text = p_funcGetText("")
            Me.labProxyServerLoginPassort.Text = p_funcGetText("")
            Me.labProxyServerLoginBenutzername.Text = p_funcGetText("")
            Me.lblPort.Text = p_funcGetText("")
            Me.labProxyAdresse.Text = p_funcGetText("")
            Me.radioProxyEigener.Text = p_funcGetText("")
            Me.radioProxyKeiner.Text = p_funcGetText("")
            Me.Headline = p_funcGetText("")
        End If
    End Sub

    ''' <summary>
    ''' Either radio choice counts as complete. Host and port are not checked here, so an empty host
    ''' still allows the next step.
    ''' </summary>
    Public Overrides Function checkAllowNextStep() As Boolean
        If Me.radioProxyKeiner.Checked OrElse Me.radioProxyEigener.Checked Then
            Me.doAllowNextStep(Me, New System.EventArgs())
            Return True
        End If

        Me.doNotAllowNextStep(Me, New System.EventArgs())
        Return False
    End Function
#End Region

#Region "Datenmember"
    Private m_NextAssistentBase As AssistentBase
#End Region

    Public Property NextAssistentBase() As AssistentBase
        Get
            Return m_NextAssistentBase
        End Get
        Set(ByVal value As AssistentBase)
            m_NextAssistentBase = value
        End Set
    End Property

    ''' <summary>
    ''' Der eingestellte Proxy; ein Proxy mit Adresse füllt die Felder für den eigenen Proxy.
    ''' </summary>
    Public Property Proxy() As System.Net.WebProxy
        Get
            ' Built fresh from the current controls on each read, not from a stored value.
            Return getProxyServer()
        End Get
        Set(ByVal value As System.Net.WebProxy)
            ' Only host and port are copied. Credentials are ignored, and a null or address-less
            ' value leaves the fields untouched.
            If value Is Nothing OrElse value.Address Is Nothing Then Exit Property
            Me.radioProxyEigener.Checked = True
            Me.tbProxyServer.Text = value.Address.Host
            Me.tbProxyPort.Text = value.Address.Port.ToString()
        End Set
    End Property

#Region "öffentliche Funktionen"
    Public Function getProxyServer() As System.Net.WebProxy
        Dim proxyServer As System.Net.WebProxy

        ' An address-less proxy is what this returns for the no-proxy choice and for an empty
        ' host.
        proxyServer = New System.Net.WebProxy()

        If Me.radioProxyKeiner.Checked Then
            Return proxyServer

        ElseIf String.IsNullOrEmpty(Me.tbProxyServer.Text) Then
            Return proxyServer

        End If

        If String.IsNullOrEmpty(Me.tbProxyPort.Text) Then
            ' Without a port, the host text alone forms the address, so the URI's default port
            ' applies.
            proxyServer = New System.Net.WebProxy(Me.tbProxyServer.Text)
        Else
            proxyServer = New System.Net.WebProxy(Me.tbProxyServer.Text, Integer.Parse(Me.tbProxyPort.Text))
        End If

        ' Credentials are attached whenever a host is given, even with an empty user name and
        ' password.
        proxyServer.Credentials = New System.Net.NetworkCredential(Me.tbProxyServerLoginBenutzername.Text, Me.tbProxyServerLoginPassort.Text)

        'Gebe Proxy zu Weiterverarbeitung zurück
        Return proxyServer

    End Function
#End Region

#Region "private Funktionen"
    Private Sub setProxyToParentForm()
        'Gewährleiste Proxy-Konfiguration
        If TypeOf Me.ParentForm Is FrmAktivierungsAssistent Then
            CType(Me.ParentForm, FrmAktivierungsAssistent).initProxyServer(getProxyServer)
        End If
    End Sub

#End Region

#Region "everntcontrolguides"

    ''' <summary>
    ''' Both radios share this handler. A switch raises it once for the button being unchecked and
    ''' once for the one being checked.
    ''' </summary>
    Private Sub rdbProxyKeiner_CheckedChanged(ByVal p_sender As Object, ByVal p_e As System.EventArgs) Handles radioProxyEigener.CheckedChanged, _
                                                                                                                radioProxyKeiner.CheckedChanged

        If Me.radioProxyKeiner.Checked Then
            Me.tbProxyPort.Enabled = False
            Me.tbProxyServer.Enabled = False
            Me.grpProxyServerLogin.Enabled = False

        ElseIf Me.radioProxyEigener.Checked Then
            Me.tbProxyPort.Enabled = True
            Me.tbProxyServer.Enabled = True
            Me.grpProxyServerLogin.Enabled = True

        End If

        ' When neither button is checked, the no-proxy choice is forced. That assignment raises
        ' this handler again.
        If (Not Me.radioProxyKeiner.Checked) And (Not Me.radioProxyEigener.Checked) Then
            Me.radioProxyKeiner.Checked = True
            Me.grpProxyServerLogin.Enabled = False
        End If

        Me.setProxyToParentForm()
    End Sub

    Private Sub tbProxyServer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbProxyServer.TextChanged
        Me.setProxyToParentForm()
    End Sub

    Private Sub tbProxyPort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbProxyPort.TextChanged
        setProxyToParentForm()
    End Sub

    Private Sub tbProxyServerLoginBenutzername_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbProxyServerLoginBenutzername.TextChanged
        setProxyToParentForm()
    End Sub

    Private Sub tbProxyServerLoginPassort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbProxyServerLoginPassort.TextChanged
        setProxyToParentForm()
    End Sub

#End Region

    Private Sub txtProxyPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbProxyPort.KeyPress
        Const _BACKSP As Integer = 8
        Dim intKeyASCII As Integer

        ' Codes 48 to 57 are the ASCII digits 0 to 9. Every other key except backspace is marked
        ' handled, so it never reaches the text box.
        intKeyASCII = Asc(e.KeyChar)

        'Only accept the number keys and the backspace. 
        If intKeyASCII < 48 OrElse intKeyASCII > 57 Then
            If intKeyASCII <> _BACKSP Then
                e.Handled = True
            End If
            Exit Sub
        End If
    End Sub
End Class
