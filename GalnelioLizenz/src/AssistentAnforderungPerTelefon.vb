''' <summary>
''' A wizard step where the user enters a serial number to request activation by phone. On
''' activation it copies the serial and its pattern from the hosting FrmAktivierungsAssistent and
''' sets the labels and headline through the supplied text lookup. Each edit to the serial is passed
''' to the host and re-checked. A non-empty serial fills in the phone number and cost hints from the
''' host and enables the next step; an empty one clears the phone field and disables it.
''' </summary>
Public Class AssistentAnforderungPerTelefon

    Public Overrides Sub activate(ByVal p_Headline As String, ByVal p_HeadlineStatus As AssistentBase.enumHeadlineStatus, ByVal p_funcGetText As ModFrmAktivierungsAssistent.delegateGetText)
        MyBase.activate(p_Headline, p_HeadlineStatus, p_funcGetText)
        ' Reads from the host only when it is a FrmAktivierungsAssistent; otherwise the fields
        ' keep their current text.
        If TypeOf Me.ParentForm Is FrmAktivierungsAssistent Then
            Me.tbSeriennummer.Text = CType(Me.ParentForm, FrmAktivierungsAssistent).getSeriennummer
            Me.labSeriennummerMuster.Text = CType(Me.ParentForm, FrmAktivierungsAssistent).getSeriennummerMuster
        End If
        Me.labTelefon.Text = p_funcGetText("FrmAktivierungsAssistent.16762:Die Seriennummer %1")
        Me.labSeriennummer.Text = p_funcGetText("FrmAktivierungsAssistent.16872:Telefon")
        ' This replaces the pattern just read from the host, so the localized example is what the
        ' label shows.
        Me.labSeriennummerMuster.Text = p_funcGetText("FrmAktivierungsAssistent.16994:zB 000-00000000-0000")
        Me.Headline = p_funcGetText("FrmAktivierungsAssistent.17120:Wie viel Kosten Telefonate?")
    End Sub

    Public Overrides Function checkAllowNextStep() As Boolean
        ' A null or empty serial takes the else branch, which returns False and blocks the step.
        If Not String.IsNullOrEmpty(Me.tbSeriennummer.Text) AndAlso Me.tbSeriennummer.Text.Length > 0 Then
            If TypeOf Me.ParentForm Is FrmAktivierungsAssistent Then
                Me.tbTelefon.Text = CType(Me.ParentForm, FrmAktivierungsAssistent).getTelefon
            End If
            If TypeOf Me.ParentForm Is FrmAktivierungsAssistent Then
                Me.tbTelefonnummerKosten.Text = CType(Me.ParentForm, FrmAktivierungsAssistent).getTelefonnummerKostenHinweise
            End If
            Me.doAllowNextStep(Me, New System.EventArgs)
        Else
            Me.tbTelefon.Text = String.Empty
            Me.doNotAllowNextStep(Me, New System.EventArgs)
            Return False
        End If
        Return True
    End Function

    Private Sub tbSeriennummer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbSeriennummer.GotFocus
        If Not String.IsNullOrEmpty(Me.tbSeriennummer.Text) Then
            ' Selecting everything on focus lets typing replace an existing serial instead of
            ' appending to it.
            Me.tbSeriennummer.SelectAll()
        End If
    End Sub

    Private Sub tbSeriennummer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbSeriennummer.TextChanged
        If TypeOf Me.ParentForm Is FrmAktivierungsAssistent Then
            ' The host receives the new serial before the check runs, so it holds the current text
            ' when getTelefon is read.
            CType(Me.ParentForm, FrmAktivierungsAssistent).initSeriennummer(Me.tbSeriennummer.Text)
        End If
        Call Me.checkAllowNextStep()
    End Sub

End Class
