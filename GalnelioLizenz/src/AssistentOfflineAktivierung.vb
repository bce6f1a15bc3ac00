''' <summary>
''' Offline activation step that takes a serial number and an activation code. On activation it
''' pre-fills both boxes from a FrmAktivierungsAssistent parent, then sets localized labels and the
''' headline through the supplied text lookup. Each edit is written straight back to that parent and
''' re-runs checkAllowNextStep. That check reports through doAllowNextStep or doNotAllowNextStep
''' whether both boxes hold text.
''' </summary>
Public Class AssistentOfflineAktivierung
    Inherits AssistentBase

#Region " Member-Methoden "
    Public Overrides Sub activate(p_Headline As String, p_HeadlineStatus As AssistentBase.enumHeadlineStatus, p_funcGetText As ModFrmAktivierungsAssistent.delegateGetText)
        MyBase.activate(p_Headline, p_HeadlineStatus, p_funcGetText)

        ' Only a FrmAktivierungsAssistent parent supplies stored values; in any other host the
        ' boxes keep their text. A changed Text raises TextChanged, which writes it back and
        ' re-checks the step.
        If TypeOf Me.ParentForm Is FrmAktivierungsAssistent Then
            Me.tbSeriennummer.Text = CType(Me.ParentForm, FrmAktivierungsAssistent).getSeriennummer()
            Me.labSeriennummerMuster.Text = CType(Me.ParentForm, FrmAktivierungsAssistent).getSeriennummerMuster()
        End If

        If TypeOf Me.ParentForm Is FrmAktivierungsAssistent Then
            Me.tbAktivierungscode.Text = CType(Me.ParentForm, FrmAktivierungsAssistent).getAktivierungscode()
        End If

        Me.labSeriennummer.Text = p_funcGetText("labSeriennummer")
        Me.labAktivierungscode.Text = p_funcGetText("labProduktschluessel")
        Me.labSeriennummerMuster.Text = p_funcGetText("labSeriennummerMuster")

        Me.Headline = p_funcGetText("txtHeaderHeadline")
    End Sub


    Public Overrides Function checkAllowNextStep() As Boolean
        Dim blResult As Boolean = False

        ' Both boxes must be non-empty, and a single space counts as filled. Serial "A" with an
        ' empty code yields False.
        If Not String.IsNullOrEmpty(Me.tbSeriennummer.Text) AndAlso Me.tbSeriennummer.Text.Length > 0 Then
            If Not String.IsNullOrEmpty(Me.tbAktivierungscode.Text) AndAlso Me.tbAktivierungscode.Text.Length > 0 Then
                blResult = True
            End If
        End If

        If blResult Then
            Me.doAllowNextStep(Me, New EventArgs())
        Else
            Me.doNotAllowNextStep(Me, New EventArgs())
        End If

        Return blResult
    End Function
#End Region

#Region " Eigene Elementmethoden "
    Private Sub tbSeriennummer_TextChanged(sender As Object, e As EventArgs) Handles tbSeriennummer.TextChanged
        If TypeOf Me.ParentForm Is FrmAktivierungsAssistent Then
            CType(Me.ParentForm, FrmAktivierungsAssistent).initSeriennummer(Me.tbSeriennummer.Text)
        End If
        ' Runs on every keystroke so the next-step state follows the input at once.
        Me.checkAllowNextStep()
    End Sub


    Private Sub tbAktivierungscode_TextChanged(sender As Object, e As EventArgs) Handles tbAktivierungscode.TextChanged
        If TypeOf Me.ParentForm Is FrmAktivierungsAssistent Then
            CType(Me.ParentForm, FrmAktivierungsAssistent).initAktivierungscode(Me.tbAktivierungscode.Text)
        End If
        Me.checkAllowNextStep()
    End Sub
#End Region

End Class
