' Replacement, on this machine, for the web services the program calls (the registration list
' and the backlink list), which can't be had here. The program reaches it by its proxy setting
' (http_proxy=http://127.0.0.1:PORT), so its own URLs stay as they are.
' Usage: mono Services.exe [PORT]   (default 8765)
Public Module Services
    ' Registered emails per list id, and the submitted links that add and delete share.
    ReadOnly registered As New Dictionary(Of String, List(Of String))
    ReadOnly links As New List(Of String)

    Public Sub Main(ByVal args As String())
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://+:" & If(args.Length > 0, args(0), "8765") & "/")
        listener.Start()
        Do
            Dim context = listener.GetContext()
            Dim request = context.Request
            Dim form = ReadForm(request)
            Dim reply As String = Nothing
            Select Case request.Url.Host & request.Url.AbsolutePath
                Case "www.send2list.com/", "www.linkhub.example/", "www.stats-service.example/"
                    reply = "<html><body>" & request.Url.Host & "</body></html>"
                Case "send2list.com/s2lv19/email_submit_vb.php"
                    reply = Register(form("sub_email"), form("sub_listid"))
                Case "linkhub.example/backlinkgenerator/backlinkgen.php", "stats-service.example/backlinkgenerator/backlinkgen.php"
                    reply = ChangeLinks(request.QueryString("action"), form("staturl"))
            End Select
            If reply Is Nothing Then
                context.Response.StatusCode = 404
                reply = "Not Found"
            End If
            Dim bytes = System.Text.Encoding.ASCII.GetBytes(reply)
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub

    Function Register(ByVal email As String, ByVal listId As String) As String
        If Not System.Text.RegularExpressions.Regex.IsMatch(email, "^[^@\s]+@[^@\s]+\.[^@\s]+$") Then Return "bad email"
        If Not registered.ContainsKey(listId) Then registered(listId) = New List(Of String)
        If registered(listId).Contains(email.ToLowerInvariant()) Then Return "ko"
        registered(listId).Add(email.ToLowerInvariant())
        Return "ok"
    End Function

    Function ChangeLinks(ByVal action As String, ByVal url As String) As String
        If action = "add" Then
            links.Add(url)
            Return "Added"
        ElseIf action = "delete" Then
            Return If(links.Remove(url), "Deleted", "Not found")
        End If
        Return Nothing
    End Function

    ' Form fields of a url-encoded body; a missing field reads as "".
    Function ReadForm(ByVal request As HttpListenerRequest) As Dictionary(Of String, String)
        Dim form As New Dictionary(Of String, String)
        Dim body = New System.IO.StreamReader(request.InputStream).ReadToEnd()
        For Each pair In body.Split("&"c)
            Dim parts = pair.Split(New Char() {"="c}, 2)
            If parts.Length = 2 Then form(parts(0)) = Uri.UnescapeDataString(parts(1).Replace("+", " "))
        Next
        For Each name In {"sub_email", "sub_listid", "staturl"}
            If Not form.ContainsKey(name) Then form(name) = ""
        Next
        Return form
    End Function
End Module
