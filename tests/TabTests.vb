''' <summary>
''' Checks the window's tab handling: each test gets a fresh Form1, shown in the constructor and
''' disposed afterwards, and drives the add and remove menu items with PerformClick. The tests
''' expect one tab at start, a new tab to be added and selected, removal to take the selected tab
''' and select the remaining one, and the last tab to stay.
''' </summary>
Public Class TabTests
    Implements IDisposable

    Private ReadOnly Window As New ValteRen.Form1

    Public Sub New()
        Window.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Window.Dispose()
    End Sub

    <Fact>
    Public Sub WindowOpensWithOneTab()
        Assert.Equal(1, Window.TabControl1.TabCount)
    End Sub

    <Fact>
    Public Sub AddTabAddsATabAndSelectsIt()
        Window.AddTabToolStripMenuItem.PerformClick()
        Assert.Equal(2, Window.TabControl1.TabCount)
        Assert.Equal(1, Window.TabControl1.SelectedIndex)
    End Sub

    <Fact>
    Public Sub RemoveTabRemovesTheSelectedTab()
        Window.AddTabToolStripMenuItem.PerformClick()
        Dim first = Window.TabControl1.TabPages(0)
        Window.RemoveTabToolStripMenuItem.PerformClick()
        Assert.Equal(1, Window.TabControl1.TabCount)
        Assert.Same(first, Window.TabControl1.SelectedTab)
    End Sub

    <Fact>
    Public Sub RemoveTabKeepsTheLastTab()
        Window.RemoveTabToolStripMenuItem.PerformClick()
        Assert.Equal(1, Window.TabControl1.TabCount)
    End Sub
End Class
