<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The browser's jobs, run through Form1 on the stand-in page engine (stubs/), on pages that
''' the tests write to a temporary folder.
''' </summary>
Public Class BrowserTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test writes its pages into its own
    ''' randomly named temporary folder, which Dispose deletes.
    ''' </summary>
    Private ReadOnly Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
    Private ReadOnly Window As ValteRen.Form1

    Public Sub New()
        ' Set before Form1 is created, because Mono's WebBrowser picks its engine from this
        ' variable when the control is made.
        Environment.SetEnvironmentVariable("MONO_BROWSER_ENGINE", "webkit")
        Window = New ValteRen.Form1
        Window.Show()
        ' Pages load asynchronously, so the window is usable only once the first tab shows the
        ' start page's "Home" title.
        WaitFor(Function() Window.TabControl1.SelectedTab.Text = "Home")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the window first lets the browser control shut its engine down before the
        ' folder is deleted.
        Window.Dispose()
        IO.Directory.Delete(Folder, True)
    End Sub

    Private Function Page(name As String, title As String) As String
        Dim file = IO.Path.Combine(Folder, name)
        ' Writing the same name again replaces the file, which the refresh tests use; the engine
        ' reads the title back out of the title element.
        IO.File.WriteAllText(file, "<html><head><title>" & title & "</title></head><body>" & name & "</body></html>")
        Return New Uri(file).AbsoluteUri
    End Function

    ''' <summary>
    ''' Loads finish through the WebClient's events, which arrive on this thread's message queue, so
    ''' the loop pumps it with DoEvents until the condition holds; after 10 seconds it fails and
    ''' reports the status label's text.
    ''' </summary>
    Private Sub WaitFor(condition As Func(Of Boolean))
        Dim clock = Diagnostics.Stopwatch.StartNew()
        Do Until condition()
            Assert.True(clock.ElapsedMilliseconds < 10000, "timed out: " & Window.ToolStripStatusLabel1.Text)
            Application.DoEvents()
        Loop
    End Sub

    Private Sub Visit(address As String)
        Window.ComboBox1.Text = address
        ' Returns at once; the page loads later, so callers wait for its title.
        Window.Button6.PerformClick()
    End Sub

    Private Function TabTitle() As String
        Return Window.TabControl1.SelectedTab.Text
    End Function

    <Fact>
    Public Sub StartShowsTheHomePage()
        Assert.Equal("Home", TabTitle())
        Assert.EndsWith("/home.html", Window.ComboBox1.Text)
    End Sub

    <Fact>
    Public Sub GoShowsThePageTitleAndAddress()
        Dim address = Page("a.html", "Page A")
        Visit(address)
        WaitFor(Function() TabTitle() = "Page A")
        ' The engine keeps Uri.AbsoluteUri of the address, the same form Page returns, so the
        ' strings match exactly.
        Assert.Equal(address, Window.ComboBox1.Text)
    End Sub

    <Fact>
    Public Sub BackAndForwardMoveThroughHistory()
        Visit(Page("a.html", "Page A"))
        WaitFor(Function() TabTitle() = "Page A")
        Visit(Page("b.html", "Page B"))
        WaitFor(Function() TabTitle() = "Page B")
        Window.Button1.PerformClick()
        WaitFor(Function() TabTitle() = "Page A")
        Window.Button2.PerformClick()
        WaitFor(Function() TabTitle() = "Page B")
    End Sub

    <Fact>
    Public Sub RefreshShowsTheChangedPage()
        Visit(Page("a.html", "Old"))
        WaitFor(Function() TabTitle() = "Old")
        Page("a.html", "New")
        ' Reloading fetches the current history entry again, so the rewritten file's new title
        ' appears.
        Window.Button3.PerformClick()
        WaitFor(Function() TabTitle() = "New")
    End Sub

    <Fact>
    Public Sub HomeGoesBackToTheHomePage()
        Visit(Page("a.html", "Page A"))
        WaitFor(Function() TabTitle() = "Page A")
        Window.Button5.PerformClick()
        WaitFor(Function() TabTitle() = "Home")
    End Sub

    <Fact>
    Public Sub StopCancelsALoadThatNeverEnds()
        ' Port 0 lets the system pick a free port; the listener never accepts or answers, so the
        ' download never completes.
        Dim silent As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        silent.Start()
        Try
            Visit("http://127.0.0.1:" & CType(silent.LocalEndpoint, Net.IPEndPoint).Port & "/")
            WaitFor(Function() Window.ToolStripStatusLabel1.Text.StartsWith("Loading"))
            Window.Button4.PerformClick()
            WaitFor(Function() Window.ToolStripStatusLabel1.Text = "Stopped")
            ' The pause and pump give any late completion a chance to run; the engine ignores
            ' events from a cancelled client, so the title and status must stay as they are.
            Threading.Thread.Sleep(300)
            Application.DoEvents()
            Assert.Equal("Home", TabTitle())
            Assert.Equal("Stopped", Window.ToolStripStatusLabel1.Text)
        Finally
            silent.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub RemovedTabStopsLoadingItsPage()
        Window.AddTabToolStripMenuItem.PerformClick()
        WaitFor(Function() TabTitle() = "Home")
        Visit(Page("a.html", "Page A"))
        Window.RemoveTabToolStripMenuItem.PerformClick()
        ' Zeroed after removal so that any progress still arriving from the removed tab's load
        ' would show in the bar.
        Window.ToolStripProgressBar1.Value = 0
        Threading.Thread.Sleep(300)
        Application.DoEvents()
        Assert.Equal(0, Window.ToolStripProgressBar1.Value)
    End Sub

    <Fact>
    Public Sub LoadFillsTheProgressBarAndShowsTheStatus()
        WaitFor(Function() Window.ToolStripStatusLabel1.Text = "Done")
        ' The engine reports the total as the larger of received and expected bytes, so the last
        ' report fills the bar even when the size is unknown.
        Assert.True(Window.ToolStripProgressBar1.Value > 0)
        Assert.Equal(Window.ToolStripProgressBar1.Maximum, Window.ToolStripProgressBar1.Value)
    End Sub

    <Fact>
    Public Sub EmptyAddressShowsAnErrorAndKeepsTheTitle()
        ' An empty address fails to parse as a Uri, so the engine sets a "Can't load" status and
        ' leaves history and title unchanged.
        Visit("")
        WaitFor(Function() Window.ToolStripStatusLabel1.Text.StartsWith("Can't load"))
        Assert.Equal("Home", TabTitle())
    End Sub

    <Fact>
    Public Sub PageInABackgroundTabLeavesTheAddressBox()
        Visit(Page("a.html", "Old"))
        WaitFor(Function() TabTitle() = "Old")
        Window.AddTabToolStripMenuItem.PerformClick()
        WaitFor(Function() TabTitle() = "Home")
        Dim home = Window.ComboBox1.Text
        Page("a.html", "New")
        Window.TabControl1.SelectedIndex = 0
        Window.Button3.PerformClick()
        Window.TabControl1.SelectedIndex = 1
        ' The reload finishes in the now-hidden first tab; the address box must keep showing the
        ' selected tab's address.
        WaitFor(Function() Window.TabControl1.TabPages(0).Text = "New")
        Assert.Equal(home, Window.ComboBox1.Text)
    End Sub
End Class
