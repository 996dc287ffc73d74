Imports System.Net
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Presses the forms' buttons with the replacement of the web services (stubs/services) running
' in this process, and the program's requests pointed at it through the proxy setting.
Public Class FormsTests
    Implements IDisposable

    ''' <summary>
    ''' Drives the program's forms through their buttons while the Services module runs on a
    ''' background thread in this process, reached by pointing WebRequest.DefaultWebProxy at port
    ''' 8790 so the forms keep their own URLs. Every test starts from a fresh instance: the
    ''' constructor clears the Stat_Submitter settings and Dispose closes every open form except
    ''' Form1 instances. StartMain builds the main window as application startup does, Press clicks
    ''' a button while a timer records and closes each message box, and AddUrls feeds URLs through
    ''' Form3. Tests run one at a time because the proxy, the settings and the services' lists are
    ''' shared.
    ''' </summary>
    Const ServicesUrl = "http://127.0.0.1:8790"
    ''' <summary>
    ''' A Shared initializer runs once, on first use of the class, so the server starts once and
    ''' keeps its registered emails and links across tests; each test therefore uses its own
    ''' addresses and URLs.
    ''' </summary>
    Shared ReadOnly servicesStarted As Boolean = StartServices()
    ReadOnly forms As stat_submitter.My.MyProject.MyForms = stat_submitter.My.MyProject.Forms

    Shared Function StartServices() As Boolean
        ' IsBackground lets the test process end even though Main's loop never returns.
        Dim server As New Threading.Thread(Sub() Services.Main({"8790"})) With {.IsBackground = True}
        server.Start()
        WebRequest.DefaultWebProxy = New WebProxy(ServicesUrl)
        ' Polls up to 50 times at 100 ms, about five seconds, until the site root answers through
        ' the proxy; a WebException means the listener is not up yet, and running out of tries
        ' returns False.
        For tries = 1 To 50
            Try
                Return New WebClient().DownloadString("http://www.send2list.com/") <> ""
            Catch ex As WebException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Return False
    End Function

    Public Sub New()
        ' If the services never answered, every test fails here at once.
        Assert.True(servicesStarted)
        Try
            ' DeleteSetting raises ArgumentException when the section does not exist yet, which is
            ' expected and ignored.
            DeleteSetting("Stat_Submitter")
        Catch ex As ArgumentException
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the forms first because closing one changes OpenForms during the loop.
        For Each dialog In Application.OpenForms.Cast(Of Form).Where(Function(f) Not TypeOf f Is stat_submitter.Form1).ToList()
            dialog.Close()
        Next
    End Sub

    ' The main window as the program's start creates it, shown.
    Function StartMain() As stat_submitter.Form1
        ' Clearing the default instance makes OnCreateMainForm build a new Form1, so its Load
        ' handler reads the current settings again.
        forms.Form1 = Nothing
        Dim app = stat_submitter.My.MyProject.Application
        ' OnCreateMainForm and MainForm are non-public members of the application class, so they
        ' are reached by reflection.
        app.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim main As stat_submitter.Form1 = app.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app)
        main.Show()
        Return main
    End Function

    ' Clicks the button and returns the text of each MsgBox it shows, closing each.
    Function Press(ByVal button As Button) As List(Of String)
        Dim shown As New List(Of String)
        ' A click that shows a MsgBox blocks in its modal loop; this timer still ticks there every
        ' 50 ms, reads each MessageBoxForm's private msgbox_text field and closes the box, letting
        ' the click return. With no box shown, the list stays empty.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                       shown.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                                       box.Close()
                                   Next
                               End Sub
        timer.Start()
        Try
            button.PerformClick()
        Finally
            ' Stopping in Finally keeps a thrown click from leaving the timer running into later
            ' tests.
            timer.Stop()
        End Try
        Return shown
    End Function

    ' Adds each URL through the dialog that Form1's Button2 opens; returns the messages shown.
    Function AddUrls(ByVal main As stat_submitter.Form1, ByVal ParamArray urls As String()) As List(Of String)
        ' Button2 opens Form3; each URL is typed into that same instance and submitted, and the
        ' messages from all URLs are joined in order.
        main.Button2.PerformClick()
        Dim shown As New List(Of String)
        For Each url In urls
            forms.Form3.TextBox1.Text = url
            shown.AddRange(Press(forms.Form3.Button1))
        Next
        Return shown
    End Function

    Function StoredLinks() As String
        Return GetSetting("Stat_Submitter", "AddedLink", "Submission", "")
    End Function

    <Fact>
    Public Sub MainWindowShowsDeleteOnlyWithStoredLinksAndOpensEachDialog()
        ' With no stored link the new main window hides Button4; after one link is saved, the next
        ' main window shows it.
        Assert.False(StartMain().Button4.Visible)
        SaveSetting("Stat_Submitter", "AddedLink", "Submission", "http://a.example/##DOMAIN##")
        Dim main = StartMain()
        Assert.True(main.Button4.Visible)
        Dim titles As New List(Of String)
        For Each button In {main.Button1, main.Button2, main.Button4}
            button.PerformClick()
            Dim dialog = Application.OpenForms.Cast(Of Form).Last()
            titles.Add(dialog.Text)
            ' While a dialog is open the main window is disabled, and closing the dialog enables
            ' it again.
            Assert.False(main.Enabled)
            dialog.Close()
            Assert.True(main.Enabled)
        Next
        Assert.Equal({"Register Backlink Generator", "Add Submission Url", "Delete Added Submission Url"}, titles)
    End Sub

    <Fact>
    Public Sub RegisterSavesTheUserAndShowsItReadOnlyOnTheNextOpen()
        Dim main = StartMain()
        main.Button1.PerformClick()
        forms.Form2.TextBox1.Text = "Ann"
        forms.Form2.TextBox2.Text = "ann@example.com"
        Assert.Equal({"Registered Successfully! Please close and open this application"}, Press(forms.Form2.Button1))
        Assert.Equal("Ann", GetSetting("Stat_Submitter", "UserName", "User", ""))
        Assert.Equal("ann@example.com", GetSetting("Stat_Submitter", "UserEmail", "Email", ""))
        Assert.Equal("Registered", GetSetting("Stat_Submitter", "Registration", "Registered", ""))
        forms.Form2.Close()
        main.Button1.PerformClick()
        ' Once registered, reopening Form2 shows the saved email with the field and the button
        ' disabled.
        Assert.Equal("ann@example.com", forms.Form2.TextBox2.Text)
        Assert.False(forms.Form2.TextBox2.Enabled)
        Assert.False(forms.Form2.Button1.Enabled)
    End Sub

    <Fact>
    Public Sub RegisterRefusesABadOrTakenAddressAndSavesNothing()
        StartMain().Button1.PerformClick()
        forms.Form2.TextBox2.Text = "bob.example.com"
        Assert.Equal({"Please enter a valid email"}, Press(forms.Form2.Button1))
        Assert.Equal("", GetSetting("Stat_Submitter", "UserEmail", "Email", ""))
        forms.Form2.TextBox2.Text = "bob@example.com"
        Press(forms.Form2.Button1)
        DeleteSetting("Stat_Submitter")
        Assert.Equal({"Registration fail! Use other email"}, Press(forms.Form2.Button1))
        Assert.Equal("", GetSetting("Stat_Submitter", "UserEmail", "Email", ""))
        Assert.Equal("", GetSetting("Stat_Submitter", "Registration", "Registered", ""))
    End Sub

    <Fact>
    Public Sub AddStoresEachGoodUrlAndShowsDelete()
        Dim main = StartMain()
        Assert.Equal({"Link Added", "Link Added"}, AddUrls(main, "http://a.example/##DOMAIN##", "http://b.example/##DOMAIN##"))
        Assert.Equal("http://a.example/##DOMAIN##;http://b.example/##DOMAIN##", StoredLinks())
        Assert.True(main.Button4.Visible)
    End Sub

    <Fact>
    Public Sub AddRefusesTheDefaultAndUrlsWithoutThePlaceholder()
        ' The example URL itself is refused, and the placeholder check is case-sensitive, so
        ' "##domain##" fails.
        Assert.Equal({"Enter a proper url! Example: http://www.aboutus.org/##DOMAIN##", "Please put in ##DOMAIN## in the field"},
                     AddUrls(StartMain(), "http://example.com/##DOMAIN##", "http://a.example/##domain##"))
        Assert.Equal("", StoredLinks())
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedLinkFromTheListAndTheSetting()
        Dim main = StartMain()
        ' A "+" reaches the service as it was added, so the link can be deleted.
        AddUrls(main, "http://c.example/a+b/##DOMAIN##", "http://d.example/##DOMAIN##")
        forms.Form3.Close()
        main.Button4.PerformClick()
        Assert.Equal({"http://c.example/a+b/##DOMAIN##", "http://d.example/##DOMAIN##"}, forms.Form4.ListBox1.Items.Cast(Of String))
        ' With no item selected, Delete shows no message and removes nothing.
        Assert.Empty(Press(forms.Form4.Button1))
        Assert.Equal(2, forms.Form4.ListBox1.Items.Count)
        forms.Form4.ListBox1.SelectedIndex = 0
        Assert.Contains("Deleted", Press(forms.Form4.Button1))
        Assert.Equal({"http://d.example/##DOMAIN##"}, forms.Form4.ListBox1.Items.Cast(Of String))
        Assert.Equal("http://d.example/##DOMAIN##", StoredLinks())
    End Sub

    <Fact>
    Public Sub PingSiteIsTrueOnlyWhenTheSiteAnswers200()
        Assert.True(New stat_submitter.Form2().PingSite("www.send2list.com"))
        ' An unknown host's root gets a 404 from the services, so PingSite returns False.
        Assert.False(New stat_submitter.Form2().PingSite("www.unknown.example"))
    End Sub

    <Fact>
    Public Sub UnreachableServiceGivesConnectionErrorAndStoresNothing()
        ' Requests through port 1 on loopback get no reply, so every request fails; Finally
        ' restores the proxy for later tests.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:1")
        Try
            Assert.Equal({"Connection Error"}, AddUrls(StartMain(), "http://e.example/##DOMAIN##"))
            Assert.Equal("", StoredLinks())
            Assert.False(New stat_submitter.Form2().PingSite("www.send2list.com"))
        Finally
            WebRequest.DefaultWebProxy = New WebProxy(ServicesUrl)
        End Try
    End Sub

    <Fact>
    Public Sub ServiceFailingAfterTheCheckGivesConnectionErrorAndStoresNothing()
        SaveSetting("Stat_Submitter", "AddedLink", "Submission", "http://f.example/##DOMAIN##")
        Dim main = StartMain()
        ' Root pings still succeed while each post fails, so the error comes after the site check.
        WebRequest.DefaultWebProxy = New RootsOnlyProxy
        Try
            main.Button1.PerformClick()
            forms.Form2.TextBox2.Text = "cy@example.com"
            Assert.Equal({"Connection Error"}, Press(forms.Form2.Button1))
            Assert.Equal("", GetSetting("Stat_Submitter", "UserEmail", "Email", ""))
            forms.Form2.Close()
            Assert.Equal({"Connection Error"}, AddUrls(main, "http://g.example/##DOMAIN##"))
            forms.Form3.Close()
            main.Button4.PerformClick()
            forms.Form4.ListBox1.SelectedIndex = 0
            ' Register, add and delete each report "Connection Error", and the stored link and the
            ' list stay as they were.
            Assert.Equal({"Connection Error"}, Press(forms.Form4.Button1))
            Assert.Equal(1, forms.Form4.ListBox1.Items.Count)
            Assert.Equal("http://f.example/##DOMAIN##", StoredLinks())
        Finally
            WebRequest.DefaultWebProxy = New WebProxy(ServicesUrl)
        End Try
    End Sub

    ' Sends requests for a site's root to the replacement and the rest to a closed port, so the
    ' check before each post passes and the post fails.
    Class RootsOnlyProxy
        Implements IWebProxy
        Public Property Credentials As ICredentials Implements IWebProxy.Credentials
        Public Function GetProxy(ByVal destination As Uri) As Uri Implements IWebProxy.GetProxy
            ' A path of "/" is a site root, the only request sent to the running services.
            Return New Uri(If(destination.AbsolutePath = "/", ServicesUrl, "http://127.0.0.1:1"))
        End Function
        Public Function IsBypassed(ByVal host As Uri) As Boolean Implements IWebProxy.IsBypassed
            Return False
        End Function
    End Class
End Class
