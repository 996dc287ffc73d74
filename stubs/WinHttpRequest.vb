' Stand-in for the Windows HTTP component "WinHttp.WinHttpRequest.5.1", which can't be had
' here. Compiled into the program so that Form2.PingSite's CreateObject finds it by its ProgId.
' Only the members PingSite calls; the request is real and goes through the program's proxy.
Imports System.Net

<System.Runtime.InteropServices.ProgId("WinHttp.WinHttpRequest.5.1")> _
Public Class WinHttpRequest
    Private request As HttpWebRequest
    Public Status As Integer

    Public Sub Open(ByVal method As String, ByVal url As String, ByVal async As Boolean)
        request = WebRequest.Create(url)
        request.Method = method
    End Sub

    Public Sub SetRequestHeader(ByVal name As String, ByVal value As String)
        ' HttpWebRequest takes User-Agent only through its own property.
        If name = "User-Agent" Then request.UserAgent = value Else request.Headers(name) = value
    End Sub

    ' A request that gets no reply at all raises here; an error status is a reply.
    Public Sub Send()
        Dim response As HttpWebResponse
        Try
            response = request.GetResponse()
        Catch ex As WebException When ex.Response IsNot Nothing
            response = ex.Response
        End Try
        Status = response.StatusCode
        response.Close()
    End Sub
End Class
