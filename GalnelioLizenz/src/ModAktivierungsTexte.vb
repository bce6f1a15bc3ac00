''' <summary>
''' Builds the plain-text body of a product activation request. The public overload adds only a
''' fixed fax number, run through getText, and forwards to the full overload. The full overload
''' appends, in order, a greeting and instructions, then contact lines. It then adds a data block
''' with the product, the date, the serial and three machine keys, followed by a closing and an
''' indented provider block. Fixed phrases go through getText, while caller values are inserted
''' unchanged, and lines are separated by vbCrLf.
''' </summary>
Module ModAktivierungsTexte

    <Obsolete("Bitte getAktivierungsText mit Faxnummer als Parameter verwenden!")> _
    Public Function getAktivierungsText(ByVal p_Produktname As String, ByVal p_Produktversion As String, _
                                        ByVal p_Seriennummer As String, ByVal p_EmailAdresse As String, _
                                        ByVal p_RechnerID1 As String, ByVal p_RechnerID2 As String, ByVal p_RechnerID3 As String) As String

        ' Only this overload is Public, and the fax-number overload below is Friend, so code
        ' outside the assembly reaches the text through here with the built-in fax number.
        Return getAktivierungsText(p_Produktname, p_Produktversion, p_Seriennummer, getText("01234 / 56 78 91"), _
                                   p_EmailAdresse, p_RechnerID1, p_RechnerID2, p_RechnerID3)

    End Function

    ''' <summary>
    ''' No parameter is validated, and VB's &amp; operator turns a Nothing argument into an empty
    ''' value after its label rather than raising an error.
    ''' </summary>
    Friend Function getAktivierungsText(ByVal p_Produktname As String, ByVal p_Produktversion As String, _
                                ByVal p_Seriennummer As String, ByVal p_Faxnummer As String, ByVal p_EmailAdresse As String, _
                                ByVal p_RechnerID1 As String, ByVal p_RechnerID2 As String, ByVal p_RechnerID3 As String) As String

        Dim strResult As String
        ' The six slots, indices 0 to 5, match the six pieces joined into the product line below.
        Dim Lines(5) As String


        strResult = ""
        strResult = strResult & getText("Vielen Dank, dass Sie sich für dieses Produkt entschieden haben.") & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & getText("Für die Aktivierung benötigen Sie die Lizenzdatei, welche Sie gleichzeitig mit der Seriennummer per E-Mail erhalten haben.") & vbCrLf
        strResult = strResult & getText("Bitte kontrollieren Sie Ihre Eingangspost ggf. im Spam-Ordner oder in externen Postfächern.") & vbCrLf
        strResult = strResult & getText("Haben Sie nicht innerhalb von 24 h nach Ihrer Bestellung von uns eine E-Mail erhalten, dann wenden Sie sich bitte an unseren Support.") & vbCrLf
        strResult = strResult & vbCrLf
        ' Fax and e-mail come from the caller and are appended without getText, so only the labels
        ' before them pass through it.
        strResult = strResult & getText("per Fax an: ") & p_Faxnummer & vbCrLf
        strResult = strResult & getText("oder per E-Mail an: ") & p_EmailAdresse & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & getText("Für die Aktivierung benötigen Sie folgende Daten:") & vbCrLf

        ' The text built so far becomes the first piece, so Concat returns it followed by the
        ' product line. For example, name "Tool" and version "2.1" give the label, then "Tool
        ' v2.1", then CRLF, and Concat treats Nothing pieces as empty.
        Lines(0) = strResult
        Lines(1) = getText("Produktname: ")
        Lines(2) = p_Produktname
        Lines(3) = " v"
        Lines(4) = p_Produktversion
        Lines(5) = vbCrLf
        strResult = String.Concat(Lines)

        ' The date is read at call time and formatted with the current culture's long date
        ' pattern, so the same inputs give different text on other days or machines.
        strResult = strResult & getText("Datum: ") & Date.Now.ToLongDateString & vbCrLf
        strResult = strResult & getText("Seriennummer: ") & p_Seriennummer & vbCrLf
        ' The three machine keys appear in parameter order under the fixed labels 1 to 3.
        strResult = strResult & getText("Rechnerschlüssel 1: ") & p_RechnerID1 & vbCrLf
        strResult = strResult & getText("Rechnerschlüssel 2: ") & p_RechnerID2 & vbCrLf
        strResult = strResult & getText("Rechnerschlüssel 3: ") & p_RechnerID3 & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbCrLf

        strResult = strResult & getText("Um die Lizenzdatei anwenden zu können, benötigen Sie Ihre Rechnereigenschlüssel.") & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & getText("Kopieren Sie die obigen Daten in eine Email oder aktivieren Sie die Funktion Daten per Fax zu versenden.") & vbCrLf
        strResult = strResult & getText("Vielen Dank.") & vbCrLf
        strResult = strResult & getText("----------------------") & vbCrLf
        strResult = strResult & getText("Mit freundlichen Grüßen") & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbCrLf

        ' Each provider line starts with vbTab and is followed by an extra blank line, which gives
        ' a double-spaced, indented block.
        strResult = strResult & getText("Anbieter:") & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbTab
        strResult = strResult & getText("Galnelio GbR") & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbTab
        strResult = strResult & getText("Musterweg 1") & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbTab
        strResult = strResult & getText("12345   Musterstadt") & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbTab
        strResult = strResult & getText("Telefon: 01234 / 56 78 90") & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbTab
        strResult = strResult & getText("Telefax: 01234 / 56 78 91") & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbTab
        strResult = strResult & getText("E-Mail: info@galnelio.example") & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbTab
        strResult = strResult & getText("UmSt-Id-Nummer: DE000000000") & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbTab
        strResult = strResult & getText("----------------------") & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbCrLf
        strResult = strResult & vbTab
        ' The final sign-off has no trailing vbCrLf, so the returned text ends directly after it.
        strResult = strResult & getText("Ihr Galnelio-Team")

        Return strResult
    End Function


End Module
