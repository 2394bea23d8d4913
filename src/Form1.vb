' Runs a tabbed web browser in which each tab page holds one docked WebBrowser as its first
' control, and the toolbar buttons, menu items and timer act on the browser found in the selected
' tab. Each new browser gets the progress and completion handlers, which update the progress bar,
' the tab caption and the address box. The counter i follows tab additions and removals, so it
' also serves as the index of the next tab added.
Imports System
Imports System.Windows.Forms


Public Class Form1
    ''' <summary>
    ''' Goes up by one for each tab added here and down by one for each tab removed; AddTab uses it
    ''' as the index of the page it has just appended.
    ''' </summary>
    Dim i As Integer = 0
    Private Sub Loading(sender As Object, e As WebBrowserProgressChangedEventArgs)
        ' Maximum is set before Value so the new value is checked against the current range.
        ' Values outside that range are skipped, because assigning them to Value would throw.
        ToolStripProgressBar1.Maximum = e.MaximumProgress
        If e.CurrentProgress >= 0 AndAlso e.CurrentProgress <= e.MaximumProgress Then
            ToolStripProgressBar1.Value = e.CurrentProgress
        End If
    End Sub
    Private Sub Done(sender As Object, e As WebBrowserDocumentCompletedEventArgs)

        Dim browser As WebBrowser
        browser = sender
        ' Parent is the hosting TabPage, so its caption becomes the page title. The address box is
        ' updated only for the visible tab, so a background tab that finishes loading leaves the
        ' shown address alone.
        browser.Parent.Text = browser.DocumentTitle
        If browser.Parent Is TabControl1.SelectedTab Then ComboBox1.Text = browser.Url.ToString
    End Sub

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Dim NewBrowser As New WebBrowser
        TabControl1.TabPages.Add("New Page")
        NewBrowser.Name = "Web Browser"
        NewBrowser.Dock = DockStyle.Fill
        TabControl1.SelectedTab.Controls.Add(NewBrowser)
        AddHandler NewBrowser.ProgressChanged, AddressOf Loading
        AddHandler NewBrowser.DocumentCompleted, AddressOf Done
        i += 1
        Dim browser As WebBrowser
        ' The browser is fetched back as the first control of the selected tab, which is the same
        ' lookup the button handlers use.
        browser = TabControl1.SelectedTab.Controls.Item(0)
        browser.GoHome()
    End Sub

    Private Sub AddTabToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddTabToolStripMenuItem.Click
        Dim NewBrowser As New WebBrowser()
        TabControl1.TabPages.Add("New Page")
        ' At this point i still holds the count from before the add, which is the zero-based index
        ' of the new page. For example, with two tabs, i is 2 and the third page has index 2.
        TabControl1.SelectTab(i)
        NewBrowser.Name = "Web Browser"
        NewBrowser.Dock = DockStyle.Fill
        TabControl1.SelectedTab.Controls.Add(NewBrowser)
        AddHandler NewBrowser.ProgressChanged, AddressOf Loading
        AddHandler NewBrowser.DocumentCompleted, AddressOf Done
        i += 1
        Dim browser As WebBrowser
        browser = TabControl1.SelectedTab.Controls.Item(0)
        browser.GoHome()
    End Sub

    Private Sub RemoveTabToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RemoveTabToolStripMenuItem.Click
        ' At least one tab is kept, and the selected-tab lookups elsewhere rely on that.
        If TabControl1.TabPages.Count = 1 Then Return
        Dim page As TabPage = TabControl1.SelectedTab
        TabControl1.TabPages.RemoveAt(TabControl1.SelectedIndex)
        ' Removing the page from the collection does not dispose it, so it is disposed here along
        ' with its child browser.
        page.Dispose()
        TabControl1.SelectTab(TabControl1.TabPages.Count - 1)
        i -= 1
    End Sub

    Private Sub WebsitePropertiesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles WebsitePropertiesToolStripMenuItem.Click
        Dim browser As WebBrowser
        browser = TabControl1.SelectedTab.Controls.Item(0)
        browser.ShowPropertiesDialog()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim browser As WebBrowser
        browser = TabControl1.SelectedTab.Controls.Item(0)
        browser.GoBack()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim browser As WebBrowser
        browser = TabControl1.SelectedTab.Controls.Item(0)
        browser.GoForward()
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim browser As WebBrowser
        browser = TabControl1.SelectedTab.Controls.Item(0)
        browser.Refresh()
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim browser As WebBrowser
        browser = TabControl1.SelectedTab.Controls.Item(0)
        browser.Stop()
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Dim browser As WebBrowser
        browser = TabControl1.SelectedTab.Controls.Item(0)
        browser.GoHome()
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        Dim browser As WebBrowser
        browser = TabControl1.SelectedTab.Controls.Item(0)
        ' Navigates to whatever is typed in the address box; Done writes the loaded URL back into
        ' it.
        browser.Navigate(ComboBox1.Text)
    End Sub

    ''' <summary>
    ''' The selected browser's status text is read on each tick, so the status bar follows whichever
    ''' tab is shown.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Dim browser As WebBrowser
        browser = TabControl1.SelectedTab.Controls.Item(0)
        ToolStripStatusLabel1.Text = browser.StatusText

    End Sub
End Class
