' Decides at startup whether a machine-bound license lets the program run, using caller-supplied
' delegates to test the license file, load it, get its path, get a web proxy and show the
' activation wizard. When the file is valid, server calls through ModLizenz can refuse a locked
' serial number, reacquire or refresh the license and rewrite the file, and a timed reminder
' follows when the last update is older than a threshold. Without a valid file, the time since the
' install date decides between the wizard and refusal. Failure is signalled by exceptions and
' success by returning True, while getHardwareIDs separately collects three hardware identifiers.
Option Strict On
Option Explicit On

Imports Galnelio.Web
Imports System.Windows.Forms
Imports Galnelio.Forms

Public Module ModSplashScreen

  Private m_strLicenseFileNameWithPath As String
  Private m_strRechnerID1_Processor_ProcessorID As String
  Private m_strRechnerID2_BaseBoard_SerialNumber As String
  Private m_strRechnerID3_LogicalDisk_VolumeSerialNumber As String

  ''' <summary>
  ''' The two message box signatures match ModMsgBox.showMsgBox and showMsgBoxTimer; the timed
  ''' variant also takes a close time in seconds.
  ''' </summary>
  Public Delegate Function delegateMsgBox(ByVal p_parentForm As Form, _
  ByVal p_prompt As String, ByVal p_msgBoxStyle As MsgBoxStyle, _
  ByVal p_title As String) As MsgBoxResult
  Public Delegate Function delegateMsgBoxTimer(ByVal p_parentForm As Form, _
  ByVal p_prompt As String, ByVal p_TimeToClose_sec As Integer, _
  ByVal p_msgBoxStyle As MsgBoxStyle, _
  ByVal p_title As String) As MsgBoxResult

  ''' <summary>
  ''' These delegates let the caller supply the wizard, the file path, the loaded license, the file
  ''' check and the proxy, so the check logic itself holds no file or UI details.
  ''' </summary>
  Public Delegate Sub delegateShowFrmAktivierungsAssistent()
  Public Delegate Function delegateGetLicenseFileName() As String
  Public Delegate Function delegateGetLicense() As Lizenz
  Public Delegate Function delegateIsLicenseOnDiscValid() As Boolean
  Public Delegate Function delegateGetWebProxy() As System.Net.WebProxy

  ''' <summary>
  ''' Ermittelt die Hardware-IDs des Rechners (Prozessor, Motherboard, logisches Laufwerk).
  ''' </summary>
  <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
  Public Sub getHardwareIDs(ByRef r_strRechnerID1_ProcessorID As String, _
  ByRef r_strRechnerID2_MotherboardSerialNumber As String, _
  ByRef r_strRechnerID3_LogicalDiskVolumeSerialNumber As String)

    ' Each of the three IDs is handled the same way: a Nothing result is replaced by String.Empty,
    ' so callers always receive three non-null strings even when a hardware query finds nothing.
    r_strRechnerID1_ProcessorID = ModHardwareID.getProcessorID()
    If (String.IsNullOrEmpty(r_strRechnerID1_ProcessorID)) Then
      r_strRechnerID1_ProcessorID = String.Empty
    End If

    r_strRechnerID2_MotherboardSerialNumber = ModHardwareID.getMotherboardSerialNumber()
    If (String.IsNullOrEmpty(r_strRechnerID2_MotherboardSerialNumber)) Then
      r_strRechnerID2_MotherboardSerialNumber = String.Empty
    End If

    r_strRechnerID3_LogicalDiskVolumeSerialNumber = ModHardwareID.getLogicalDiskVolumeSerialNumber()
    If (String.IsNullOrEmpty(r_strRechnerID3_LogicalDiskVolumeSerialNumber)) Then
      r_strRechnerID3_LogicalDiskVolumeSerialNumber = String.Empty
    End If

  End Sub

  ''' <summary>
  ''' Die Maschinengebundene Lizenz wird überprüft. Ermittelt die Lizenz.
  ''' </summary>
  ''' <param name="p_ParentForm">Bezugsform, um die Kopfdaten für Meldungen heranzuziehen (Titelzeile, Produktname)</param>
  ''' <param name="p_InstallationsDatum"></param>
  ''' <returns></returns>
  ''' <remarks>Version 12: 23.02.2014</remarks>
  <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
  <Obsolete("Bitte LizenzGueltig mit den Parametern p_ProductName und p_ProductVersion nutzen!", True)> _
  Public Function LizenzGueltig(ByVal p_ParentForm As Form, ByVal p_InstallationsDatum As Date, _
  ByVal p_ZeitraumTestOhneAktivierung_Tage As Integer, ByVal p_ZeitraumBisOnlineLizenzCheck_Tage As Integer, _
  ByVal p_ZeitraumLizenzMussAktualisiertWerden_Tage As Integer, _
  ByVal p_DelayMinimumZeitraumLizenzMussAktualisiertWerdenUeberschritten_sec As Integer, _
  ByVal p_DelayMaximumZeitraumLizenzMussAktualisiertWerdenUeberschritten_sec As Integer, _
  ByVal p_strLizenzverwaltung As String, ByVal p_strLizenzMussAktualisiertWerden As String, _
  ByVal p_strTestzeitraumAngelaufen As String, _
  ByVal p_subShowFrmAktivierungsAssistent As delegateShowFrmAktivierungsAssistent, _
  ByVal p_funcGetLicenseFileName As delegateGetLicenseFileName, _
  ByVal p_funcGetLicense As delegateGetLicense, _
  ByVal p_funcIsLicenseOnDiscValid As delegateIsLicenseOnDiscValid, _
  ByVal p_funcGetWebProxy As delegateGetWebProxy) As Boolean

    Dim AktuellesDatum As Date
    Dim Lizenz As Lizenz
    Dim ZeitSeitLetztemUpdate As TimeSpan
    Dim State As stateCheckLicense
    Dim LockedState As stateLockedLicense
    Dim Heute As Date
    Dim ZeitSeitAblaufLizenz As TimeSpan

    ' The error counter is only consulted when a parent form is given, because its ProductName is
    ' the lookup key; if checkErrors returns False the check stops before any delegate is
    ' validated or called.
    If (p_ParentForm IsNot Nothing) Then
      If (Not ModAllgemein.checkErrors(p_ParentForm.ProductName)) Then
        Throw New MaxAttemptsWrongActivationKeyException()
      End If
    End If

    ' All five delegates are validated before any of them runs, so a missing one fails at once
    ' with an ArgumentNullException that names no parameter.
    If (p_subShowFrmAktivierungsAssistent Is Nothing) Then
      Throw New ArgumentNullException()
    End If
    If (p_funcGetLicenseFileName Is Nothing) Then
      Throw New ArgumentNullException()
    End If
    If (p_funcGetLicense Is Nothing) Then
      Throw New ArgumentNullException()
    End If
    If (p_funcIsLicenseOnDiscValid Is Nothing) Then
      Throw New ArgumentNullException()
    End If
    If (p_funcGetWebProxy Is Nothing) Then
      Throw New ArgumentNullException()
    End If

    ' This branch decides between the online path for an existing valid license file and the
    ' trial-period path for a machine without one.
    If (p_funcIsLicenseOnDiscValid()) Then

      ' Erst einmal nur aus der Datei die Lizenz laden
      Lizenz = CType(p_funcGetLicense(), Lizenz)

      ' The server is asked whether the serial number is locked; if it is, the license file is
      ' deleted, delete errors are swallowed, and LicenseNotValid is thrown so the locked file is
      ' not used again.
      LockedState = ModLizenz.LockedLicense(Lizenz.Seriennummer, Lizenz.SoftwareName, Lizenz.SoftwareVersion, p_funcGetWebProxy())
      If (LockedState = stateLockedLicense.SeriennummerGesperrt) Then
        Try
          IO.File.Delete(p_funcGetLicenseFileName())
        Catch ex As System.Exception
          ' Merke, wenn einen etwaigen Fehler, ebenso als eine ungültige Lizenz
          Console.WriteLine("")
        End Try
        Throw New Galnelio.Lizenz.LicenseNotValid()
      End If

      ' The returned state drives both the file refresh below and the later reminder decision.
      State = ModLizenz.checkLicense(Lizenz, True, p_funcGetWebProxy())

      Select Case State
        ' Only the two OK states write anything: level, update subscription and server time are
        ' fetched and the license is written back to its file; every other state leaves the file
        ' as it was.
        Case stateCheckLicense.OK, stateCheckLicense.KeyOKwarDeaktivWurdeWiederAktiviert

          ' Jetzt Lizenzrechte für kunftige Verwendung anpassen
          Call Lizenz.setLevel(ModLizenz.getLevelOfLicense(Lizenz.SoftwareName, Lizenz.Seriennummer, p_funcGetWebProxy()))
          Call Lizenz.setUpdateBerechtigt(ModLizenz.getUpdateSubscriptionOfLicense(Lizenz.SoftwareName, Lizenz.Seriennummer, p_funcGetWebProxy()))
          Call Lizenz.refresh(ModLizenz.getTime(p_funcGetWebProxy()))
          Call Lizenz.toFile(p_funcGetLicenseFileName())

      End Select

      ' Jetzt noch einmal exakt das heutige Datum ermitteln
      AktuellesDatum = Date.Now()

      ' Ermittle die Zeit, die das Update bereits überschritten ist
      ZeitSeitLetztemUpdate = AktuellesDatum.Subtract(Lizenz.AktualisierungsDatum)

      ' Online gehen, wenn unsicher oder Zeit gekommen
      If (ZeitSeitLetztemUpdate.TotalDays > p_ZeitraumBisOnlineLizenzCheck_Tage) Then

        ' The reminder appears only when the last update is older than the online threshold and
        ' the state is one of the listed failures, so an OK license never prompts here however old
        ' its update date is.
        Select Case State
          Case stateCheckLicense.UnbekannterFehler, stateCheckLicense.KeyFalschOderGeloescht, stateCheckLicense.KeyOKwarDeaktivWurdeNichtAktiviert
            Try
              ' In Visual Basic * binds tighter than \, so this evaluates as days \ 140: with
              ' TotalDays 300.4, CLng rounds to 300 and 300 \ 140 gives 2 seconds.
              Dim Delay As Integer = CInt(CLng(ZeitSeitLetztemUpdate.TotalDays) \ 14 * 10)

              ' Max then Min clamps the delay to the caller's range; with a minimum of 5 and a
              ' maximum of 60, the value 2 becomes 5, and if the minimum exceeds the maximum the
              ' maximum wins.
              Delay = Math.Max(p_DelayMinimumZeitraumLizenzMussAktualisiertWerdenUeberschritten_sec, Delay)

              ' Bis max Delay
              Delay = Math.Min(p_DelayMaximumZeitraumLizenzMussAktualisiertWerdenUeberschritten_sec, Delay)

              ' Prompt the user; ask him , if he is willing to activate his licence
              If (ModMsgBox.showMsgBoxTimer(p_ParentForm, p_strLizenzMussAktualisiertWerden, Delay, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, p_strLizenzverwaltung) = MsgBoxResult.Ok) Then
                ' Man soll auch hier das Aktivierungsskript starten.
                Call p_subShowFrmAktivierungsAssistent()
              End If
            Catch ex As System.Exception
            End Try

        End Select

      End If

    Else

      ' The trial is measured from the install date the caller passes; for example, with a 30-day
      ' trial, 20 days since installation shows the wizard and returns True without any license
      ' file.
      Heute = Date.Now()
      ZeitSeitAblaufLizenz = Heute.Subtract(p_InstallationsDatum)

      ' Once TotalDays reaches the trial length, the user must either accept registration and end
      ' up with a valid file after the wizard, or the method throws.
      If (ZeitSeitAblaufLizenz.TotalDays < p_ZeitraumTestOhneAktivierung_Tage) Then
        Call p_subShowFrmAktivierungsAssistent()
      Else
        ' Der Testzeitraum ist vorbei
        If (ModMsgBox.showMsgBox(p_ParentForm, p_strTestzeitraumAngelaufen, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, p_strLizenzverwaltung) = MsgBoxResult.Yes) Then
          ' Sie wollen sich also registrieren
          ' Man soll auch hier das Aktivierungsskript starten.
          Call p_subShowFrmAktivierungsAssistent()

          ' Man soll zumindestens schaun, ob sie die Datei dann besorgt haben.
          If (Not p_funcIsLicenseOnDiscValid()) Then
            Throw New Galnelio.Lizenz.LicenseNotValid()
          End If
        Else
          Throw New Galnelio.Lizenz.LicenseNotValid()
        End If
      End If

    End If

    ' Every path that does not throw reaches this line, including those where an online check
    ' failed or a reminder was dismissed; callers learn about failure only through exceptions.
    Return True 'Die Lizenz ist gültig
  End Function

  ''' <summary>
  ''' Die Maschinengebundene Lizenz wird überprüft. Ermittelt die Lizenz.
  ''' </summary>
  ''' <param name="p_ParentForm">Bezugsform, um die Kopfdaten für Meldungen heranzuziehen (Titelzeile, Produktname).</param>
  ''' <param name="p_ProductName">Produktname, auf den eine Lizenz erwartet wird.</param>
  ''' <returns></returns>
  ''' <remarks>Version 12: 23.02.2014</remarks>
  <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
  Public Function LizenzGueltig(ByVal p_ParentForm As Form, ByVal p_ProductName As String, ByVal p_ProductVersion As String, ByVal p_InstallationsDatum As Date, _
  ByVal p_ZeitraumTestOhneAktivierung_Tage As Integer, ByVal p_ZeitraumBisOnlineLizenzCheck_Tage As Integer, _
  ByVal p_ZeitraumLizenzMussAktualisiertWerden_Tage As Integer, _
  ByVal p_DelayMinimumZeitraumLizenzMussAktualisiertWerdenUeberschritten_sec As Integer, _
  ByVal p_DelayMaximumZeitraumLizenzMussAktualisiertWerdenUeberschritten_sec As Integer, _
  ByVal p_strLizenzverwaltung As String, ByVal p_strLizenzMussAktualisiertWerden As String, _
  ByVal p_strTestzeitraumAngelaufen As String, _
  ByVal p_subShowFrmAktivierungsAssistent As delegateShowFrmAktivierungsAssistent, _
  ByVal p_funcGetLicenseFileName As delegateGetLicenseFileName, _
  ByVal p_funcGetLicense As delegateGetLicense, _
  ByVal p_funcIsLicenseOnDiscValid As delegateIsLicenseOnDiscValid, _
  ByVal p_funcGetWebProxy As delegateGetWebProxy) As Boolean

    ' This overload is the one that compiles, since the older overload carries an Obsolete
    ' attribute with error set; it adds an internet check and handling for a wrong program version
    ' and hardware mismatches.
    Dim AktuellesDatum As Date
    Dim Lizenz As Lizenz
    Dim ZeitSeitLetztemUpdate As TimeSpan
    Dim State As stateCheckLicense
    Dim LockedState As stateLockedLicense
    Dim Heute As Date
    Dim ZeitSeitAblaufLizenz As TimeSpan

    If (p_ParentForm IsNot Nothing) Then
      If (Not ModAllgemein.checkErrors(p_ParentForm.ProductName)) Then
        Throw New MaxAttemptsWrongActivationKeyException()
      End If
    End If

    If (p_subShowFrmAktivierungsAssistent Is Nothing) Then
      Throw New ArgumentNullException()
    End If
    If (p_funcGetLicenseFileName Is Nothing) Then
      Throw New ArgumentNullException()
    End If
    If (p_funcGetLicense Is Nothing) Then
      Throw New ArgumentNullException()
    End If
    If (p_funcIsLicenseOnDiscValid Is Nothing) Then
      Throw New ArgumentNullException()
    End If
    If (p_funcGetWebProxy Is Nothing) Then
      Throw New ArgumentNullException()
    End If

    ' A valid file takes the online path below, while a missing or invalid one falls to the
    ' trial-period logic at the end.
    If (p_funcIsLicenseOnDiscValid()) Then

      ' Erst einmal nur aus der Datei die Lizenz laden
      Lizenz = CType(p_funcGetLicense(), Lizenz)

      ' Without a connection the lock check and every server call are skipped and the state
      ' becomes ServerFehler, so an offline machine is judged only by the age of its last update.
      If (ModLizenz.InternetConnectionAvailableOverWinApi()) Then

        ' A locked serial number deletes the license file, swallowing delete errors, and throws
        ' LicenseNotValid before checkLicense is ever called.
        LockedState = ModLizenz.LockedLicense(Lizenz.Seriennummer, Lizenz.SoftwareName, Lizenz.SoftwareVersion, p_funcGetWebProxy())
        If (LockedState = stateLockedLicense.SeriennummerGesperrt) Then
          Try
            IO.File.Delete(p_funcGetLicenseFileName())
          Catch ex As System.Exception
            ' Merke, wenn einen etwaigen Fehler, ebenso als eine ungültige Lizenz
            Console.WriteLine("")
          End Try
          Throw New Galnelio.Lizenz.LicenseNotValid()
        End If

        ' The running product name and version overwrite those read from the file, so checkLicense
        ' judges the license against this program rather than against what was saved.
        Call Lizenz.setSoftware(p_ProductName, p_ProductVersion)
        State = ModLizenz.checkLicense(Lizenz, True, p_funcGetWebProxy())

        Select Case State

          ' A newer program version is reacquired under the same serial number; on success the
          ' refreshed license, including the server's maximum version, is saved and
          ' ProgrammVersionZuHoch is still thrown, while on failure the file is deleted without a
          ' Try and LicenseNotValid is thrown.
          Case stateCheckLicense.ProgrammVersionZuHoch
            ' With an empty serial number nothing is done here, and since this state is not in the
            ' reminder list below, the method returns True.
            If (Not String.IsNullOrEmpty(Lizenz.Seriennummer)) Then
              If (ModLizenz.aquireLicense(p_ProductName, p_ProductVersion, Lizenz.Seriennummer, p_funcGetLicenseFileName(), p_funcGetWebProxy())) Then
                ' Jetzt Lizenzrechte für kunftige Verwendung anpassen
                Call Lizenz.setLevel(ModLizenz.getLevelOfLicense(Lizenz.SoftwareName, Lizenz.Seriennummer, p_funcGetWebProxy()))
                Call Lizenz.setUpdateBerechtigt(ModLizenz.getUpdateSubscriptionOfLicense(Lizenz.SoftwareName, Lizenz.Seriennummer, p_funcGetWebProxy()))
                Call Lizenz.setMaxSoftware(Lizenz.SoftwareName, ModLizenz.getMaxVersionOfLicense(Lizenz.SoftwareName, Lizenz.Seriennummer, p_funcGetWebProxy()))
                Call Lizenz.refresh(ModLizenz.getTime(p_funcGetWebProxy()))
                Call Lizenz.toFile(p_funcGetLicenseFileName())
                Throw New Galnelio.Lizenz.ProgrammVersionZuHoch()
              Else
                Call IO.File.Delete(p_funcGetLicenseFileName())
                Throw New Galnelio.Lizenz.LicenseNotValid()
              End If
            End If

          ' Hardware mismatches, deactivation and name mismatches are reacquired the same way,
          ' with the maximum version cleared; State is not reassigned afterwards, so
          ' KeyFalschOderGeloescht and KeyOKwarDeaktivWurdeNichtAktiviert can still lead to the
          ' reminder below.
          Case stateCheckLicense.KeyOKaber1HardwareIDfalsch, stateCheckLicense.KeyOKaber2HardwareIDfalsch, stateCheckLicense.KeyOKaber3HardwareIDfalsch, stateCheckLicense.KeyFalschOderGeloescht, stateCheckLicense.KeyOKwarDeaktivWurdeNichtAktiviert, stateCheckLicense.SeriennummerDeaktiviert, stateCheckLicense.SeriennummerPasstNichtZumProgrammnamen
            If (Not String.IsNullOrEmpty(Lizenz.Seriennummer)) Then
              If (ModLizenz.aquireLicense(p_ProductName, p_ProductVersion, Lizenz.Seriennummer, p_funcGetLicenseFileName(), p_funcGetWebProxy())) Then
                ' Jetzt Lizenzrechte für kunftige Verwendung anpassen
                Call Lizenz.setLevel(ModLizenz.getLevelOfLicense(Lizenz.SoftwareName, Lizenz.Seriennummer, p_funcGetWebProxy()))
                Call Lizenz.setUpdateBerechtigt(ModLizenz.getUpdateSubscriptionOfLicense(Lizenz.SoftwareName, Lizenz.Seriennummer, p_funcGetWebProxy()))
                Call Lizenz.setMaxSoftware(Lizenz.SoftwareName, String.Empty)
                Call Lizenz.refresh(ModLizenz.getTime(p_funcGetWebProxy()))
                Call Lizenz.toFile(p_funcGetLicenseFileName())
              Else
                Call IO.File.Delete(p_funcGetLicenseFileName())
                Throw New Galnelio.Lizenz.LicenseNotValid()
              End If
            End If

          ' A good license gets the same refresh, with the maximum version cleared, and is written
          ' back to the file at its path.
          Case stateCheckLicense.OK, stateCheckLicense.KeyOKwarDeaktivWurdeWiederAktiviert
            ' Jetzt Lizenzrechte für kunftige Verwendung anpassen
            Call Lizenz.setLevel(ModLizenz.getLevelOfLicense(Lizenz.SoftwareName, Lizenz.Seriennummer, p_funcGetWebProxy()))
            Call Lizenz.setUpdateBerechtigt(ModLizenz.getUpdateSubscriptionOfLicense(Lizenz.SoftwareName, Lizenz.Seriennummer, p_funcGetWebProxy()))
            Call Lizenz.setMaxSoftware(Lizenz.SoftwareName, String.Empty)
            Call Lizenz.refresh(ModLizenz.getTime(p_funcGetWebProxy()))
            Call Lizenz.toFile(p_funcGetLicenseFileName())

          ' A locked state returned by checkLicense takes no action here and is not in the
          ' reminder list, so the method goes on to return True.
          Case stateCheckLicense.SeriennummerGesperrt

        End Select

      Else
        ' ServerFehler is then matched by the reminder list below, so a license not updated within
        ' the threshold prompts the user while offline.
        State = stateCheckLicense.ServerFehler
      End If

      ' Jetzt noch einmal exakt das heutige Datum ermitteln
      AktuellesDatum = Date.Now()

      ' Ermittle die Zeit, die das Update bereits überschritten ist
      ZeitSeitLetztemUpdate = AktuellesDatum.Subtract(Lizenz.AktualisierungsDatum)

      ' Online gehen, wenn unsicher oder Zeit gekommen
      If (ZeitSeitLetztemUpdate.TotalDays > p_ZeitraumBisOnlineLizenzCheck_Tage) Then

        Select Case State
          ' ServerFehler extends the older overload's list, so both offline checks and failed
          ' server checks prompt once the update is too old; exceptions from the prompt or the
          ' wizard are swallowed.
          Case stateCheckLicense.ServerFehler, stateCheckLicense.UnbekannterFehler, stateCheckLicense.KeyFalschOderGeloescht, stateCheckLicense.KeyOKwarDeaktivWurdeNichtAktiviert
            Try
              ' Same computation as the older overload: days \ 140, so 45 days gives 0 and is
              ' raised to the minimum on the next line.
              Dim Delay As Integer = CInt(CLng(ZeitSeitLetztemUpdate.TotalDays) \ 14 * 10)

              Delay = Math.Max(p_DelayMinimumZeitraumLizenzMussAktualisiertWerdenUeberschritten_sec, Delay)

              ' Bis max Delay
              Delay = Math.Min(p_DelayMaximumZeitraumLizenzMussAktualisiertWerdenUeberschritten_sec, Delay)

              ' Prompt the user; ask him , if he is willing to activate his licence
              If (ModMsgBox.showMsgBoxTimer(p_ParentForm, p_strLizenzMussAktualisiertWerden, Delay, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, p_strLizenzverwaltung) = MsgBoxResult.Ok) Then
                ' Man soll auch hier das Aktivierungsskript starten.
                Call p_subShowFrmAktivierungsAssistent()
              End If
            Catch ex As System.Exception
            End Try

        End Select

      End If

    Else

      ' The trial logic matches the older overload: within the trial the wizard opens and True is
      ' returned, and after it only a Yes followed by a valid file avoids LicenseNotValid.
      Heute = Date.Now()
      ZeitSeitAblaufLizenz = Heute.Subtract(p_InstallationsDatum)

      If (ZeitSeitAblaufLizenz.TotalDays < p_ZeitraumTestOhneAktivierung_Tage) Then
        Call p_subShowFrmAktivierungsAssistent()
      Else
        ' Der Testzeitraum ist vorbei
        If (ModMsgBox.showMsgBox(p_ParentForm, p_strTestzeitraumAngelaufen, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, p_strLizenzverwaltung) = MsgBoxResult.Yes) Then
          ' Sie wollen sich also registrieren
          ' Man soll auch hier das Aktivierungsskript starten.
          Call p_subShowFrmAktivierungsAssistent()

          ' Man soll zumindestens schaun, ob sie die Datei dann besorgt haben.
          If (Not p_funcIsLicenseOnDiscValid()) Then
            Throw New Galnelio.Lizenz.LicenseNotValid()
          End If
        Else
          Throw New Galnelio.Lizenz.LicenseNotValid()
        End If
      End If

    End If

    ' As in the older overload, True means only that no exception was raised on the way here.
    Return True 'Die Lizenz ist gültig
  End Function

End Module
