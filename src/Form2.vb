' Runs a registration dialog that stores the user's name and email in the per-user application
' settings. On load it reads any saved values and locks the fields when either one is present. The
' button first checks that the remote site answers with a non-empty page through GetPageHTML. It
' then posts the URL-encoded fields with the shared WebClient and turns the plain-text reply into
' a message. An "ok" reply saves the settings that later loads read back. While the form is open
' Form1 is disabled, and closing the form enables it again.
Imports System
Imports System.Net
Imports System.Net.Sockets
Imports System.IO
Public Class Form2
    Dim oWeb As New System.Net.WebClient
    Dim collection As String
    Dim bytArguments As Byte()
    Dim listofExplode As String()
    Dim bytRetData As Byte()
    Dim countarray As Integer
    ''' <summary>
    ''' Returns True only for HTTP status 200; On Error Resume Next makes a failed Send leave Check
    ''' empty, so the result is False instead of an error.
    ''' </summary>
    Function PingSite(myWebsite)
        Dim whttp
        Dim Check
        whttp = CreateObject("WinHttp.WinHttpRequest.5.1")
        With whttp
            .Open("GET", "http://" & myWebsite & "/", False)
            .SetRequestHeader("User-Agent", "Mozilla/4.0 (compatible; MyApp 1.0; Windows NT 5.1)")
            On Error Resume Next
            .Send()
            Check = .Status
            On Error GoTo 0
        End With
        If Check = 200 Then PingSite = True Else PingSite = False
        whttp = Nothing
    End Function
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The empty default means a missing key comes back as "", which is what the check below
        ' tests for.
        Dim nameuser = GetSetting("Stat_Submitter", "UserName", "User", "")
        Dim emailuser = GetSetting("Stat_Submitter", "UserEmail", "Email", "")
        Form1.Enabled = False
        ' Both fields are editable only when both saved values are empty; if either is saved, the
        ' stored values are shown read-only and the button stays off.
        If nameuser = "" And emailuser = "" Then
            TextBox1.Enabled = True
            TextBox2.Enabled = True
            Button1.Enabled = True
        Else
            TextBox1.Text = nameuser
            TextBox2.Text = emailuser
            TextBox1.Enabled = False
            TextBox2.Enabled = False
            Button1.Enabled = False
        End If
    End Sub
    Private Sub Form2_Close(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        Form1.Enabled = True
    End Sub

    Function GetPageHTML(ByVal URL As String, _
    Optional ByVal TimeoutSeconds As Integer = 10) As String
        Dim objResponse As System.Net.WebResponse = Nothing
        Try
            Dim objRequest As System.Net.WebRequest = System.Net.HttpWebRequest.Create(URL)

            ' WebRequest.Timeout is in milliseconds, so the default of 10 becomes 10000.
            objRequest.Timeout = TimeoutSeconds * 1000

            objResponse = objRequest.GetResponse
            Dim oSR As System.IO.StreamReader = _
                New System.IO.StreamReader(objResponse.GetResponseStream, _
                System.Text.Encoding.GetEncoding("utf-8"))

            GetPageHTML = oSR.ReadToEnd()

            If Not objResponse Is Nothing Then objResponse.Close()
        Catch ex As Exception
            If Not objResponse Is Nothing Then objResponse.Close()
            GetPageHTML = ""
        End Try
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' An empty page is treated the same as no connection.
        If GetPageHTML("http://www.send2list.com") <> "" Then
            ' EscapeDataString percent-encodes each value so that characters such as & or = cannot
            ' split fields, for example "A&B" becomes "A%26B".
            bytArguments = System.Text.ASCIIEncoding.ASCII.GetBytes("sub_name=" & Uri.EscapeDataString(TextBox1.Text) & "&sub_email=" & Uri.EscapeDataString(TextBox2.Text) & "&sub_listid=8")
            oWeb.Headers.Add("Content-Type", _
                "application/x-www-form-urlencoded")
            Try
                bytRetData = oWeb.UploadData( _
                    "http://send2list.com/s2lv19/email_submit_vb.php", "POST", bytArguments)
            Catch ex As WebException
                MsgBox("Connection Error")
                Exit Sub
            End Try
            ' This local variable hides the class field of the same name. The reply is compared
            ' exactly and case-sensitively, and any other text is shown as it is.
            Dim collection As String = System.Text.ASCIIEncoding.ASCII.GetString(bytRetData)
            If collection = "ok" Then
                ' Saving UserName and UserEmail is what makes Form2_Load lock the fields on its
                ' next run.
                SaveSetting("Stat_Submitter", "Registration", "Registered", "Registered")
                SaveSetting("Stat_Submitter", "UserName", "User", TextBox1.Text)
                SaveSetting("Stat_Submitter", "UserEmail", "Email", TextBox2.Text)
                MsgBox("Registered Successfully! Please close and open this application", MsgBoxStyle.Information, "Success!")
            ElseIf collection = "bad email" Then
                MsgBox("Please enter a valid email", MsgBoxStyle.Exclamation, "Error!")
            ElseIf collection = "ko" Then
                MsgBox("Registration fail! Use other email", MsgBoxStyle.Exclamation, "Error!")
            Else
                MsgBox(collection)
            End If
        Else
            MsgBox("Connection Error")
        End If
    End Sub


End Class
