Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions

Namespace Galnelio.Web

    ''' <summary>
    ''' Builds request URLs from templates and reads the answer of an HTTP request.
    ''' </summary>
    Public Module ModWeb

        ''' <summary>
        ''' Zeilenende in Texten
        ''' </summary>
        Public Const eol As String = vbCrLf

        ''' <summary>
        ''' Puts each parameter into the template: a [name] placeholder of the same name is replaced,
        ''' a parameter without placeholder is appended as name=value. Values are URL-encoded,
        ''' placeholders left without a value become empty, and a template without scheme gets http://.
        ''' </summary>
        Public Function getUrl(ByVal p_Url As String, ByVal p_Parameter As Hashtable) As String
            Dim url As String = p_Url
            If p_Parameter IsNot Nothing Then
                For Each key As String In p_Parameter.Keys
                    Dim value As String = Uri.EscapeDataString(CStr(If(p_Parameter(key), "")))
                    If url.Contains("[" & key & "]") Then
                        url = url.Replace("[" & key & "]", value)
                    Else
                        url &= If(url.Contains("?"), "&", "?") & Uri.EscapeDataString(key) & "=" & value
                    End If
                Next
            End If
            url = Regex.Replace(url, "\[[^\]]*\]", "")
            If Not url.Contains("://") Then url = "http://" & url
            Return url
        End Function

        ''' <summary>
        ''' Sends the request (GET, or POST with p_PostData) and returns the answer text. A failed
        ''' request throws WebException.
        ''' </summary>
        Public Function getHTTPResponse(ByVal p_Url As String, ByVal p_Proxy As WebProxy, ByVal p_Cookies As CookieContainer, ByVal p_PostData As String,
                                        ByVal p_Post As Boolean, ByVal p_User As String, ByVal p_Password As String,
                                        ByVal p_Timeout_ms As Integer, ByVal p_KeepAlive As Boolean) As String
            Dim request As HttpWebRequest = CType(WebRequest.Create(p_Url), HttpWebRequest)
            If p_Proxy IsNot Nothing Then request.Proxy = p_Proxy
            If p_Cookies IsNot Nothing Then request.CookieContainer = p_Cookies
            If Not String.IsNullOrEmpty(p_User) Then request.Credentials = New NetworkCredential(p_User, p_Password)
            If p_Timeout_ms > 0 Then request.Timeout = p_Timeout_ms
            request.KeepAlive = p_KeepAlive
            If p_Post Then
                Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(If(p_PostData, ""))
                request.Method = "POST"
                request.ContentType = "application/x-www-form-urlencoded"
                request.ContentLength = data.Length
                Using stream As Stream = request.GetRequestStream()
                    stream.Write(data, 0, data.Length)
                End Using
            End If
            Using response As WebResponse = request.GetResponse(), reader As New StreamReader(response.GetResponseStream())
                Return reader.ReadToEnd()
            End Using
        End Function

    End Module

End Namespace
