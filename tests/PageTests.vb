''' <summary>
''' Drives the browser window through pages built for each test to check pop-up handling, the Edit
''' menu and the View menu. Each test builds local pages with Page, opens the window with Start and
''' then works its controls or menus. It then checks the tabs, the window title, the clipboard or
''' the text of the newest open form.
''' </summary>
Public Class PageTests
    Inherits BrowserTest

    <Fact>
    Public Sub PopUpsOpenInANewTabUnlessBlocked()
        Dim popup As String = Page("popup", "Popup")
        Dim opener As String = Page("opener", "Opener", "<script>window.open('popup.html')</script>")
        Dim window As Form1 = Start(Page("home", "Home"))

        TypeAddress(opener)
        ' Opening the page runs window.open, so wait until the second tab exists and loading has
        ' finished before checking which tab is selected.
        WaitFor(Function() window.tbTabs.TabCount = 2 AndAlso Not Browser.IsBusy)
        Assert.Equal(1, window.tbTabs.SelectedIndex)
        Assert.Equal(popup, Browser.Url.AbsoluteUri)
        Assert.Equal("Popup - Waterwolf", window.Text)

        ' With pop-ups blocked and no prompt, loading the opener again must leave the tab count at
        ' two instead of adding a third.
        Settings.blockpopups = True
        Settings.promptpopup = False
        TypeAddress(opener)
        Assert.Equal(2, window.tbTabs.TabCount)
    End Sub

    <Fact>
    Public Sub EditMenuFollowsThePageAndSelectAllPicksTheFocusedBox()
        Dim window As Form1 = Start(Page("home", "Home", "Page text"))
        window.cmbURL.Focus()
        WaitFor(Function() window.cmbURL.Focused)
        window.mnuSelectAll.PerformClick()
        Assert.Equal(window.cmbURL.Text.Length, window.cmbURL.SelectionLength)
        window.mnuEdit.ShowDropDown()
        ' While focus is in the address box, Copy, Cut and Undo are expected to stay disabled even
        ' with its text selected.
        Assert.False(window.mnuCopy.Enabled)
        Assert.False(window.mnuCut.Enabled)
        Assert.False(window.mnuUndo.Enabled)
        window.mnuEdit.HideDropDown()

        Browser.Focus()
        window.mnuSelectAll.PerformClick()
        window.mnuEdit.ShowDropDown()
        Assert.True(window.mnuCopy.Enabled)
        Assert.True(window.mnuCut.Enabled)
        ' Select All on the page selected its whole body text, so copying should put exactly "Page
        ' text" on the clipboard.
        window.mnuCopy.PerformClick()
        Assert.Equal("Page text", Clipboard.GetText())

        ' After the cut nothing is selected, so Copy is expected off while Undo and Paste turn on.
        window.mnuCut.PerformClick()
        window.mnuEdit.ShowDropDown()
        Assert.True(window.mnuUndo.Enabled)
        Assert.True(window.mnuPaste.Enabled)
        Assert.False(window.mnuCopy.Enabled)
    End Sub

    <Fact>
    Public Sub ViewMenuShowsThePagesSourceAndProperties()
        Dim home As String = Page("home", "Home", "Body text")
        Dim window As Form1 = Start(home)

        window.mnuPageSource.PerformClick()
        ' Each View item opens a form, which is taken as the last entry in OpenForms, and that
        ' form's first control holds the text to check.
        Assert.Contains("<title>Home</title></head><body>Body text</body>", Application.OpenForms(Application.OpenForms.Count - 1).Controls(0).Text)
        window.mnuPageProperties.PerformClick()
        Dim properties As String = Application.OpenForms(Application.OpenForms.Count - 1).Controls(0).Text
        Assert.Contains("Home", properties)
        Assert.Contains(home, properties)
    End Sub
End Class
