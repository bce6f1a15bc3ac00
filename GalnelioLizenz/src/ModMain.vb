''' <summary>
''' Command-line entry point that either prints the serial number stored in a license file or
''' acquires a license online, depending on how many arguments are given. Main first checks the
''' argument layout. It then reads serial number, password, user and proxy login by position,
''' optionally builds a WebProxy from the later arguments, and passes everything to
''' ModLizenz.aquireLicense. The outcome goes to the console. Errors during file loading or
''' acquisition are written to the console rather than thrown; only a wrong argument layout throws.
''' </summary>
Public Module ModMain

    <STAThread()>
    Public Sub Main(ByVal ParamArray p_Args() As String)
        Dim Seriennummer As String
        Dim lizenzgueltig As Boolean
        Dim Benutzer As String
        Dim Passwort As String
        Dim proxy As System.Net.WebProxy
        Dim proxyAdress As String
        Dim proxyLogin As String
        Dim proxyPort As Integer

        If p_Args.Length > 0 Then
            ' Both modes require "/demo" as the first argument; any other first argument is
            ' rejected below.
            If p_Args(0) = "/demo" Then
                'Seriennummer aus einer Lizenzdatei lesen
                If p_Args.Length = 2 Then
                    ' A failure loading the file is caught and written to the console, and Main
                    ' then returns without attempting acquisition.
                    Try
                        Seriennummer = Lizenz.fromFile(p_Args(1)).Seriennummer

                        System.Console.Out.WriteLine(Seriennummer)
                        MsgBox(Seriennummer)
                        Console.WriteLine(Seriennummer)
                    Catch ex As System.Exception
                        Dim msg As String
                        msg = "Ladefehler der Abfragedatei /" & p_Args(1) & "/ : " & ex.Message
                        Console.WriteLine(msg)
                    End Try
                    Exit Sub
                End If

                ' Acquisition needs the switch, serial number, password, user and proxy login,
                ' optionally followed by proxy address, port, proxy user name and proxy password.
                If Not (p_Args.Length = 5 _
                   Or p_Args.Length = 6 _
                   Or p_Args.Length = 7 _
                   Or p_Args.Length = 8 _
                   Or p_Args.Length = 9) Then
                    Throw New InvalidOperationException("Ungültige Anzahl der Parameter")
                End If
            Else
                Console.WriteLine("Unerwartete Anzahl der Parameter")
                Throw New InvalidOperationException("Unerwartete Anzahl der Parameter")
            End If
        Else
            ModMsgBox.showMsgBox(Nothing, "Bitte Lizenz-Nr eingeben!", MsgBoxStyle.Exclamation, "")

            Exit Sub
        End If

        Try

            'für WebLizenzGenerieren
            Seriennummer = p_Args(1)
            Passwort = p_Args(2)
            Benutzer = p_Args(3)

            proxyLogin = p_Args(4)
            proxy = Nothing

            If p_Args.Length > 5 Then

                proxyAdress = p_Args(5)
                proxyPort = 0

                If p_Args.Length > 6 Then
                    ' A non-numeric port throws here and ends in the generic error message below.
                    proxyPort = Integer.Parse(p_Args(6))
                End If

                ' A proxy is built only when the address is not "0" and a nonzero port was given;
                ' e.g. seven arguments with address host and port 8080 yield WebProxy(host, 8080),
                ' while six arguments leave the port at 0 and no proxy is built.
                If proxyAdress <> CStr(0) Then
                    If proxyPort <> 0 Then
                        proxy = New System.Net.WebProxy(proxyAdress, proxyPort)
                    End If
                End If

                If p_Args.Length > 8 Then proxy.Credentials = New System.Net.NetworkCredential(p_Args(7), p_Args(8))

            End If

            lizenzgueltig = ModLizenz.aquireLicense(Seriennummer, Passwort, Benutzer, proxyLogin, proxy)

            Dim p_writetoLog As String
            ' IIf returns Object, so the chosen message is cast back to String.
            p_writetoLog = TryCast(IIf(lizenzgueltig, "Lizenz aquiriert", "Lizenz konnte nicht aquirieren werden"), String)
            Console.WriteLine(p_writetoLog)

        Catch ex As System.Exception
            Dim msg As String

            msg = "Unerwarteter Fehler: " & ex.Message
            Console.WriteLine(msg)
            Exit Sub
        End Try
    End Sub

End Module
