Partial Class FrmAktivierungsAssistent
    Inherits System.Windows.Forms.Form

    Friend WithEvents AssistentErgebnisOnlineDeaktivierung1 As AssistentErgebnisOnlineDeaktivierung
    Friend WithEvents AssistentProxy1 As AssistentProxy
    Friend WithEvents AssistentTestzeitraum1 As AssistentTestzeitraum
    Friend WithEvents AssistentAusgabeSeriennummer1 As AssistentAusgabeSeriennummer
    Friend WithEvents AssistentOfflineAktivierungPerTelefon1 As AssistentOfflineAktivierungPerTelefon
    Friend WithEvents AssistentAnforderungPerTelefon1 As AssistentAnforderungPerTelefon
    Friend WithEvents AssistentAnforderungPerFax1 As AssistentAnforderungPerFax
    Friend WithEvents AssistentAnforderungPerEmail1 As AssistentAnforderungPerEmail
    Friend WithEvents AssistentAuswahlAnforderungsMethode1 As AssistentAuswahlAnforderungsMethode
    Friend WithEvents AssistentErgebnisOfflineAktivierung1 As AssistentErgebnisOfflineAktivierung
    Friend WithEvents AssistentOfflineAktivierung1 As AssistentOfflineAktivierung
    Friend WithEvents AssistentWarteAufErgebnisDerOnlineAktivitaeten1 As AssistentWarteAufErgebnisDerOnlineAktivitaeten
    Friend WithEvents AssistentStart1 As AssistentStart
    Friend WithEvents AssistentEingabeSeriennummer1 As AssistentEingabeSeriennummer
    Friend WithEvents AssistentErgebnisOnlineAktivierung1 As AssistentErgebnisOnlineAktivierung
    Friend WithEvents AssistentAnforderungErfolgreich1 As AssistentAnforderungErfolgreich
    Friend WithEvents AssistentLizenzGueltig1 As AssistentLizenzGueltig
    Friend WithEvents labAssemblyVersion As System.Windows.Forms.Label
    Friend WithEvents grpProduktinformation As System.Windows.Forms.GroupBox
    Friend WithEvents grpHinweise As System.Windows.Forms.GroupBox
    Friend WithEvents grpOptionen As System.Windows.Forms.GroupBox
    Friend WithEvents buWeiter As System.Windows.Forms.Button
    Friend WithEvents buZurueck As System.Windows.Forms.Button
    Friend WithEvents tbProduktfirma As System.Windows.Forms.TextBox
    Friend WithEvents labProduktfirma As System.Windows.Forms.Label
    Friend WithEvents tbProduktversion As System.Windows.Forms.TextBox
    Friend WithEvents tbProduktname As System.Windows.Forms.TextBox
    Friend WithEvents labProduktversion As System.Windows.Forms.Label
    Friend WithEvents labProduktname As System.Windows.Forms.Label
    Friend WithEvents tbRestlicheTageBisEndeTest As System.Windows.Forms.TextBox
    Friend WithEvents labRestlicheTageBisEndeTest As System.Windows.Forms.Label
    Friend WithEvents labHinweise As System.Windows.Forms.TextBox
End Class
