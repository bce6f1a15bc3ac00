' Collects Friend Shared wrappers that take loosely typed Object arguments, cast them with
' DirectCast to a concrete form, control, wizard page, license or delegate type, and forward to a
' single member or framework call, returning the result as Object, Boolean, Integer or Date. Type
' checking happens at each cast, so a wrongly typed argument raises InvalidCastException inside
' the wrapper before the target member runs. The only state touched lives on the instances passed
' in, chiefly the form's m_currentAssistentBase and the List(Of AssistentBase) holding the pages.
' The delegate types at the end fix the signatures that the Invoke wrappers cast their handlers
' to.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.CompilerServices

Partial Public Class FrmAktivierungsAssistent
    Inherits Form

    ''' <summary>
    ''' NoInlining, used on every wrapper here, stops the runtime from folding the wrapper into its
    ''' caller, so each call keeps its own stack frame.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetEnumeratorCurrent(ByVal p_enumerator As Object) As Object
        ' Reads Current without advancing. It is only meaningful after a MoveNext that returned
        ' True; before the first MoveNext or after the end, the result depends on the enumerator
        ' implementation.
        Return DirectCast(p_enumerator, IEnumerator).Current
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function EnumeratorMoveNext(ByVal p_enumerator As Object) As Boolean
        ' Pairs with GetEnumeratorCurrent to walk a sequence. Advance here first and read Current
        ' only while this returns True; False means the sequence is exhausted.
        Return DirectCast(p_enumerator, IEnumerator).MoveNext()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub CallInitHardwareIDs(ByVal p_form As Object)
        ' DirectCast leaves Nothing as Nothing, so a Nothing form surfaces as a
        ' NullReferenceException on the member call rather than as a cast error. The same holds
        ' for every CallXxx wrapper below.
        DirectCast(p_form, FrmAktivierungsAssistent).initHardwareIDs()
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetDefaultCursor() As Object
        ' The Cursor comes back boxed as Object, so callers must cast it back to Cursor before
        ' assigning it to a control.
        Return Cursors.Default
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetFolderPath(ByVal p_folder As Environment.SpecialFolder) As Object
        ' The framework returns a String, handed back as Object, so callers combining it with
        ' other path parts (for example through ConcatFour) pass it on without converting it.
        Return Environment.GetFolderPath(p_folder)
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function ConcatFour(ByVal p_str1 As Object, ByVal p_str2 As Object, ByVal p_str3 As Object, ByVal p_str4 As Object) As Object
        ' Each argument must be a String or Nothing; a boxed number throws InvalidCastException.
        ' Nothing is concatenated as an empty piece, so "a", Nothing, "c", "d" yields "acd".
        Return String.Concat(DirectCast(p_str1, String), DirectCast(p_str2, String), DirectCast(p_str3, String), DirectCast(p_str4, String))
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub CallInitSpeicherortFuerDieFaxAktivierung(ByVal p_form As Object, ByVal p_value As Object)
        ' The value is cast to String before being stored on the form;
        ' CallGetSpeicherortFuerDieFaxAktivierung reads it back later.
        DirectCast(p_form, FrmAktivierungsAssistent).initSpeicherortFuerDieFaxAktivierung(DirectCast(p_value, String))
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub CallInitSpeicherortFuerDieSerienNummer(ByVal p_form As Object, ByVal p_value As Object)
        ' Counterpart of CallGetSpeicherortFuerDieSerienNummer, which returns the location set
        ' here.
        DirectCast(p_form, FrmAktivierungsAssistent).initSpeicherortFuerDieSerienNummer(DirectCast(p_value, String))
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub SetControlVisible(ByVal p_control As Object, ByVal p_value As Boolean)
        ' Works on any Control subclass, including the wizard pages' radio buttons and check
        ' boxes.
        DirectCast(p_control, Control).Visible = p_value
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function MaxInt(ByVal p_value1 As Integer, ByVal p_value2 As Integer) As Integer
        ' Returns the larger value unchanged; for example MaxInt(3, -7) gives 3, and equal inputs
        ' return that shared value.
        Return Math.Max(p_value1, p_value2)
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function InvokeGetText(ByVal p_delegate As Object, ByVal p_key As Object) As Object
        ' Runs the text-lookup delegate synchronously for one key. A Nothing delegate throws
        ' NullReferenceException, so callers must hold a live delegate.
        Return DirectCast(p_delegate, ModFrmAktivierungsAssistent.delegateGetText).Invoke(DirectCast(p_key, String))
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetProcessorID() As Object
        ' The three hardware lookups pass the ModHardwareID results through boxed as Object, with
        ' no conversion or caching at this level.
        Return ModHardwareID.getProcessorID()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetMotherboardSerialNumber() As Object
        Return ModHardwareID.getMotherboardSerialNumber()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetLogicalDiskVolumeSerialNumber() As Object
        Return ModHardwareID.getLogicalDiskVolumeSerialNumber()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function ObjectValue(ByVal p_value As Object) As Object
        ' Identity pass-through: the same reference, or the same boxed value, goes back out.
        Return p_value
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function CallGetWebShopLink(ByVal p_form As Object) As Object
        ' Supplies the link that InvokeGoToWebShop forwards as its third argument.
        Return DirectCast(p_form, FrmAktivierungsAssistent).getWebShopLink()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub InvokeGoToWebShop(ByVal p_handler As Object, ByVal p_sender As Object, ByVal p_e As Object, ByVal p_WebShopLink As Object)
        ' Invoking a multicast delegate calls every target in invocation-list order on the current
        ' thread. A Nothing handler throws NullReferenceException, so callers must check for
        ' subscribers before calling.
        DirectCast(p_handler, GoToWebShopEventHandler).Invoke(p_sender, DirectCast(p_e, EventArgs), DirectCast(p_WebShopLink, String))
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetTextBoxText(ByVal p_textBox As Object) As Object
        ' Returns the box's current Text boxed as Object; callers that need a String cast it back.
        Return DirectCast(p_textBox, TextBox).Text
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function CallGetSeriennummer(ByVal p_form As Object) As Object
        ' This getter and the five that follow read the serial number, fax number, e-mail, CPU,
        ' motherboard and HDD1 values. They appear in the same order as the last six parameters of
        ' the fax and e-mail delegates.
        Return DirectCast(p_form, FrmAktivierungsAssistent).getSeriennummer()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function CallGetFaxnummer(ByVal p_form As Object) As Object
        Return DirectCast(p_form, FrmAktivierungsAssistent).getFaxnummer()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function CallGetEmail(ByVal p_form As Object) As Object
        Return DirectCast(p_form, FrmAktivierungsAssistent).getEmail()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function CallGetCPU(ByVal p_form As Object) As Object
        Return DirectCast(p_form, FrmAktivierungsAssistent).getCPU()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function CallGetMotherboard(ByVal p_form As Object) As Object
        Return DirectCast(p_form, FrmAktivierungsAssistent).getMotherboard()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function CallGetHDD1(ByVal p_form As Object) As Object
        Return DirectCast(p_form, FrmAktivierungsAssistent).getHDD1()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub InvokeSaveFaxToGetActivationCode(ByVal p_handler As Object, ByVal p_sender As Object, ByVal p_e As Object, ByVal p_filenameAktivierungsFax As Object, ByVal p_FaxVorlageAnzeigen As Boolean, ByVal p_strProduktname As Object, ByVal p_strProduktversion As Object, ByVal p_strSeriennummer As Object, ByVal p_strFaxnummer As Object, ByVal p_strEmail As Object, ByVal p_strCPU As Object, ByVal p_strMotherboard As Object, ByVal p_strHDD1 As Object)
        ' Every Object argument is cast to String before Invoke, so one non-String value throws
        ' InvalidCastException and no handler runs. The Boolean fax-template flag is passed
        ' through as is. Argument order must match SaveFaxToGetActivationCodeEventHandler exactly,
        ' because all the string parameters share one type and a swap would still compile.
        DirectCast(p_handler, SaveFaxToGetActivationCodeEventHandler).Invoke(p_sender, DirectCast(p_e, EventArgs), DirectCast(p_filenameAktivierungsFax, String), p_FaxVorlageAnzeigen, DirectCast(p_strProduktname, String), DirectCast(p_strProduktversion, String), DirectCast(p_strSeriennummer, String), DirectCast(p_strFaxnummer, String), DirectCast(p_strEmail, String), DirectCast(p_strCPU, String), DirectCast(p_strMotherboard, String), DirectCast(p_strHDD1, String))
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub InvokeSendEmailToGetActivationCode(ByVal p_handler As Object, ByVal p_sender As Object, ByVal p_e As Object, ByVal p_strProduktname As Object, ByVal p_strProduktversion As Object, ByVal p_strSeriennummer As Object, ByVal p_strFaxnummer As Object, ByVal p_strEmail As Object, ByVal p_strCPU As Object, ByVal p_strMotherboard As Object, ByVal p_strHDD1 As Object)
        ' Same values as the fax variant, but without the target file name and template flag,
        ' since nothing is written to disk in this signature.
        DirectCast(p_handler, SendEmailToGetActivationCodeEventHandler).Invoke(p_sender, DirectCast(p_e, EventArgs), DirectCast(p_strProduktname, String), DirectCast(p_strProduktversion, String), DirectCast(p_strSeriennummer, String), DirectCast(p_strFaxnummer, String), DirectCast(p_strEmail, String), DirectCast(p_strCPU, String), DirectCast(p_strMotherboard, String), DirectCast(p_strHDD1, String))
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function CallGetLicenseFileName(ByVal p_form As Object) As Object
        ' Supplies the license file name used as the first string of the offline-activation call.
        Return DirectCast(p_form, FrmAktivierungsAssistent).getLicenseFileName()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function CallGetAktivierungscode(ByVal p_form As Object) As Object
        ' Supplies the activation code that InvokeStartOfflineActivation passes second.
        Return DirectCast(p_form, FrmAktivierungsAssistent).getAktivierungscode()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub InvokeStartOfflineActivation(ByVal p_handler As Object, ByVal p_sender As Object, ByVal p_e As Object, ByVal p_strLicenseFileName As Object, ByVal p_Aktivierungscode As Object, ByVal p_Seriennummer As Object, ByVal p_CPU As Object, ByVal p_Motherboard As Object, ByVal p_HDD1 As Object)
        ' The offline path carries only license file, activation code, serial number and the three
        ' hardware values. Product name, fax and e-mail are not part of this signature.
        DirectCast(p_handler, StartOfflineActivationEventHandler).Invoke(p_sender, DirectCast(p_e, EventArgs), DirectCast(p_strLicenseFileName, String), DirectCast(p_Aktivierungscode, String), DirectCast(p_Seriennummer, String), DirectCast(p_CPU, String), DirectCast(p_Motherboard, String), DirectCast(p_HDD1, String))
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub InvokeWeiterTesten(ByVal p_handler As Object, ByVal p_sender As Object, ByVal p_e As Object)
        ' Takes only sender and event args, so the handler gets no data beyond what it can reach
        ' on its own.
        DirectCast(p_handler, WeiterTestenEventHandler).Invoke(p_sender, DirectCast(p_e, EventArgs))
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function CallGetSpeicherortFuerDieSerienNummer(ByVal p_form As Object) As Object
        ' Reads back the location stored through CallInitSpeicherortFuerDieSerienNummer.
        Return DirectCast(p_form, FrmAktivierungsAssistent).getSpeicherortFuerDieSerienNummer()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub InvokeSaveSerienNummer(ByVal p_handler As Object, ByVal p_sender As Object, ByVal p_e As Object, ByVal p_filenameSerienNummer As Object, ByVal p_Seriennummer As Object, ByVal p_SerienNummerSpeichern As Boolean)
        ' The final Boolean travels uncast next to the two strings; the handler receives it
        ' unchanged.
        DirectCast(p_handler, SaveSerienNummerEventHandler).Invoke(p_sender, DirectCast(p_e, EventArgs), DirectCast(p_filenameSerienNummer, String), DirectCast(p_Seriennummer, String), p_SerienNummerSpeichern)
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetLicenseFileNameByProduct(ByVal p_value1 As Object, ByVal p_value2 As Object) As Object
        ' Both arguments must be Strings or Nothing; the lookup result comes back boxed as Object.
        Return ModAllgemein.getLicenseFileNameByProduct(DirectCast(p_value1, String), DirectCast(p_value2, String))
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function FileExists(ByVal p_path As Object) As Boolean
        ' File.Exists does not throw for a Nothing, empty, malformed or inaccessible path; it
        ' returns False in every such case, so False does not tell a missing file from an
        ' unreadable one.
        Return File.Exists(DirectCast(p_path, String))
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function LizenzFromFile(ByVal p_path As Object) As Object
        ' The loaded object is returned as Object; the Lizenz accessors below cast it back, so it
        ' must be a Lizenz or they throw InvalidCastException.
        Return Lizenz.fromFile(DirectCast(p_path, String))
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function CallGetLicense(ByVal p_form As Object) As Object
        ' Returns the form's current license object boxed as Object, ready for the Lizenz
        ' accessors that follow.
        Return DirectCast(p_form, FrmAktivierungsAssistent).getLicense()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function CallIsLicenseValid(ByVal p_form As Object) As Boolean
        ' Unlike most wrappers here, it returns a typed Boolean, so the result can be tested
        ' directly.
        Return DirectCast(p_form, FrmAktivierungsAssistent).isLicenseValid()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetAktualisierungsDatum(ByVal p_lizenz As Object) As Date
        ' Date is a value type and is returned as Date, not boxed. A Nothing license throws
        ' NullReferenceException, as in each accessor below.
        Return DirectCast(p_lizenz, Lizenz).AktualisierungsDatum
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetServerAntwort(ByVal p_lizenz As Object) As Object
        ' The stored server reply is handed back as Object without conversion.
        Return DirectCast(p_lizenz, Lizenz).ServerAntwort
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetLizenzSeriennummer(ByVal p_lizenz As Object) As Object
        Return DirectCast(p_lizenz, Lizenz).Seriennummer
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetLizenzProcessorId(ByVal p_lizenz As Object) As Object
        ' This accessor and the two after it return the hardware identifiers stored in the
        ' license. They line up with the three ModHardwareID lookups above.
        Return DirectCast(p_lizenz, Lizenz).Win32_Processor_ProcessorId
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetLizenzBaseBoardSerialNumber(ByVal p_lizenz As Object) As Object
        Return DirectCast(p_lizenz, Lizenz).Win32_BaseBoard_SerialNumber
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetLizenzVolumeSerialNumber(ByVal p_lizenz As Object) As Object
        Return DirectCast(p_lizenz, Lizenz).Win32_LogicalDisk_VolumeSerialNumber
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function LizenzIsValid(ByVal p_value1 As Object, ByVal p_value2 As Object, ByVal p_value3 As Object, ByVal p_value4 As Object, ByVal p_value5 As Object) As Boolean
        ' All five parameters are Strings and are matched by position only, so callers must keep
        ' the order Lizenz.isValid expects; swapping two compiles without complaint.
        Return Lizenz.isValid(DirectCast(p_value1, String), DirectCast(p_value2, String), DirectCast(p_value3, String), DirectCast(p_value4, String), DirectCast(p_value5, String))
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub ClearAssistentList(ByVal p_list As Object)
        ' Empties the page list in place; GetAssistentListCount then returns 0. Page objects held
        ' elsewhere, such as m_currentAssistentBase, are not touched.
        DirectCast(p_list, List(Of AssistentBase)).Clear()
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetFormText(ByVal p_form As Object) As Object
        ' Works for any Form, not only this wizard, since it casts to the base Form type.
        Return DirectCast(p_form, Form).Text
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub SetCancel(ByVal p_e As Object, ByVal p_value As Boolean)
        ' FormClosingEventArgs derives from CancelEventArgs, so setting True from a closing
        ' handler keeps the form open after CloseForm.
        DirectCast(p_e, CancelEventArgs).Cancel = p_value
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub BringControlToFront(ByVal p_control As Object)
        ' Moves the control to the top of its parent's z-order, so it draws over overlapping
        ' sibling pages.
        DirectCast(p_control, Control).BringToFront()
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function IsStringNullOrEmpty(ByVal p_value As Object) As Boolean
        ' Nothing and a zero-length string both give True; a string of spaces gives False, because
        ' whitespace is not checked.
        Return String.IsNullOrEmpty(DirectCast(p_value, String))
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetRadioKeineSeriennummer(ByVal p_assistent As Object) As Object
        ' Each radio accessor casts to one specific page type. Passing any other page, for example
        ' the current page when it belongs to a different step, throws InvalidCastException.
        Return DirectCast(p_assistent, AssistentStart).radioKeineSeriennummer
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetRadioKaufen(ByVal p_assistent As Object) As Object
        Return DirectCast(p_assistent, AssistentTestzeitraum).radioKaufen
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetRadioStartFrmAktivierung(ByVal p_assistent As Object) As Object
        Return DirectCast(p_assistent, AssistentTestzeitraum).radioStartFrmAktivierung
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub SetRadioChecked(ByVal p_radio As Object, ByVal p_value As Boolean)
        ' Changing Checked raises CheckedChanged on the radio button, so any handlers wired to it
        ' run synchronously during this call.
        DirectCast(p_radio, RadioButton).Checked = p_value
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub CallNavigationNext(ByVal p_form As Object, ByVal p_e As Object)
        ' Forwards the event args cast to EventArgs, so any EventArgs subclass is accepted.
        DirectCast(p_form, FrmAktivierungsAssistent).NavigationNext(DirectCast(p_e, EventArgs))
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub CallNavigationBack(ByVal p_form As Object)
        DirectCast(p_form, FrmAktivierungsAssistent).NavigationBack()
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub AddAllowNextStepHandler(ByVal p_assistent As Object, ByVal p_handler As Object)
        ' AddHandler does not detect duplicates: adding the same handler twice makes it run twice
        ' per raise.
        AddHandler DirectCast(p_assistent, AssistentBase).AllowNextStep, DirectCast(p_handler, AssistentBase.AllowNextStepEventHandler)
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub AddNotAllowNextStepHandler(ByVal p_assistent As Object, ByVal p_handler As Object)
        AddHandler DirectCast(p_assistent, AssistentBase).NotAllowNextStep, DirectCast(p_handler, AssistentBase.NotAllowNextStepEventHandler)
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub RemoveAllowNextStepHandler(ByVal p_assistent As Object, ByVal p_handler As Object)
        ' RemoveHandler only detaches a delegate equal to the one added, meaning the same target
        ' and method. An unequal delegate is ignored silently and leaves the original subscribed.
        RemoveHandler DirectCast(p_assistent, AssistentBase).AllowNextStep, DirectCast(p_handler, AssistentBase.AllowNextStepEventHandler)
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub RemoveNotAllowNextStepHandler(ByVal p_assistent As Object, ByVal p_handler As Object)
        RemoveHandler DirectCast(p_assistent, AssistentBase).NotAllowNextStep, DirectCast(p_handler, AssistentBase.NotAllowNextStepEventHandler)
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function CallIstHinweisVisible(ByVal p_form As Object, ByVal p_assistent As Object) As Boolean
        ' Asks the form about one specific page, passed in explicitly rather than taken from
        ' m_currentAssistentBase.
        Return DirectCast(p_form, FrmAktivierungsAssistent).istHinweisVisible(DirectCast(p_assistent, AssistentBase))
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub CallShowHinweisInfo(ByVal p_form As Object)
        ' Show and hide are separate calls with no argument, so callers decide which to use, for
        ' example from CallIstHinweisVisible.
        DirectCast(p_form, FrmAktivierungsAssistent).ShowHinweisInfo()
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub CallHideHinweisInfo(ByVal p_form As Object)
        DirectCast(p_form, FrmAktivierungsAssistent).HideHinweisInfo()
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub CallAddHandlerToAssistent(ByVal p_form As Object, ByVal p_assistent As Object)
        ' Its counterpart is CallRemoveHandlerToAssistent; a page wired here should be unwired
        ' there before it is dropped, so its events stop reaching the form.
        DirectCast(p_form, FrmAktivierungsAssistent).addHandlerToAssistent(DirectCast(p_assistent, AssistentBase))
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetAssistentListCount(ByVal p_list As Object) As Integer
        ' Count reflects the list at call time; it drops by one after each RemoveAssistentAt and
        ' becomes 0 after ClearAssistentList.
        Return DirectCast(p_list, List(Of AssistentBase)).Count
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub SetCurrentAssistentBase(ByVal p_form As Object, ByVal p_assistent As Object)
        ' Writes the form field that GetCurrentAssistentBase reads, the one piece of shared wizard
        ' state reached through these wrappers. Nothing is accepted and clears it; a non-page
        ' object throws InvalidCastException.
        DirectCast(p_form, FrmAktivierungsAssistent).m_currentAssistentBase = DirectCast(p_assistent, AssistentBase)
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetCurrentAssistentBase(ByVal p_form As Object) As Object
        ' Returns the page stored by SetCurrentAssistentBase, boxed as Object; callers cast it to
        ' the concrete page type before using the radio accessors.
        Return DirectCast(p_form, FrmAktivierungsAssistent).m_currentAssistentBase
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub ActivateAssistent(ByVal p_assistent As Object, ByVal p_value As Object, ByVal p_HeadlineStatus As AssistentBase.enumHeadlineStatus, ByVal p_getText As Object)
        ' The headline status is passed as a typed enum, while the text and the text-lookup
        ' delegate are cast. A delegate of another type throws InvalidCastException before
        ' activate runs.
        DirectCast(p_assistent, AssistentBase).activate(DirectCast(p_value, String), p_HeadlineStatus, DirectCast(p_getText, ModFrmAktivierungsAssistent.delegateGetText))
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function CallGetLicenseDateOfActivation(ByVal p_form As Object) As Date
        ' Returns a typed Date, so no unboxing is needed by the caller.
        Return DirectCast(p_form, FrmAktivierungsAssistent).getLicenseDateOfActivation()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function FormatOne(ByVal p_format As Object, ByVal p_arg0 As Object) As Object
        ' A Nothing format throws ArgumentNullException, and a placeholder such as {1} with only
        ' one argument throws FormatException. A Nothing argument is rendered as an empty piece.
        Return String.Format(DirectCast(p_format, String), p_arg0)
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function FormatTwo(ByVal p_format As Object, ByVal p_arg0 As Object, ByVal p_arg1 As Object) As Object
        ' For example, FormatTwo("{0} / {1}", 2, 5) returns "2 / 5"; both arguments stay Object,
        ' so numbers need no conversion.
        Return String.Format(DirectCast(p_format, String), p_arg0, p_arg1)
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function ConcatArray(ByVal p_values As Object) As Object
        ' The argument must be a String array, since an Object array does not cast to String(). A
        ' Nothing array makes String.Concat throw ArgumentNullException, and Nothing elements are
        ' skipped as empty.
        Return String.Concat(DirectCast(p_values, String()))
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function CompareStrings(ByVal p_left As Object, ByVal p_right As Object, ByVal p_textCompare As Boolean) As Integer
        ' StrComp returns -1, 0 or 1. Text compares without case using culture rules, Binary
        ' compares by character code: "abc" against "ABC" gives 0 with Text but 1 with Binary,
        ' since 'a' (97) is above 'A' (65).
        Return StrComp(DirectCast(p_left, String), DirectCast(p_right, String), If(p_textCompare, CompareMethod.Text, CompareMethod.Binary))
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetRadioWeiterTesten(ByVal p_assistent As Object) As Object
        ' Like the other Testzeitraum accessors, it requires an AssistentTestzeitraum page.
        Return DirectCast(p_assistent, AssistentTestzeitraum).radioWeiterTesten
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetRadioLizenzWeiterNutzen(ByVal p_assistent As Object) As Object
        ' Requires an AssistentLizenzGueltig page; its two radios are read through this and
        ' GetRadioLizenzPruefen.
        Return DirectCast(p_assistent, AssistentLizenzGueltig).radioLizenzWeiterNutzen
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetRadioChecked(ByVal p_radio As Object) As Boolean
        ' Reads the state only, so unlike SetRadioChecked it raises no CheckedChanged.
        Return DirectCast(p_radio, RadioButton).Checked
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub CallDoWeiterTesten(ByVal p_form As Object, ByVal p_sender As Object, ByVal p_e As Object)
        ' The sender is forwarded uncast, so any object can be reported as the source.
        DirectCast(p_form, FrmAktivierungsAssistent).doWeiterTesten(p_sender, DirectCast(p_e, EventArgs))
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetRadioLizenzPruefen(ByVal p_assistent As Object) As Object
        Return DirectCast(p_assistent, AssistentLizenzGueltig).radioLizenzPruefen
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub CallDoGoToWebShop(ByVal p_form As Object, ByVal p_sender As Object, ByVal p_e As Object)
        ' Goes through the form's own member rather than through InvokeGoToWebShop directly.
        DirectCast(p_form, FrmAktivierungsAssistent).doGoToWebShop(p_sender, DirectCast(p_e, EventArgs))
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetRadioOnlineAktivierung(ByVal p_assistent As Object) As Object
        ' The three AssistentStart radios, together with radioKeineSeriennummer, are read from the
        ' same page type.
        Return DirectCast(p_assistent, AssistentStart).radioOnlineAktivierung
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetRadioAktivierungscodeAnfordern(ByVal p_assistent As Object) As Object
        Return DirectCast(p_assistent, AssistentStart).radioAktivierungscodeAnfordern
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetRadioAktivierungscodeEintragen(ByVal p_assistent As Object) As Object
        Return DirectCast(p_assistent, AssistentStart).radioAktivierungscodeEintragen
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetEingabeNextAssistentBase(ByVal p_assistent As Object) As Object
        ' Both this page type and AssistentProxy expose NextAssistentBase, but each needs its own
        ' wrapper because the cast target differs.
        Return DirectCast(p_assistent, AssistentEingabeSeriennummer).NextAssistentBase
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetTbSeriennummer(ByVal p_assistent As Object) As Object
        ' Returns the text box itself, not its text; combine with GetTextBoxText to read the
        ' value.
        Return DirectCast(p_assistent, AssistentAusgabeSeriennummer).tbSeriennummer
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetCbSeriennummerSpeichern(ByVal p_assistent As Object) As Object
        Return DirectCast(p_assistent, AssistentAusgabeSeriennummer).cbSeriennummerSpeichern
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetCheckBoxChecked(ByVal p_checkBox As Object) As Boolean
        ' Reads Checked as a Boolean; it is the value passed as the final argument of
        ' CallDoSaveSerienNummer.
        Return DirectCast(p_checkBox, CheckBox).Checked
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub CallDoSaveSerienNummer(ByVal p_form As Object, ByVal p_sender As Object, ByVal p_e As Object, ByVal p_Seriennummer As Object, ByVal p_SerienNummerSpeichern As Boolean)
        ' The serial number is cast to String while the Boolean save flag goes through unchanged.
        DirectCast(p_form, FrmAktivierungsAssistent).doSaveSerienNummer(p_sender, DirectCast(p_e, EventArgs), DirectCast(p_Seriennummer, String), p_SerienNummerSpeichern)
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetProxyNextAssistentBase(ByVal p_assistent As Object) As Object
        ' A page that is not an AssistentProxy throws InvalidCastException here, even if it has a
        ' property of the same name.
        Return DirectCast(p_assistent, AssistentProxy).NextAssistentBase
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetRadioAnforderungPerEmail(ByVal p_assistent As Object) As Object
        ' The e-mail, fax and telephone radios all belong to AssistentAuswahlAnforderungsMethode.
        Return DirectCast(p_assistent, AssistentAuswahlAnforderungsMethode).radioAnforderungPerEmail
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetRadioAnforderungPerFax(ByVal p_assistent As Object) As Object
        Return DirectCast(p_assistent, AssistentAuswahlAnforderungsMethode).radioAnforderungPerFax
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetRadioAnforderungPerTelefon(ByVal p_assistent As Object) As Object
        Return DirectCast(p_assistent, AssistentAuswahlAnforderungsMethode).radioAnforderungPerTelefon
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub CallDoSendEmailToGetActivationCode(ByVal p_form As Object, ByVal p_sender As Object, ByVal p_e As Object)
        DirectCast(p_form, FrmAktivierungsAssistent).doSendEmailToGetActivationCode(p_sender, DirectCast(p_e, EventArgs))
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function CallGetSpeicherortFuerDieFaxAktivierung(ByVal p_form As Object) As Object
        ' Reads back what CallInitSpeicherortFuerDieFaxAktivierung stored.
        Return DirectCast(p_form, FrmAktivierungsAssistent).getSpeicherortFuerDieFaxAktivierung()
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function GetCbFaxVorlageAnzeigen(ByVal p_assistent As Object) As Object
        ' Returns the check box object; its Checked value supplies the template flag for the fax
        ' save.
        Return DirectCast(p_assistent, AssistentAnforderungPerFax).cbFaxVorlageAnzeigen
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub CallDoSaveFaxToGetActivationCode(ByVal p_form As Object, ByVal p_sender As Object, ByVal p_e As Object, ByVal p_filenameAktivierungsFax As Object, ByVal p_FaxVorlageAnzeigen As Boolean)
        ' File name and template flag travel with sender and args; the other fax parameters are
        ' not part of this call.
        DirectCast(p_form, FrmAktivierungsAssistent).doSaveFaxToGetActivationCode(p_sender, DirectCast(p_e, EventArgs), DirectCast(p_filenameAktivierungsFax, String), p_FaxVorlageAnzeigen)
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub CloseForm(ByVal p_form As Object)
        ' Close raises FormClosing, where a handler can keep the form open through SetCancel.
        DirectCast(p_form, Form).Close()
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub CallDoStartOfflineActivation(ByVal p_form As Object, ByVal p_sender As Object, ByVal p_e As Object)
        DirectCast(p_form, FrmAktivierungsAssistent).doStartOfflineActivation(p_sender, DirectCast(p_e, EventArgs))
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub CallDisableNavigationBack(ByVal p_form As Object)
        DirectCast(p_form, FrmAktivierungsAssistent).disableNavigationBack()
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub ResetErrors(ByVal p_value As Object)
        ' Both error helpers forward one String key; a non-String key throws InvalidCastException
        ' before ModAllgemein is reached.
        ModAllgemein.resetErrors(DirectCast(p_value, String))
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub IncreaseError(ByVal p_value As Object)
        ModAllgemein.increaseError(DirectCast(p_value, String))
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub CallRemoveHandlerToAssistent(ByVal p_form As Object, ByVal p_assistent As Object)
        DirectCast(p_form, FrmAktivierungsAssistent).removeHandlerToAssistent(DirectCast(p_assistent, AssistentBase))
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub RemoveAssistentAt(ByVal p_list As Object, ByVal p_index As Integer)
        ' The index must lie from 0 to Count - 1, otherwise ArgumentOutOfRangeException is thrown.
        ' Later items shift down: with four pages, RemoveAt(1) moves the former index 2 to 1 and
        ' Count becomes 3, so removing while iterating forward skips an entry.
        DirectCast(p_list, List(Of AssistentBase)).RemoveAt(p_index)
    End Sub

    ''' <summary>
    ''' The delegates below define the exact parameter order the Invoke wrappers above cast to and
    ''' call.
    ''' </summary>
    Public Delegate Sub GoToWebShopEventHandler(ByVal p_sender As Object, ByVal p_e As System.EventArgs, ByVal p_WebShopLink As String)

    ''' <summary>
    ''' Twelve parameters, ten of them Strings, all bound by position, so handlers must declare them
    ''' in this order.
    ''' </summary>
    Public Delegate Sub SaveFaxToGetActivationCodeEventHandler(ByVal p_sender As Object, ByVal p_e As System.EventArgs, ByVal p_filenameAktivierungsFax As String, ByVal p_FaxVorlageAnzeigen As Boolean, ByVal p_strProduktname As String, ByVal p_strProduktversion As String, ByVal p_strSeriennummer As String, ByVal p_strFaxnummer As String, ByVal p_strEmail As String, ByVal p_strCPU As String, ByVal p_strMotherboard As String, ByVal p_strHDD1 As String)

    Public Delegate Sub SaveSerienNummerEventHandler(ByVal p_sender As Object, ByVal p_e As System.EventArgs, ByVal p_filenameSerienNummer As String, ByVal p_Seriennummer As String, ByVal p_SerienNummerSpeichern As Boolean)

    Public Delegate Sub SendEmailToGetActivationCodeEventHandler(ByVal p_sender As Object, ByVal p_e As System.EventArgs, ByVal p_strProduktname As String, ByVal p_strProduktversion As String, ByVal p_strSeriennummer As String, ByVal p_strFaxnummer As String, ByVal p_strEmail As String, ByVal p_strCPU As String, ByVal p_strMotherboard As String, ByVal p_strHDD1 As String)

    ''' <summary>
    ''' Carries the license file name, activation code and four identifying values, but no product
    ''' name, fax or e-mail.
    ''' </summary>
    Public Delegate Sub StartOfflineActivationEventHandler(ByVal p_sender As Object, ByVal p_e As System.EventArgs, ByVal p_strLicenseFileName As String, ByVal p_Aktivierungscode As String, ByVal p_Seriennummer As String, ByVal p_CPU As String, ByVal p_Motherboard As String, ByVal p_HDD1 As String)

    Public Delegate Sub WeiterTestenEventHandler(ByVal p_sender As Object, ByVal p_e As System.EventArgs)

End Class
