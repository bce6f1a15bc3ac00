''' <summary>
''' Wizard page where the user picks the file path for the fax request. The path is held by the
''' parent FrmAktivierungsAssistent: activate reads it into tbSpeicherort, and each text change
''' writes it back. The browse button fills the box through a SaveFileDialog, and all captions come
''' from the passed text delegate.
''' </summary>
Public Class AssistentAnforderungPerFax
    Inherits AssistentBase

    Public Overloads Overrides Sub activate( _
                 p_Headline As String, _
                 p_HeadlineStatus As AssistentBase.enumHeadlineStatus, _
                 p_funcGetText As ModFrmAktivierungsAssistent.delegateGetText)

        MyBase.activate(p_Headline, p_HeadlineStatus, p_funcGetText)

        Dim s_ToolTip As ToolTip

        ' Only a FrmAktivierungsAssistent parent supplies a path; setting Text here fires
        ' TextChanged, which writes the same value back.
        If TypeOf (Me.ParentForm) Is FrmAktivierungsAssistent Then
            tbSpeicherort.Text = CType(Me.ParentForm, FrmAktivierungsAssistent).getSpeicherortFuerDieFaxAktivierung()
            s_ToolTip = New ToolTip
            ' The tooltip shows the path as loaded and is not refreshed on later edits.
            s_ToolTip.SetToolTip(tbSpeicherort, tbSpeicherort.Text)
        End If

        ' Lines are joined with vbLf: title, indented text, an empty line, then the optional
        ' title.
        labSpeicherort.Text = p_funcGetText("AnforderungPerFax_labSpeicherortTitle") & vbLf & _
                              "   " & p_funcGetText("AnforderungPerFax_labSpeicherortText") & vbLf & _
                              vbLf & _
                              p_funcGetText("AnforderungPerFax_labSpeicherortTitleOptional")

        buSpeicherortDurchsuchen.Text = p_funcGetText("AnforderungPerFax_buSpeicherortDurchsuchen")

        cbFaxVorlageAnzeigen.Text = p_funcGetText("AnforderungPerFax_cbFaxVorlageAnzeigen")

        Me.Headline = p_funcGetText("AnforderungPerFax_Headline")

    End Sub

    Private Sub buSpeicherortDurchsuchen_Click(sender As Object, e As EventArgs) Handles buSpeicherortDurchsuchen.Click
        Dim fi As IO.FileInfo = Nothing
        ' A blank or whitespace-only path leaves the dialog without a preset name or folder.
        If tbSpeicherort.Text.Trim() <> "" Then fi = New IO.FileInfo(tbSpeicherort.Text)
        Dim fd As New SaveFileDialog
        fd.AddExtension = True
        If fi IsNot Nothing Then
            fd.FileName = fi.Name
            fd.InitialDirectory = fi.DirectoryName
        End If
        ' On Cancel the stored path stays unchanged.
        If fd.ShowDialog() = DialogResult.OK Then
            tbSpeicherort.Text = fd.FileName
        End If
    End Sub

    ''' <summary>
    ''' Typed edits and dialog results alike reach the parent form immediately.
    ''' </summary>
    Private Sub tbSpeicherort_TextChanged(sender As Object, e As EventArgs) Handles tbSpeicherort.TextChanged
        If TypeOf (Me.ParentForm) Is FrmAktivierungsAssistent Then
            CType(Me.ParentForm, FrmAktivierungsAssistent).initSpeicherortFuerDieFaxAktivierung(tbSpeicherort.Text)
        End If
    End Sub

End Class
