' Stand-in for the licence server that part 007 (ModLizenz) calls over HTTP. It listens on this
' machine only (127.0.0.1) and refuses every request: whatever function is asked for (activate,
' check, return, time, level, update subscription, highest version, lock state), the answer is an
' error message, which starts with "!" like every error answer of the server.
' Start: mono LizenzServer.exe [port]   (port 8780 by default, the setting LizenzServer of 007)
Imports System.Net
Imports System.Text

Public Module LizenzServer

    Public Const Ablehnung As String = "!Lizenzserver: Anfrage abgelehnt"

    ''' <summary>
    ''' Starts the server on the port; every request is answered on a thread of the pool.
    ''' </summary>
    Public Function starten(ByVal p_Port As Integer) As HttpListener
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & p_Port & "/")
        listener.Start()
        listener.BeginGetContext(AddressOf beantworten, listener)
        Return listener
    End Function

    Private Sub beantworten(ByVal p_Ergebnis As IAsyncResult)
        Dim listener As HttpListener = CType(p_Ergebnis.AsyncState, HttpListener)
        If Not listener.IsListening Then Return
        Dim context As HttpListenerContext = listener.EndGetContext(p_Ergebnis)
        listener.BeginGetContext(AddressOf beantworten, listener)
        Console.WriteLine("function=" & context.Request.QueryString("function") & ": abgelehnt")
        Dim antwort As Byte() = Encoding.UTF8.GetBytes(Ablehnung)
        context.Response.ContentLength64 = antwort.Length
        context.Response.OutputStream.Write(antwort, 0, antwort.Length)
        context.Response.Close()
    End Sub

    Public Sub Main(ByVal p_Args() As String)
        Dim port As Integer = If(p_Args.Length > 0, Integer.Parse(p_Args(0)), 8780)
        starten(port)
        Console.WriteLine("Lizenzserver (Stand-in) auf http://127.0.0.1:" & port & "/ lehnt jede Anfrage ab. Beenden mit Strg+C.")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

End Module
