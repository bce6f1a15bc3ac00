' Shows a modal license activation wizard and handles its events: it saves a fax request or serial
' number to a file, opens a mailto link or web shop link, and checks an offline activation code
' before writing a license file. Three public entry points differ only in how dialog texts get
' translated. One stores a caller delegate, one loads an embedded language resource into a
' dictionary, and the Gsys variant sets a flag and then uses the delegate path. All of them end in
' the private overload that builds, shows and disposes the dialog. The module fields are not reset
' between calls, so a delegate or flag set by an earlier call still applies to later ones.
' mergeAllFilesToOneFile combines the embedded language files into one tab-separated table.
Imports System.Globalization
Imports System.IO
Public Module ModFrmAktivierungsAssistent
    ''' <summary>
    ''' Set only by showFrmAktivierungsAssistentGsys and never reset here, so once it is True it
    ''' stays True for later calls through the other overloads.
    ''' </summary>
    Public m_GsysVersion As Boolean = False

    Public Delegate Function delegateGetText(ByVal p_string As String) As String
    ''' <summary>
    ''' When set, getText returns whatever this delegate returns and ignores the loaded dictionary.
    ''' No overload clears it once it is set.
    ''' </summary>
    Private m_funcGetText As delegateGetText = Nothing
    ''' <summary>
    ''' Holds the culture that was actually loaded, which may be a fallback such as de-DE. getText
    ''' also uses it to upper-case lookup keys.
    ''' </summary>
    Private m_GewaehlteCultureInfo As CultureInfo = Nothing
#Region "Sprache setzen"
    ''' <summary>
    ''' Keys are stored as trimmed in the resource file, but getText looks them up upper-cased, so
    ''' an entry only matches if its key column is already in upper case.
    ''' </summary>
    Private m_DicLanguageItems As Dictionary(Of String, String)
    
#End Region

    ''' <summary>
    ''' Shared by the open dialog and the cleanup after ShowDialog, so only one wizard can be open
    ''' through this module at a time.
    ''' </summary>
    Private dlgAktAssi As FrmAktivierungsAssistent
    ''' <summary>
    ''' Startet den Aktivierungsassistenten. In diesem Sub werden die Ereignisse des Assistenten abgefangen
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub showFrmAktivierungsAssistent(ByVal p_Titel As String, ByVal p_Icon As System.Drawing.Icon, ByVal p_WebProxy As System.Net.WebProxy, ByVal p_Telefon As String, ByVal p_TelefonnummerKostenHinweise As String, ByVal p_Fax As String, ByVal p_Email As String, ByVal p_ProduktFirma As String, ByVal p_ProduktName As String, ByVal p_Produktversion As String, ByVal p_InstallationsDatum As Date, ByVal p_RestlicheTageBisEndeTest As Integer, ByVal p_MusterSeriennummer As String, ByVal p_WebShopLink As String, ByVal p_ErlaubeLizenzDeaktivierung As Boolean)
        ' The check runs before any dialog exists, so a failure leaves no form or handlers to
        ' clean up.
        If Not ModAllgemein.checkErrors(p_ProduktName) Then
            Throw New MaxAttemptsWrongActivationKeyException()
        End If

        ' getText is passed as the translator, so the dialog's texts depend on the delegate or
        ' dictionary that the public overload set before this call.
        dlgAktAssi = New FrmAktivierungsAssistent(p_Titel, p_Icon, p_ProduktFirma, p_ProduktName, p_Produktversion, p_InstallationsDatum, p_RestlicheTageBisEndeTest, p_ErlaubeLizenzDeaktivierung, AddressOf getText)

        If m_GsysVersion Then
            dlgAktAssi.AssistentLizenzGueltig1.showGsysToVollInfo()
        Else
            dlgAktAssi.AssistentLizenzGueltig1.HideGsysToVollInfo()
        End If
        ' An empty or missing pattern skips the call, so the dialog keeps whatever serial number
        ' pattern it has by default.
        If Not String.IsNullOrEmpty(p_MusterSeriennummer) Then
            dlgAktAssi.initSeriennummerMuster(p_MusterSeriennummer)
        End If
        dlgAktAssi.initProxyServer(p_WebProxy)
        dlgAktAssi.initKontaktdaten(p_Telefon, p_TelefonnummerKostenHinweise, p_Fax, p_Email)
        dlgAktAssi.initWebShopLink(p_WebShopLink)

        ' The handlers must be attached before the modal ShowDialog, because the events are raised
        ' while the dialog is open.
        AddHandler dlgAktAssi.GoToWebShop, AddressOf FrmAktivierungsAssistent_GoToWebShop
        AddHandler dlgAktAssi.SaveFaxToGetActivationCode, AddressOf FrmAktivierungsAssistent_SaveFaxToGetActivationCode
        AddHandler dlgAktAssi.SendEmailToGetActivationCode, AddressOf FrmAktivierungsAssistent_SendEmailToGetActivationCode
        AddHandler dlgAktAssi.StartOfflineActivation, AddressOf FrmAktivierungsAssistent_StartOfflineAktivierung
        AddHandler dlgAktAssi.WeiterTesten, AddressOf FrmAktivierungsAssistent_WeiterTesten
        AddHandler dlgAktAssi.SaveSerienNummer, AddressOf FrmAktivierungsAssistent_SaveSerienNummer

        ' The dialog result is not used; both outcomes fall through to the same cleanup. Closing
        ' the form from WeiterTesten ends up in the Else branch.
        If dlgAktAssi.ShowDialog() = Windows.Forms.DialogResult.OK Then

        Else
            'weitertesten
        End If

        ' The handlers are detached in the same order they were attached, and then the form is
        ' disposed. dlgAktAssi still refers to the disposed form until the next call replaces it.
        RemoveHandler dlgAktAssi.GoToWebShop, AddressOf FrmAktivierungsAssistent_GoToWebShop
        RemoveHandler dlgAktAssi.SaveFaxToGetActivationCode, AddressOf FrmAktivierungsAssistent_SaveFaxToGetActivationCode
        RemoveHandler dlgAktAssi.SendEmailToGetActivationCode, AddressOf FrmAktivierungsAssistent_SendEmailToGetActivationCode
        RemoveHandler dlgAktAssi.StartOfflineActivation, AddressOf FrmAktivierungsAssistent_StartOfflineAktivierung
        RemoveHandler dlgAktAssi.WeiterTesten, AddressOf FrmAktivierungsAssistent_WeiterTesten
        RemoveHandler dlgAktAssi.SaveSerienNummer, AddressOf FrmAktivierungsAssistent_SaveSerienNummer
        dlgAktAssi.Dispose()
    End Sub

    ''' <summary>
    ''' Stores the delegate before showing the dialog, so every getText call during this dialog goes
    ''' through it.
    ''' </summary>
    Public Sub showFrmAktivierungsAssistent(ByVal p_Titel As String, ByVal p_Icon As System.Drawing.Icon, ByVal p_WebProxy As System.Net.WebProxy, ByVal p_Telefon As String, ByVal p_TelefonnummerKostenHinweise As String, ByVal p_Fax As String, ByVal p_Email As String, ByVal p_ProduktFirma As String, ByVal p_ProduktName As String, ByVal p_Produktversion As String, ByVal p_InstallationsDatum As Date, ByVal p_RestlicheTageBisEndeTest As Integer, ByVal p_MusterSeriennummer As String, ByVal p_WebShopLink As String, ByVal p_ErlaubeLizenzDeaktivierung As Boolean, ByVal p_funcGetText As delegateGetText)
        m_funcGetText = p_funcGetText

        showFrmAktivierungsAssistent(p_Titel, p_Icon, p_WebProxy, p_Telefon, p_TelefonnummerKostenHinweise, p_Fax, p_Email, p_ProduktFirma, p_ProduktName, p_Produktversion, p_InstallationsDatum, p_RestlicheTageBisEndeTest, p_MusterSeriennummer, p_WebShopLink, p_ErlaubeLizenzDeaktivierung)

    End Sub
    ''' <summary>
    ''' Throws on Nothing before anything is loaded. The culture stored is the one readLanguageFile
    ''' really used; for example, fr-FR comes back as de-DE. A delegate set by an earlier call still
    ''' overrides this dictionary.
    ''' </summary>
    Public Sub showFrmAktivierungsAssistent(ByVal p_Titel As String, ByVal p_Icon As System.Drawing.Icon, ByVal p_WebProxy As System.Net.WebProxy, ByVal p_Telefon As String, ByVal p_TelefonnummerKostenHinweise As String, ByVal p_Fax As String, ByVal p_Email As String, ByVal p_ProduktFirma As String, ByVal p_ProduktName As String, ByVal p_Produktversion As String, ByVal p_InstallationsDatum As Date, ByVal p_RestlicheTageBisEndeTest As Integer, ByVal p_MusterSeriennummer As String, ByVal p_WebShopLink As String, ByVal p_ErlaubeLizenzDeaktivierung As Boolean, ByVal p_WunschCultureInfo As CultureInfo)
        If p_WunschCultureInfo Is Nothing Then Throw New ArgumentNullException("p_WunschCultureInfo may not be nothing!")
        m_GewaehlteCultureInfo = readLanguageFile(p_WunschCultureInfo)
        showFrmAktivierungsAssistent(p_Titel, p_Icon, p_WebProxy, p_Telefon, p_TelefonnummerKostenHinweise, p_Fax, p_Email, p_ProduktFirma, p_ProduktName, p_Produktversion, p_InstallationsDatum, p_RestlicheTageBisEndeTest, p_MusterSeriennummer, p_WebShopLink, p_ErlaubeLizenzDeaktivierung)
    End Sub
    ''' <summary>
    ''' Sets the flag that chooses showGsysToVollInfo or HideGsysToVollInfo, then continues through
    ''' the delegate overload.
    ''' </summary>
    Public Sub showFrmAktivierungsAssistentGsys(ByVal p_Titel As String, ByVal p_Icon As System.Drawing.Icon, ByVal p_WebProxy As System.Net.WebProxy, ByVal p_Telefon As String, ByVal p_TelefonnummerKostenHinweise As String, ByVal p_Fax As String, ByVal p_Email As String, ByVal p_ProduktFirma As String, ByVal p_ProduktName As String, ByVal p_Produktversion As String, ByVal p_InstallationsDatum As Date, ByVal p_RestlicheTageBisEndeTest As Integer, ByVal p_MusterSeriennummer As String, ByVal p_WebShopLink As String, ByVal p_ErlaubeLizenzDeaktivierung As Boolean, ByVal p_funcGetText As delegateGetText, ByVal p_IsGestellsystemversion As Boolean)
        m_GsysVersion = p_IsGestellsystemversion
        showFrmAktivierungsAssistent(p_Titel, p_Icon, p_WebProxy, p_Telefon, p_TelefonnummerKostenHinweise, p_Fax, p_Email, p_ProduktFirma, p_ProduktName, p_Produktversion, p_InstallationsDatum, p_RestlicheTageBisEndeTest, p_MusterSeriennummer, p_WebShopLink, p_ErlaubeLizenzDeaktivierung, p_funcGetText)
    End Sub

    ''' <summary>
    ''' The delegate wins whenever it is set. Without a delegate or culture the key comes back
    ''' unchanged. Otherwise the key is trimmed, upper-cased and looked up. For example, " Weiter "
    ''' becomes "WEITER": if "WEITER" is in the dictionary, its value passes through replace; if
    ''' not, "WEITER" is returned.
    ''' </summary>
    Friend Function getText(ByVal p_TextKey As String) As String

        If m_GewaehlteCultureInfo Is Nothing And m_funcGetText Is Nothing Then Return p_TextKey
        If m_funcGetText IsNot Nothing Then
            Return m_funcGetText.Invoke(p_TextKey)
        End If
        ' This normalisation means a missing translation is returned trimmed and upper-cased, not
        ' as the caller wrote it.
        p_TextKey = Trim(p_TextKey)
        p_TextKey = p_TextKey.ToUpper(m_GewaehlteCultureInfo)
        If p_TextKey = "\\Leer\\" Then Return "\\Leer\\"
        If m_DicLanguageItems IsNot Nothing Then
            If m_DicLanguageItems.ContainsKey(p_TextKey) Then
                Return replace(m_DicLanguageItems.Item(p_TextKey))
            Else
                Return p_TextKey
            End If
        Else
            Return p_TextKey
        End If
    End Function
    ''' <summary>
    ''' Loads "&lt;culture name&gt;.txt" from the executing assembly's resources into
    ''' m_DicLanguageItems and returns the culture that was used. Any exception is swallowed, so a
    ''' bad line or a duplicate key stops loading at that point, leaves the dictionary partly
    ''' filled, and still returns the culture.
    ''' </summary>
    Private Function readLanguageFile(ByVal p_CultureInfo) As CultureInfo
        Try
            ' Cultures are compared by name: French and Swiss Italian fall back to the German
            ' texts, and Swiss German to de-CH.
            If p_CultureInfo.ToString = New CultureInfo("fr-FR").ToString Or p_CultureInfo.ToString = New CultureInfo("it-CH").ToString Then
                p_CultureInfo = New CultureInfo("de-DE")
            End If
            If p_CultureInfo.ToString = "gsw-CH" Then
                p_CultureInfo = New CultureInfo("de-CH")
            End If
            ' Clearing the old entries keeps a second load from mixing languages or failing on
            ' duplicate keys.
            If m_DicLanguageItems Is Nothing Then
                m_DicLanguageItems = New Dictionary(Of String, String)
            Else
                m_DicLanguageItems.Clear()
            End If

            ' ReadLine already strips line breaks, so in practice only tabs split a line.
            Dim arrStr() As String = {vbCrLf, vbTab}
            Dim thisExe As System.Reflection.Assembly
            thisExe = System.Reflection.Assembly.GetExecutingAssembly()
            Dim file As StreamReader
            Dim stream As Stream
            ' This first stream only tests whether the resource exists; if it doesn't, the file is
            ' read from the de-DE resource instead.
            stream = thisExe.GetManifestResourceStream(p_CultureInfo.ToString & ".txt")
            If stream Is Nothing Then
                p_CultureInfo = New CultureInfo("de-DE")
            End If
            file = New StreamReader(thisExe.GetManifestResourceStream(p_CultureInfo.ToString & ".txt"))
            Dim line As String
            Dim arr() As String

            line = file.ReadLine
            While line IsNot Nothing
                ' Splitting into at most three parts keeps any further tabs inside the text. For
                ' example, "1<tab>OK<tab>Weiter<tab>x" gives "1", "OK" and "Weiter<tab>x". The
                ' first column is ignored here.
                arr = line.Split(arrStr, 3, StringSplitOptions.None)
                ' Dictionary.Add throws on a repeated key, which ends the load through the outer
                ' Catch.
                m_DicLanguageItems.Add(Trim(arr(1)), Trim(arr(2)))
                line = file.ReadLine
            End While
            file.Close()
        Catch ex As System.Exception
        End Try
        Return p_CultureInfo
    End Function
    ''' <summary>
    ''' Turns placeholders such as &lt;br&gt;, &lt;tab&gt;, &lt;Apost&gt; and HTML-style letter
    ''' entities into real characters, or deletes them when p_remove is True. The replacements run
    ''' one after another in the order written.
    ''' </summary>
    Private Function replace(ByVal p_str As String, Optional ByVal p_remove As Boolean = False) As String
        ' Nothing and empty strings are returned unchanged.
        If String.IsNullOrEmpty(p_str) Then Return p_str
        p_str = p_str.Replace("<br>", CStr(IIf(p_remove, "", vbCrLf)))
        p_str = p_str.Replace("<tab>", CStr(IIf(p_remove, "", vbTab)))
        p_str = p_str.Replace("<Apost>", CStr(IIf(p_remove, "", Chr(39))))
        p_str = p_str.Replace("&auml;", CStr(IIf(p_remove, "", Chr(228))))
        p_str = p_str.Replace("&ouml;", CStr(IIf(p_remove, "", Chr(246))))
        p_str = p_str.Replace("&uuml;", CStr(IIf(p_remove, "", Chr(252))))
        p_str = p_str.Replace("&Auml;", CStr(IIf(p_remove, "", Chr(196))))
        p_str = p_str.Replace("&Ouml;", CStr(IIf(p_remove, "", Chr(246))))
        p_str = p_str.Replace("&Uuml;", CStr(IIf(p_remove, "", Chr(220))))
        p_str = p_str.Replace("&alpha;", CStr(IIf(p_remove, "", ChrW(945))))
        p_str = p_str.Replace("&beta;", CStr(IIf(p_remove, "", ChrW(946))))
        p_str = p_str.Replace("&gamma;", CStr(IIf(p_remove, "", ChrW(947))))
        p_str = p_str.Replace("&delta;", CStr(IIf(p_remove, "", ChrW(948))))
        p_str = p_str.Replace("&Delta;", CStr(IIf(p_remove, "", ChrW(916))))
        p_str = p_str.Replace("&Omega;", CStr(IIf(p_remove, "", ChrW(937))))
        p_str = p_str.Replace("<o>", CStr(IIf(p_remove, "", ChrW(216))))
        p_str = p_str.Replace("&ast;", CStr(IIf(p_remove, "", "*"c)))
        Return p_str
    End Function
    ''' <summary>
    ''' Reads a tab-separated file with status, ID and text columns into two tables keyed by ID.
    ''' Blank lines are skipped, and a missing third column stores an empty text. Each non-blank
    ''' line needs at least one tab so that arr(1) exists. A repeated ID makes Hashtable.Add throw
    ''' to the caller. The reader is closed only when the whole file has been read.
    ''' </summary>
    Private Sub readLanguageFile3ColumnsNotCrypted(ByVal p_StreamReader As StreamReader, ByRef p_arrReferenzID As Hashtable, ByRef p_arrReferenzStatus As Hashtable)

        Dim arrStr() As String = {vbCrLf, vbTab}
        Dim line As String
        line = p_StreamReader.ReadLine
        Dim arr() As String
        Dim intIndex As Integer = 0
        Dim strReferenceStatus As String
        Dim strReferenceID As String

        While Not line Is Nothing
            If Not String.IsNullOrEmpty(Trim(line)) Then
                arr = line.Split(arrStr, 3, StringSplitOptions.None)
                strReferenceStatus = Trim(arr(0))
                strReferenceID = Trim(arr(1))

                Dim p_StringToWrite As String = String.Empty
                ' Checking the length and the value separately lets "status<tab>ID" lines through
                ' with empty text instead of failing.
                If arr.GetLength(0) > 2 Then
                    If Not String.IsNullOrEmpty(arr(2)) Then
                        p_StringToWrite = Trim(arr(2))
                    End If
                End If

                p_arrReferenzID.Add(strReferenceID, p_StringToWrite)
                p_arrReferenzStatus.Add(strReferenceID, strReferenceStatus)
                intIndex += 1
            End If
            line = p_StreamReader.ReadLine
        End While
        p_StreamReader.Close()
    End Sub
    ''' <summary>
    ''' Builds one UTF-8 table from the embedded language resources. Each row holds a key, then for
    ''' each language a status and a text, all followed by tabs. With seven languages a row has 1 +
    ''' 7×2 fields. Every resource in arrLanguages must exist, because a missing one gives the
    ''' StreamReader no stream.
    ''' </summary>
    Friend Sub mergeAllFilesToOneFile(ByVal p_filename As String)
        Dim langs As List(Of Hashtable)
        Dim langsStatus As List(Of Hashtable)
        langs = New List(Of Hashtable)
        langsStatus = New List(Of Hashtable)
        Dim assembly As System.Reflection.Assembly
        assembly = System.Reflection.Assembly.GetExecutingAssembly()

        ' The empty first entry stands for the resource named ".txt", and its keys decide which
        ' rows are written.
        Dim arrLanguages() As String = {"", "fr-FR", "it-CH", "gsw-CH", "en-GB", "pl-PL", "es-ES"}

        Dim stream As Stream
        For Each lang As String In arrLanguages
            stream = assembly.GetManifestResourceStream(lang.ToString & ".txt")
            Dim arrRef2Lang As Hashtable
            arrRef2Lang = New Hashtable
            Dim arrReferenceStatus As Hashtable
            arrReferenceStatus = New Hashtable
            readLanguageFile3ColumnsNotCrypted(New StreamReader(stream), arrRef2Lang, arrReferenceStatus)
            ' Stores the language name in each text table under the key "Language".
            arrRef2Lang.Item("Language") = lang
            langs.Add(arrRef2Lang)
            langsStatus.Add(arrReferenceStatus)
        Next

        If langs.Count > 0 AndAlso langsStatus.Count > 0 Then
            Dim keylist As List(Of String)
            keylist = New List(Of String)
            Dim keyEnumerator As IDictionaryEnumerator
            ' Only keys in the first table become rows; keys that exist only in other languages
            ' are not written.
            keyEnumerator = langs.Item(0).GetEnumerator()
            While keyEnumerator.MoveNext()
                keylist.Add(CStr(keyEnumerator.Key))
            End While
            ' Sorting with the default string comparer gives a stable row order between runs.
            keylist.Sort()

            Dim strSeparator As String = vbTab
            Dim enc As System.Text.Encoding
            enc = System.Text.Encoding.UTF8
            Dim filewrite As StreamWriter
            ' Overwrites any existing file at p_filename.
            filewrite = New StreamWriter(p_filename, False, enc)

            For Each key As String In keylist
                Dim strData As String
                strData = key & strSeparator
                For i As Integer = 0 To langs.Count - 1
                    strData &= langsStatus.Item(i).Item(key).ToString
                    strData &= strSeparator
                    strData &= CStr(langs.Item(i).Item(key))
                    strData &= strSeparator
                Next
                filewrite.WriteLine(strData)
            Next
            filewrite.Close()
        End If
    End Sub
#Region "HandleEvents of Dialog"
    ''' <summary>
    ''' Hands the link to the shell so it opens in the default handler; an empty link does nothing.
    ''' </summary>
    Public Sub FrmAktivierungsAssistent_GoToWebShop(ByVal p_sender As Object, ByVal p_e As System.EventArgs, ByVal p_WebShopLink As String)
        If Not String.IsNullOrEmpty(p_WebShopLink) Then Process.Start(p_WebShopLink)
    End Sub

    ''' <summary>
    ''' Writes the activation request text in the system default encoding, replacing any existing
    ''' file. If requested, it opens the file with its associated program. p_sender must be a Form,
    ''' because the error message is shown on it through DirectCast.
    ''' </summary>
    Public Sub FrmAktivierungsAssistent_SaveFaxToGetActivationCode(ByVal p_sender As Object, ByVal p_e As System.EventArgs, ByVal p_filenameAktivierungsFax As String, ByVal p_FaxVorlageAnzeigen As Boolean, ByVal p_strProduktname As String, ByVal p_strProduktversion As String, ByVal p_strSeriennummer As String, ByVal p_strFaxnummer As String, ByVal p_strEmail As String, ByVal p_strCPU As String, ByVal p_strMotherboard As String, ByVal p_strHDD1 As String)
        Dim filewrite As StreamWriter
        filewrite = New StreamWriter(p_filenameAktivierungsFax, False, System.Text.Encoding.Default)
        filewrite.WriteLine(getAktivierungsText(p_strProduktname, p_strProduktversion, p_strSeriennummer, p_strFaxnummer, p_strEmail, p_strCPU, p_strMotherboard, p_strHDD1))
        filewrite.Flush()
        filewrite.Close()
        If p_FaxVorlageAnzeigen Then
            Try
                Process.Start(p_filenameAktivierungsFax)
            Catch ex As System.Exception
                ModMsgBox.showMsgBox(DirectCast(p_sender, Windows.Forms.Form), getText("Kann den Fax Drucker nicht aufrufen!"), MsgBoxStyle.Critical, "")
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Builds a mailto URI addressed to p_strEmail. With product "X" and version "2.1" the subject
    ''' is "X-AK-2.1". Only the line breaks in the body are percent-encoded, as %0D%0A; other
    ''' characters go into the URI unchanged.
    ''' </summary>
    Public Sub FrmAktivierungsAssistent_SendEmailToGetActivationCode(ByVal p_sender As Object, ByVal p_e As System.EventArgs, ByVal p_strProduktname As String, ByVal p_strProduktversion As String, ByVal p_strSeriennummer As String, ByVal p_strFaxnummer As String, ByVal p_strEmail As String, ByVal p_strCPU As String, ByVal p_strMotherboard As String, ByVal p_strHDD1 As String)
        Dim strFormat, strTo, strSubject, strBody As String
        strFormat = "mailto:{0}?subject={1}&body={2}"
        strTo = p_strEmail
        strSubject = p_strProduktname & "-AK-" & p_strProduktversion

        strBody = getAktivierungsText(p_strProduktname, p_strProduktversion, p_strSeriennummer, p_strFaxnummer, p_strEmail, p_strCPU, p_strMotherboard, p_strHDD1)
        strBody = strBody.Replace(vbCrLf, "%0D%0A")

        Try
            Process.Start(String.Format(strFormat, strTo, strSubject, strBody))
        Catch ex As System.Exception
            ModMsgBox.showMsgBox(DirectCast(p_sender, Windows.Forms.Form), getText("Email kann nicht gesendet werden!"), MsgBoxStyle.Critical, "")
        End Try

    End Sub
    ''' <summary>
    ''' Builds a license from the entered code and hardware values and checks it with
    ''' ModLizenz.checkLicense. The license file is written only when the check returns OK;
    ''' otherwise nothing is written and the dialog gets no feedback.
    ''' </summary>
    Public Sub FrmAktivierungsAssistent_StartOfflineAktivierung(ByVal p_sender As Object, ByVal p_e As System.EventArgs, ByVal p_strLicenseFileName As String, ByVal p_Aktivierungscode As String, ByVal p_Seriennummer As String, ByVal p_CPU As String, ByVal p_Motherboard As String, ByVal p_HDD1 As String)
        Dim newLizenz As Lizenz
        Dim status As ModLizenz.stateCheckLicense
        newLizenz = New Lizenz(My.Application.Info.ProductName, 0, True, Now, p_Aktivierungscode, p_Seriennummer, p_CPU, p_Motherboard, p_HDD1)
        status = ModLizenz.checkLicense(newLizenz, False)
        If status = ModLizenz.stateCheckLicense.OK Then
            newLizenz.toFile(p_strLicenseFileName)

        Else
            'neue Aktivierung nicht möglich
        End If
    End Sub
    ''' <summary>
    ''' Closing the modal wizard ends ShowDialog in showFrmAktivierungsAssistent, which then removes
    ''' the handlers and disposes the form.
    ''' </summary>
    Public Sub FrmAktivierungsAssistent_WeiterTesten(ByVal p_sender As Object, ByVal p_e As System.EventArgs)
        If TypeOf p_sender Is Windows.Forms.Form Then
            DirectCast(p_sender, Windows.Forms.Form).Close()
        End If
    End Sub
    ''' <summary>
    ''' Writes only when saving is requested, replacing the file with the serial number in the
    ''' system default encoding.
    ''' </summary>
    Public Sub FrmAktivierungsAssistent_SaveSerienNummer(ByVal p_sender As Object, ByVal p_e As System.EventArgs, ByVal p_filenameSerienNummer As String, ByVal p_Seriennummer As String, ByVal p_SerienNummerSpeichern As Boolean)
        Dim filewriteSNr As StreamWriter
        If p_SerienNummerSpeichern Then
            filewriteSNr = New StreamWriter(p_filenameSerienNummer, False, System.Text.Encoding.Default)
            filewriteSNr.WriteLine(p_Seriennummer)
            filewriteSNr.Flush()
            filewriteSNr.Close()
        End If
    End Sub

#End Region
End Module
