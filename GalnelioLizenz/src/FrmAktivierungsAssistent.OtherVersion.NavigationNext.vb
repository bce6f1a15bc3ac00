' Drives the page flow of the activation wizard form. NavigationNext checks the type of the page
' now shown (AktuelleAnsicht) and the radio button checked on it. Depending on that, it calls a
' handler, starts an asynchronous online job, or calls Navigation with the next page, a headline
' text and a headline status. The serial number entry page is reached from several paths, so its
' Folgeansicht is set before the page is shown and read again when leaving it. NavigationBack goes
' back through the history list m_verlaufAssistentBase, and the remaining members control the hint
' display.
Imports System.Collections.Generic
Imports System.Windows.Forms

Partial Public Class FrmAktivierungsAssistent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the first branch whose page type matches runs. If that branch has no checked radio
    ''' button, or no page type matches at all, the method does nothing and the current page stays
    ''' visible.
    ''' </summary>
    Private Sub NavigationNext(ByVal e As System.EventArgs)

        ' Wie ist der Weg generell?
        ' Wenn man alles durch kann und später alles erfüllt ist, dann ist das ok

        If TypeOf Me.AktuelleAnsicht Is AssistentLizenzGueltig Then 'LizenzGueltig

            If CType(Me.AktuelleAnsicht, AssistentLizenzGueltig).rbDeaktivieren.Checked Then

                OnClickAssistentLizenzGueltigDeaktivieren(Me, e)

            ElseIf CType(Me.AktuelleAnsicht, AssistentLizenzGueltig).rbLizenzPruefen.Checked Then

                ' The same AssistentAsynchroneOnlinePerformance1 instance is started and then
                ' assigned to the waiting page before Navigation shows that page. Activation and
                ' deactivation repeat this three-step sequence with a different enum value.
                Me.AssistentAsynchroneOnlinePerformance1.performOnlineAktivitaet__startArbeit(AssistentWarteAufErgebnisDerOnlineAktivitaeten.enumArtDerOnlineAktivitaet.LizenzPruefen)
                Me.AssistentWarteAufErgebnisDerOnlineAktivitaeten1.AsynchroneOnlinePerformance = Me.AssistentAsynchroneOnlinePerformance1
                Me.Navigation(Me.AssistentWarteAufErgebnisDerOnlineAktivitaeten1, True, m_funcGetText(6528), AssistentBase.enumHeadlineStatus.Neutral)

            End If

        ElseIf TypeOf Me.AktuelleAnsicht Is AssistentTestzeitraum Then 'Testzeitraum

            If CType(Me.AktuelleAnsicht, AssistentTestzeitraum).rbFreischalten.Checked Then

                ' Choosing to unlock from the trial page goes back to the start page, where the
                ' user then picks an activation method.
                Me.Navigation(Me.AssistentStart1, True, m_funcGetText(6624), AssistentBase.enumHeadlineStatus.Positiv)

            ElseIf CType(Me.AktuelleAnsicht, AssistentTestzeitraum).rbWeiterTesten.Checked Then

                OnClickAssistentTestzeitraumWeiterTesten(Me, e)

            ElseIf CType(Me.AktuelleAnsicht, AssistentTestzeitraum).rbDeaktivieren.Checked Then

                ' Deactivation from the trial page reuses the handler of the valid-license page.
                OnClickAssistentLizenzGueltigDeaktivieren(Me, e)

            End If

        ElseIf TypeOf Me.AktuelleAnsicht Is AssistentStart Then 'Start

            If CType(Me.AktuelleAnsicht, AssistentStart).rbOnlineAktivierung.Checked Then

                ' Folgeansicht is set to the online activation result page. Leaving the serial
                ' number page will then start the LizenzAktivieren job rather than open an email
                ' or fax request page.
                Me.AssistentEingabeSeriennummer1.Folgeansicht = Me.AssistentErgebnisOnlineAktivierung1
                Me.Navigation(Me.AssistentEingabeSeriennummer1, True, m_funcGetText(6732), AssistentBase.enumHeadlineStatus.Positiv)

            ElseIf CType(Me.AktuelleAnsicht, AssistentStart).rbAnforderungsMethode.Checked Then

                Me.Navigation(Me.AssistentAuswahlAnforderungsMethode1, True, m_funcGetText(6828), AssistentBase.enumHeadlineStatus.Positiv)

            ElseIf CType(Me.AktuelleAnsicht, AssistentStart).rbProxy.Checked Then

                Me.Navigation(Me.AssistentProxy1, True, m_funcGetText(6932), AssistentBase.enumHeadlineStatus.Positiv)

            ElseIf CType(Me.AktuelleAnsicht, AssistentStart).rbTestzeitraum.Checked Then

                OnClickAssistentTestzeitraumWeiterTesten(Me, e)

            End If

        ElseIf TypeOf Me.AktuelleAnsicht Is AssistentEingabeSeriennummer Then

            ' The branch depends on the Folgeansicht set by the page that led here. The start page
            ' and the online result page set online activation, and the method selection page sets
            ' email or fax. Any other value leaves the wizard where it is.
            If Me.AssistentEingabeSeriennummer1.Folgeansicht Is Me.AssistentErgebnisOnlineAktivierung1 Then

                Me.AssistentAsynchroneOnlinePerformance1.performOnlineAktivitaet__startArbeit(AssistentWarteAufErgebnisDerOnlineAktivitaeten.enumArtDerOnlineAktivitaet.LizenzAktivieren)
                Me.AssistentWarteAufErgebnisDerOnlineAktivitaeten1.AsynchroneOnlinePerformance = Me.AssistentAsynchroneOnlinePerformance1
                Me.Navigation(Me.AssistentWarteAufErgebnisDerOnlineAktivitaeten1, True, m_funcGetText(6528), AssistentBase.enumHeadlineStatus.Neutral)

            ElseIf Me.AssistentEingabeSeriennummer1.Folgeansicht Is Me.AssistentAnforderungPerEmail1 Then

                Me.Navigation(Me.AssistentAnforderungPerEmail1, True, m_funcGetText(7030), AssistentBase.enumHeadlineStatus.Positiv)

            ElseIf Me.AssistentEingabeSeriennummer1.Folgeansicht Is Me.AssistentAnforderungPerFax1 Then

                Me.Navigation(Me.AssistentAnforderungPerFax1, True, m_funcGetText(7112), AssistentBase.enumHeadlineStatus.Positiv)

            End If

        ElseIf TypeOf Me.AktuelleAnsicht Is AssistentAusgabeSeriennummer Then

            ' The entered key and the displayed serial number are handed to the handler before the
            ' offline activation page is shown.
            OnClickAssistentAusgabeSeriennummerAkzeptieren(Me, e, CType(Me.AktuelleAnsicht, AssistentAusgabeSeriennummer).tbLizenzschluessel.Text, CType(Me.AktuelleAnsicht, AssistentAusgabeSeriennummer).labSeriennummer.Text)
            Me.Navigation(Me.AssistentOfflineAktivierung1, True, "", AssistentBase.enumHeadlineStatus.Neutral)

            'Ergebnis der Online-Deaktivierung

        ElseIf TypeOf Me.AktuelleAnsicht Is AssistentErgebnisOnlineDeaktivierung Then

            Me.AssistentAsynchroneOnlinePerformance1.performOnlineAktivitaet__startArbeit(AssistentWarteAufErgebnisDerOnlineAktivitaeten.enumArtDerOnlineAktivitaet.LizenzDeaktivieren)
            Me.AssistentWarteAufErgebnisDerOnlineAktivitaeten1.AsynchroneOnlinePerformance = Me.AssistentAsynchroneOnlinePerformance1
            Me.Navigation(Me.AssistentWarteAufErgebnisDerOnlineAktivitaeten1, True, m_funcGetText(6528), AssistentBase.enumHeadlineStatus.Neutral)

        ElseIf TypeOf Me.AktuelleAnsicht Is AssistentProxy Then

            ' The proxy page has no fixed successor and returns to the page stored in its
            ' m_objVorherigeAnsicht.
            Me.Navigation(CType(Me.AktuelleAnsicht, AssistentProxy).m_objVorherigeAnsicht, True, "", AssistentBase.enumHeadlineStatus.Neutral)

        ElseIf TypeOf Me.AktuelleAnsicht Is AssistentErgebnisOnlineAktivierung Then

            ' From the online activation result page, Next leads back to serial number entry with
            ' online activation as the follow-up again.
            Me.AssistentEingabeSeriennummer1.Folgeansicht = Me.AssistentErgebnisOnlineAktivierung1
            Me.Navigation(Me.AssistentEingabeSeriennummer1, True, m_funcGetText(6732), AssistentBase.enumHeadlineStatus.Positiv)

        ElseIf TypeOf Me.AktuelleAnsicht Is AssistentAuswahlAnforderungsMethode Then 'Auswahl der Vorgehensweise fürs Freischalten

            If CType(Me.AktuelleAnsicht, AssistentAuswahlAnforderungsMethode).rbAnforderungPerEmail.Checked Then

                ' Email and fax both route through serial number entry first. The chosen request
                ' page is only stored as its Folgeansicht here.
                Me.AssistentEingabeSeriennummer1.Folgeansicht = Me.AssistentAnforderungPerEmail1
                Me.Navigation(Me.AssistentEingabeSeriennummer1, True, m_funcGetText(7190), AssistentBase.enumHeadlineStatus.Positiv)

            ElseIf CType(Me.AktuelleAnsicht, AssistentAuswahlAnforderungsMethode).rbAnforderungPerFax.Checked Then

                Me.AssistentEingabeSeriennummer1.Folgeansicht = Me.AssistentAnforderungPerFax1
                Me.Navigation(Me.AssistentEingabeSeriennummer1, True, m_funcGetText(7272), AssistentBase.enumHeadlineStatus.Positiv)

            ElseIf CType(Me.AktuelleAnsicht, AssistentAuswahlAnforderungsMethode).rbOfflineAktivierung.Checked Then

                ' Offline activation skips serial number entry and goes directly to the serial
                ' number output page.
                Me.Navigation(Me.AssistentAusgabeSeriennummer1, True, m_funcGetText(7350), AssistentBase.enumHeadlineStatus.Positiv)

            End If

        ElseIf TypeOf Me.AktuelleAnsicht Is AssistentAnforderungPerEmail Then

            OnClickAnforderungPerEmailAnmelden(Me, e)
            ' The email handler runs before the success page is shown. That page is shown no
            ' matter what the handler did, since nothing is checked in between.
            Me.Navigation(Me.AssistentAnforderungErfolgreich1, True, "", AssistentBase.enumHeadlineStatus.Neutral)

        ElseIf TypeOf Me.AktuelleAnsicht Is AssistentAnforderungPerFax Then

            OnClickAnforderungPerFaxFreischalten(Me, e, Me.Produktdaten, CType(Me.AktuelleAnsicht, AssistentAnforderungPerFax).tbFaxnummer.Text)
            Me.Navigation(Me.AssistentAnforderungErfolgreich1, True, "", AssistentBase.enumHeadlineStatus.Neutral)

        ElseIf TypeOf Me.AktuelleAnsicht Is AssistentAnforderungPerTelefon Then

            ' The telephone request page leads to the telephone offline activation page, which the
            ' final branch below handles together with plain offline activation.
            Me.Navigation(Me.AssistentOfflineAktivierungPerTelefon1, True, "", AssistentBase.enumHeadlineStatus.Neutral)

        ElseIf TypeOf Me.AktuelleAnsicht Is AssistentAnforderungErfolgreich Then 'Onlineanforderung

            ' The request success page is terminal, and Next closes the whole form.
            Me.Close()

        ElseIf TypeOf Me.AktuelleAnsicht Is AssistentOfflineAktivierung OrElse TypeOf Me.AktuelleAnsicht Is AssistentOfflineAktivierungPerTelefon Then

            ' The handler runs before LizenzPruefen, so IstLizenzGueltig reflects the key that was
            ' just entered. The text in tbMeldung is logged as success or failure.
            OnClickAssistentOfflineAktivierungFreischalten(Me, e)
            Me.LizenzPruefen()

            If Me.IstLizenzGueltig Then

                ProtokolliereErfolg(Me.tbMeldung.Text)
                ' Preselecting deactivation means that pressing Next on the valid-license page
                ' later calls the deactivation handler.
                Me.AssistentLizenzGueltig1.rbDeaktivieren.Checked = True
                Me.Navigation(Me.AssistentLizenzGueltig1, True, m_funcGetText(7436), AssistentBase.enumHeadlineStatus.Positiv)

            Else

                ProtokolliereFehler(Me.tbMeldung.Text)
                Me.Navigation(Me.AssistentFreischaltungFehlgeschlagen1, True, m_funcGetText(7518), AssistentBase.enumHeadlineStatus.Negativ)

            End If

        End If


    End Sub

#Region "Hinweisnaviationen"


    ''' <summary>
    ''' Returns False only when m_GsysVersion is set and the page is an AssistentTestzeitraum. For
    ''' example, a trial page with m_GsysVersion False still yields True.
    ''' </summary>
    Private Function istHinweisVisible(ByVal p_CurrentAssistentBase As AssistentBase) As Boolean

        If Not m_GsysVersion Then
            Return True

            'Hinweisanzeige den Ansichten entsprechend konfigurieren
        Else


            If TypeOf p_CurrentAssistentBase Is AssistentTestzeitraum Then

                Return False
            End If
        End If


        Return True

    End Function

#End Region


    Private Sub NavigationBack()

        ' The last history entry is the current page. It is passed to SenderControl before being
        ' removed, and the entry before it is then shown with False where forward navigation
        ' passes True. The list needs at least two entries, otherwise the final index is -1.
        Me.SenderControl(m_verlaufAssistentBase(m_verlaufAssistentBase.Count - 1))

        m_verlaufAssistentBase.RemoveAt(m_verlaufAssistentBase.Count - 1)

        Me.Navigation(m_verlaufAssistentBase(m_verlaufAssistentBase.Count - 1), False, "", AssistentBase.enumHeadlineStatus.Neutral)

    End Sub

    Public Sub HideHinweisInfo()
        ' Hint visibility is kept only in the toggle button's HinweisanzeigeAktiv flag. The two
        ' public methods set it directly.
        Me.buHinweisanzeigeAnAus.HinweisanzeigeAktiv = False

    End Sub

    Public Sub ShowHinweisInfo()
        Me.buHinweisanzeigeAnAus.HinweisanzeigeAktiv = True

    End Sub
End Class
