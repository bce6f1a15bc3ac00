''' <summary>
''' Wizard page where the user types a serial number. Every text change is handed to the parent
''' activation wizard form, if that is the parent, so it can try to load the number, and the
''' next-step button state is refreshed. When the page is activated, it takes the current number
''' from that parent and fills its labels through the supplied text lookup. Moving on is allowed
''' whenever the box holds any text.
''' </summary>
Public Class AssistentEingabeSeriennummer
    Inherits AssistentBase

#Region "Initialisieren"

#End Region

#Region "Eigenschaften"

    Private m_NextAssistentBase As AssistentBase
    ''' <summary>
    ''' Following wizard page; this class only stores and returns it.
    ''' </summary>
    Public Property NextAssistentBase() As AssistentBase
        Get
            Return m_NextAssistentBase
        End Get
        Set(ByVal value As AssistentBase)
            m_NextAssistentBase = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this raises TextChanged, so the same forwarding and button update run as for typed
    ''' input.
    ''' </summary>
    Public Property Seriennummer() As String
        Get
            Return Me.tbSeriennummer.Text
        End Get
        Set(ByVal value As String)
            Me.tbSeriennummer.Text = value
        End Set
    End Property

#End Region

#Region "Seriennummer"

    Private Sub tbSeriennummer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbSeriennummer.TextChanged
        ' Falls eine Seriennummer eingegeben wurden, so wird 
        ' - falls es sich bei der Form im Hintergrund um die Aktivierungsform handelt
        '   sofort versucht eine Seriennummer zu laden
        If TypeOf (Me.ParentForm) Is FrmAktivierungsAssistent Then
            Dim p_AktivierungsAssistent As FrmAktivierungsAssistent = Me.ParentForm
            If Not (String.IsNullOrEmpty(Me.tbSeriennummer.Text)) Then
                ' Only non-empty input is passed, with trailing whitespace removed;
                ' whitespace-only input is still passed, as an empty string.
                p_AktivierungsAssistent.initSeriennummer(Me.tbSeriennummer.Text.TrimEnd().TrimEnd())
            End If
        End If

        ' Status der Weiterschalt-Schaltfläche anpassen
        Me.checkAllowNextStep()

    End Sub

    Public Overrides Sub activate(p_Headline As String, p_HeadlineStatus As AssistentBase.enumHeadlineStatus, p_funcGetText As ModFrmAktivierungsAssistent.delegateGetText)
        MyBase.activate(p_Headline, p_HeadlineStatus, p_funcGetText)

        If TypeOf (Me.ParentForm) Is FrmAktivierungsAssistent Then
            ' Assigning the text raises TextChanged, so the parent's own number is handed back to
            ' initSeriennummer right away.
            Me.tbSeriennummer.Text = CType(Me.ParentForm, FrmAktivierungsAssistent).getSeriennummer
            Me.labSeriennummerMuster.Text = CType(Me.ParentForm, FrmAktivierungsAssistent).getSeriennummerMuster
        End If
        Me.labSeriennummer.Text = p_funcGetText("TiSNlabel")

        ' Replaces the pattern text taken from the parent form, so the looked-up text is what the
        ' label shows.
        Me.labSeriennummerMuster.Text = p_funcGetText("TiSNmuster")
        Me.Headline = p_funcGetText("TiSNheadline")

        ' Puts the cursor in the box so the user can type immediately.
        Me.tbSeriennummer.Focus()
    End Sub

#End Region

#Region "Aktionsschaltflächen"

    Public Overrides Function checkAllowNextStep() As Boolean
        ' True exactly when the box is non-empty; a lone space counts as input.
        If Not (String.IsNullOrEmpty(Me.tbSeriennummer.Text) OrElse Me.tbSeriennummer.Text.Length = 0) Then
            Call Me.doAllowNextStep(Me, New EventArgs)
            Return True
        Else
            Call Me.doNotAllowNextStep(Me, New EventArgs)
            Return False
        End If
    End Function

#End Region

End Class
