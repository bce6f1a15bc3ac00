Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports Galnelio.Lizenz
Imports Xunit

''' <summary>
''' Starts the stand-in licence server on a free loopback port, points the setting LizenzServer at
''' it, and answers the message boxes of the part with the answer a test sets. At the end it removes
''' the files of its products (licence, wrong-activation counter, request text) from the user's
''' ApplicationData and the temp folder, and the folders it left empty.
''' </summary>
Public Class LizenzTestUmgebung
    Implements IDisposable

    Public Const Firma As String = "GalnelioTest"

    Private ReadOnly m_Server As HttpListener
    Private ReadOnly m_Produkte As New List(Of String)
    Public Antwort As MsgBoxResult = MsgBoxResult.No
    Public ReadOnly Meldungen As New List(Of String)

    Public Sub New()
        Dim frei As New TcpListener(IPAddress.Loopback, 0)
        frei.Start()
        Dim port As Integer = CType(frei.LocalEndpoint, IPEndPoint).Port
        frei.Stop()
        m_Server = LizenzServer.starten(port)
        Galnelio.Lizenz.My.MySettings.Default.LizenzServer = "http://127.0.0.1:" & port
        ModMsgBox.initMsgBox(Function(f, prompt, stil, titel) antworten(prompt),
                             Function(f, prompt, sekunden, stil, titel) antworten(prompt))
    End Sub

    Private Function antworten(ByVal p_prompt As String) As MsgBoxResult
        Meldungen.Add(p_prompt)
        Return Antwort
    End Function

    ''' <summary>
    ''' A product name of its own, so that the wrong-activation counter of one test leaves the
    ''' others alone.
    ''' </summary>
    Public Function neuesProdukt() As String
        Dim produkt As String = "Test" & Guid.NewGuid().ToString("N")
        m_Produkte.Add(produkt)
        Return produkt
    End Function

    ''' <summary>
    ''' Processes window messages until the condition holds (the wizard's background work
    ''' reports through them).
    ''' </summary>
    Public Shared Sub warten(ByVal p_Bedingung As Func(Of Boolean))
        Dim ende As Date = Date.Now.AddSeconds(30)
        While Not p_Bedingung() AndAlso Date.Now < ende
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Server.Close()
        ModMsgBox.initMsgBox(Nothing, Nothing)
        Dim appData As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        Dim ordnerDerTests As String() = {Path.Combine(appData, Firma), Path.Combine(appData, "Galnelio.Lizenz")}
        For Each ordner As String In ordnerDerTests.Concat({Path.GetTempPath()}).Where(AddressOf Directory.Exists)
            For Each datei As String In m_Produkte.SelectMany(Function(produkt) Directory.GetFiles(ordner, produkt & ".*"))
                File.Delete(datei)
            Next
        Next
        For Each ordner As String In ordnerDerTests.Where(Function(o) Directory.Exists(o) AndAlso Directory.GetFileSystemEntries(o).Length = 0)
            Directory.Delete(ordner)
        Next
    End Sub

End Class
