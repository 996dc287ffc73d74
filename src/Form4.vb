' Manages a saved list of submitted links. On load, it splits a semicolon-joined registry value
' into the list box. The button posts the selected link, with the stored user name and email, to a
' remote delete endpoint. It first checks that the service home page answers, and only a reply of
' exactly "Deleted" removes the item, rewrites the registry value and updates Form1. Form1 stays
' disabled while this form is open and is re-enabled when it closes.
Imports System.Net

Public Class Form4
    Dim bytArguments() As Byte
    Dim bytRetData() As Byte
    ''' <summary>
    ''' One WebClient instance is kept for the form's lifetime and reused on every button click.
    ''' </summary>
    Dim oWeb As New WebClient
    Dim listofExplode() As String
    Dim countarray As Integer


    ''' <summary>
    ''' Returns the pieces of TheString split on theChar, so "a;b" with ";" gives {"a", "b"}. An
    ''' empty input returns an empty string instead of an array, which is why Form4_Load only calls
    ''' it with a non-empty value.
    ''' </summary>
    Public Function Explode(ByVal theChar As String, ByVal TheString As String)
        ' This Function Is Used To Split A String
        'into pieces, based on a seperator
        'The Seperator is the theChar variable
        'The String To Be Split Is TheString

        Dim MyStr As String = "This Is The String To Be Split"
        Dim Array() As String
        Dim Change As String = ""

        MyStr = TheString

        If MyStr <> "" Then
            Array = MyStr.Split(theChar)

            Explode = Array

        Else
            Explode = ""
        End If
    End Function

    ''' <summary>
    ''' Reads the response as UTF-8 text. The timeout is given in seconds and converted to
    ''' milliseconds, so 10 becomes 10000. Any failure returns an empty string, which callers treat
    ''' as "unreachable".
    ''' </summary>
    Public Function GetPageHTML(ByVal URL As String, Optional ByVal TimeoutSeconds As Integer = 10) As String
        Dim objResp As System.Net.WebResponse = Nothing
        Try

            Dim objWebReq As System.Net.WebRequest = System.Net.WebRequest.Create(URL)
            objWebReq.Timeout = TimeoutSeconds * 1000

            objResp = objWebReq.GetResponse
            Dim sr As System.IO.StreamReader = _
            New System.IO.StreamReader(objResp.GetResponseStream, System.Text.Encoding.GetEncoding("utf-8"))
            GetPageHTML = sr.ReadToEnd
            If Not objResp Is Nothing Then
                objResp.Close()
            End If

        Catch
            If Not objResp Is Nothing Then objResp.Close()
            GetPageHTML = ""
        End Try
    End Function

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ''' Load Configuration Settings'''
        Form1.Enabled = False ''' Disable Form1
        ' The value holds links joined by ";", the same format Button1_Click writes back after a
        ' deletion.
        Dim GetStoredLink As String = GetSetting("Stat_Submitter", "AddedLink", "Submission", "") '''Load Crawl list from memory
        If Not GetStoredLink = "" Then
            listofExplode = Explode(";", GetStoredLink) '''Seperator is ;'''
            countarray = listofExplode.Length
            For counter As Integer = 0 To countarray - 1
                ''''Add to listbox''''
                ListBox1.Items.Add(listofExplode(counter))
            Next
        End If

    End Sub

    Private Sub Form4_Close(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        Form1.Enabled = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Without a selected item there is nothing to delete.
        If ListBox1.SelectedItem Is Nothing Then Exit Sub

        ' Probes the service home page first, so an unreachable service reports an error without
        ' posting anything.
        If Not GetPageHTML("http://www.stats-service.example", 10) = "" Then
            Dim bywho, whoemail As String

            bywho = GetSetting("Stat_Submitter", "UserName", "User", "")
            whoemail = GetSetting("Stat_Submitter", "UserEmail", "Email", "")

            ' Each field is percent-escaped so that an "&" or "=" inside it cannot break the
            ' form-encoded body.
            bytArguments = System.Text.Encoding.ASCII.GetBytes("staturl=" & Uri.EscapeDataString(ListBox1.SelectedItem.ToString) & "&bywho=" & Uri.EscapeDataString(bywho) & "&whoemail=" & Uri.EscapeDataString(whoemail)) ''''Pass Message to use as sig in backlink generator database 
            oWeb.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
            Try
                bytRetData = oWeb.UploadData("http://stats-service.example/backlinkgenerator/backlinkgen.php?action=delete", "POST", bytArguments)
            Catch ex As WebException
                MsgBox("Connection Error")
                Exit Sub
            End Try
            Dim returnvalue As String = System.Text.Encoding.ASCII.GetString(bytRetData)
            ' Only the exact reply "Deleted" counts as success. Any other reply leaves the list
            ' box, the registry and Form1 unchanged.
            If returnvalue = "Deleted" Then
                ''''' Remove from list box'''
                ListBox1.Items.Remove(ListBox1.SelectedItem.ToString)
                Dim counting As Integer = ListBox1.Items.Count
                Dim rebuildstring As String = ""
                ' Rejoins the remaining items with ";" so the next load restores them. For
                ' example, items a and b give "a;b", and an empty list saves an empty string.
                For countback As Integer = 0 To counting - 1
                    If rebuildstring = "" Then
                        rebuildstring = rebuildstring & ListBox1.Items.Item(countback).ToString
                        MsgBox(ListBox1.Items.Item(countback).ToString)
                    Else
                        rebuildstring = rebuildstring & ";" & ListBox1.Items.Item(countback).ToString
                    End If

                Next
                SaveSetting("Stat_Submitter", "AddedLink", "Submission", rebuildstring)
                MsgBox(returnvalue, MsgBoxStyle.Information, "")
                ' Appends the rebuilt list to Form1's TextBox2 and shows Form1's Button4.
                Form1.TextBox2.Text = Form1.TextBox2.Text & rebuildstring

                Form1.Button4.Visible = True
            End If


        Else
            MsgBox("Connection Error")
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub
End Class
