' Submits a stats-page URL template that must contain ##DOMAIN## to a remote service, together
' with the registered name and email read from settings. Before posting, it checks that the
' service is reachable with GetPageHTML, which returns "" on any failure. An "Added" reply appends
' the URL to a semicolon-separated list kept in settings and makes Form1.Button4 visible. Form1 is
' disabled while this form is open.
Imports System
Imports System.Net
Imports System.Net.Sockets
Imports System.IO
Public Class Form3
    Dim bytArguments As Byte()
    Dim bytRetData As Byte()
    Dim oWeb As New System.Net.WebClient

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The unchanged example text is rejected even though it contains the placeholder.
        If TextBox1.Text = "http://example.com/##DOMAIN##" Then
            MsgBox("Enter a proper url! Example: http://www.aboutus.org/##DOMAIN##", MsgBoxStyle.Exclamation, "Error")
        Else
            ' Contains is case-sensitive, so "##domain##" fails this check.
            If TextBox1.Text.Contains("##DOMAIN##") = True Then
                If GetPageHTML("http://www.linkhub.example") <> "" Then
                    ' These values are written by the registration form; if it never succeeded
                    ' they are "" and are still sent as empty fields.
                    Dim UserName = GetSetting("Stat_Submitter", "UserName", "User", "")
                    Dim UserEmail = GetSetting("Stat_Submitter", "UserEmail", "Email", "")
                    Dim AddedLink = GetSetting("Stat_Submitter", "AddedLink", "Submission", "")
                    ' Each value is percent-encoded so that a URL containing & or = stays inside
                    ' its field.
                    bytArguments = System.Text.ASCIIEncoding.ASCII.GetBytes("staturl=" & Uri.EscapeDataString(TextBox1.Text) & "&bywho=" & Uri.EscapeDataString(UserName) & "&whoemail=" & Uri.EscapeDataString(UserEmail))
                    oWeb.Headers.Add("Content-Type", _
                        "application/x-www-form-urlencoded")
                    Try
                        bytRetData = oWeb.UploadData( _
                            "http://linkhub.example/backlinkgenerator/backlinkgen.php?action=add", "POST", bytArguments)
                    Catch ex As WebException
                        MsgBox("Connection Error")
                        Exit Sub
                    End Try
                    ' Only an exact "Added" counts as success; any other reply text is shown to
                    ' the user as it is.
                    Dim collection As String = System.Text.ASCIIEncoding.ASCII.GetString(bytRetData)
                    If collection = "Added" Then
                        SaveSetting("Stat_Submitter", "Registration", "Registered", "Registered")
                        ' The list grows by appending, for example "a" first and then "a;b";
                        ' duplicates are not checked.
                        If AddedLink = "" Then
                            AddedLink = TextBox1.Text
                        Else
                            AddedLink = AddedLink & ";" & TextBox1.Text
                        End If

                        SaveSetting("Stat_Submitter", "AddedLink", "Submission", AddedLink)
                        MsgBox("Link Added", MsgBoxStyle.Information, "Added")
                        ' Showing Form1.Button4 here changes the state of the other form.
                        Form1.Button4.Visible = True
                    Else
                        MsgBox(collection)
                    End If
                Else
                    MsgBox("Connection Error")
                End If
            Else
                MsgBox("Please put in ##DOMAIN## in the field", MsgBoxStyle.Exclamation, "Error")
            End If

        End If

    End Sub
    Function GetPageHTML(ByVal URL As String, _
    Optional ByVal TimeoutSeconds As Integer = 10) As String
        Dim objResponse As System.Net.WebResponse = Nothing
        Try
            Dim objRequest As System.Net.WebRequest = System.Net.HttpWebRequest.Create(URL)

            ' The default of 10 seconds becomes a 10000 millisecond timeout.
            objRequest.Timeout = TimeoutSeconds * 1000

            objResponse = objRequest.GetResponse
            Dim oSR As System.IO.StreamReader = _
                New System.IO.StreamReader(objResponse.GetResponseStream, _
                System.Text.Encoding.GetEncoding("utf-8"))

            GetPageHTML = oSR.ReadToEnd()

            If Not objResponse Is Nothing Then objResponse.Close()
        Catch ex As Exception
            If Not objResponse Is Nothing Then objResponse.Close()
            ' Every failure collapses to "", which the caller reports as a connection error.
            GetPageHTML = ""
        End Try
    End Function
    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Disabling Form1 makes this form behave as modal until Form3_Close enables it again.
        Form1.Enabled = False
    End Sub
    Private Sub Form3_Close(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        Form1.Enabled = True
    End Sub
End Class
