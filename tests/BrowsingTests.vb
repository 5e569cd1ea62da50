''' <summary>
''' End-to-end tests that drive the browser's main window through the Harness. Each test writes
''' pages to a temporary folder, opens the window on a home page with Start, and acts through
''' buttons, menus and the address box. It then pumps the message loop until the selected tab's
''' browser is idle, because loads finish later on the UI thread. Assertions read the caption, the
''' tab text, the address box and its list, the button states and the recorded history, strhistory.
''' </summary>
Public Class BrowsingTests
    Inherits BrowserTest

    <Fact>
    Public Sub AddressBoxOpensPagesByEnterAndGoAndListsThemNewestFirst()
        ' The untitled page has no title element, so its document title is empty. The test expects
        ' the caption to be the bare program name and the tab to be labelled with the address.
        Dim home As String = Page("home", "Home"), one As String = Page("one", "One"), untitled As String = Page("untitled")
        Dim window As Form1 = Start(home)

        TypeAddress(one)
        Assert.Equal("One - Waterwolf", window.Text)
        Assert.Equal("One", window.tbTabs.SelectedTab.Text)
        Assert.Equal(one, window.cmbURL.Text)

        window.cmbURL.Text = untitled
        window.btnGo.PerformClick()
        WaitWhileBusy()
        Assert.Equal("Waterwolf", window.Text)
        Assert.Equal(untitled, window.tbTabs.SelectedTab.Text)
        Assert.Equal(untitled, window.cmbURL.Text)
        Assert.Equal({untitled, one, home}, window.cmbURL.Items.Cast(Of String))

        TypeAddress(one)
        ' Opening an address that is already listed moves it to the front instead of adding it
        ' twice, so the list keeps three entries.
        Assert.Equal({one, untitled, home}, window.cmbURL.Items.Cast(Of String))
        Assert.True(window.btnGo.Enabled)

        ' An empty box disables Go. Enter on an empty box starts no load, so TypeAddress returns
        ' at once and the browser stays on one.
        window.cmbURL.Text = ""
        Assert.False(window.btnGo.Enabled)
        TypeAddress("")
        Assert.Equal(one, Browser.Url.AbsoluteUri)
    End Sub

    <Fact>
    Public Sub BackAndForwardFollowTheTabsHistoryWithoutRecordingIt()
        Dim home As String = Page("home", "Home"), one As String = Page("one", "One")
        Dim window As Form1 = Start(home)
        TypeAddress(one)
        ' Taken after both pages are recorded; going back and forward must leave this count
        ' unchanged.
        Dim recorded As Integer = window.strhistory.Count
        ' The tab's session history holds two pages and shows the second, so back is possible and
        ' forward is not.
        Assert.True(window.btnBack.Enabled)
        Assert.False(window.btnForward.Enabled)

        window.btnBack.PerformClick()
        WaitWhileBusy()
        Assert.Equal(home, window.cmbURL.Text)
        Assert.Equal("Home - Waterwolf", window.Text)
        Assert.False(window.btnBack.Enabled)
        Assert.True(window.btnForward.Enabled)

        window.btnForward.PerformClick()
        WaitWhileBusy()
        Assert.Equal(one, window.cmbURL.Text)
        Assert.True(window.btnBack.Enabled)
        Assert.False(window.btnForward.Enabled)
        Assert.Equal(recorded, window.strhistory.Count)
    End Sub

    <Fact>
    Public Sub RefreshLoadsThePageAgainAndStopEndsALoad()
        Dim home As String = Page("home", "Home"), one As String = Page("one", "One")
        Dim window As Form1 = Start(home)
        Dim recorded As Integer = window.strhistory.Count

        ' Rewrites the home file with a new title, so only a real reload can change the caption.
        Page("home", "Home changed")
        window.btnRefresh.PerformClick()
        ' Asserted before pumping: a load marks the browser busy at once, while its completion
        ' arrives only through the message loop.
        Assert.True(window.btnStop.Enabled)
        WaitWhileBusy()
        Assert.Equal("Home changed - Waterwolf", window.Text)
        Assert.Equal(recorded, window.strhistory.Count)
        Assert.False(window.btnStop.Enabled)

        window.cmbURL.Text = one
        window.btnGo.PerformClick()
        Assert.True(window.btnStop.Enabled)
        Assert.Equal("Loading " & one, window.lblStatus.Text)
        Assert.True(window.PgsPageLoad.Visible)
        window.btnStop.PerformClick()
        ' Stop made the load out of date, so a completion arriving during this half second is
        ' dropped and the address stays at home.
        Pump(500)
        Assert.Equal("Stopped", window.lblStatus.Text)
        Assert.Equal(home, Browser.Url.AbsoluteUri)
    End Sub

    <Fact>
    Public Sub TabsOpenCloseAndBringBackTheirPage()
        Dim home As String = Page("home", "Home"), one As String = Page("one", "One")
        Dim window As Form1 = Start(home)

        window.btnAddTab.PerformClick()
        WaitWhileBusy()
        Assert.Equal(2, window.tbTabs.TabCount)
        Assert.Equal(1, window.tbTabs.SelectedIndex)
        Assert.Equal("New Tab - Waterwolf", window.Text)
        Assert.Equal("", window.cmbURL.Text)
        Assert.True(window.btnDeleteTab.Enabled)
        Assert.True(window.mnuCloseTab.Enabled)
        TypeAddress(one)

        window.mnuNewTab.PerformClick()
        WaitWhileBusy()
        window.tbTabs.SelectedIndex = 0
        Assert.Equal(home, window.cmbURL.Text)
        Assert.Equal("Home - Waterwolf", window.Text)

        Dim recorded As Integer = window.strhistory.Count
        ' Closes the selected first tab of three; the selection moves to the tab showing one.
        window.btnDeleteTab.PerformClick()
        Assert.Equal(2, window.tbTabs.TabCount)
        Assert.Equal(one, window.cmbURL.Text)
        Assert.Equal("One - Waterwolf", window.Text)

        window.tbTabs.SelectedIndex = 1
        window.mnuCloseTab.PerformClick()
        Assert.Equal(1, window.tbTabs.TabCount)
        Assert.Equal(one, window.cmbURL.Text)
        Assert.False(window.btnDeleteTab.Enabled)
        Assert.False(window.mnuCloseTab.Enabled)
        ' Waits for anything late from the closed tabs; closing must record nothing.
        Pump(500)
        Assert.Equal(recorded, window.strhistory.Count)

        ' A page that completes in a tab left for a new one is recorded, and captions only its own tab.
        Dim two As String = Page("two", "Two")
        window.cmbURL.Text = two
        window.btnGo.PerformClick()
        ' The tab is added before the load of two completes, so that load finishes in a tab that
        ' is no longer selected.
        window.btnAddTab.PerformClick()
        Dim first As GeckoWebBrowser = DirectCast(window.tbTabs.TabPages(0).Controls(0), GeckoWebBrowser)
        WaitFor(Function() Not first.IsBusy AndAlso Not Browser.IsBusy)
        ' strhistory is a flat list holding a title and then an address for each recorded page.
        Assert.Equal({"Two", two}, window.strhistory.Cast(Of String).Skip(recorded))
        Assert.Equal("Two", window.tbTabs.TabPages(0).Text)
        Assert.Equal("New Tab - Waterwolf", window.Text)
    End Sub

    <Fact>
    Public Sub StatusBarShowsDoneAndThePlaceholderFavicon()
        Dim window As Form1 = Start(Page("home", "Home"))
        Application.DoEvents()
        Assert.Equal("Done", window.lblStatus.Text)
        Assert.False(window.PgsPageLoad.Visible)
        Assert.Null(window.lblSecurityState.Text)
        Assert.Same(GetType(Form1).GetField("picNoFavicon", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(window), window.picFavicon.Image)

        ' The engine gives -1 as maximum while the size is unknown, and may count past the maximum.
        Dim progressChanged As EventHandler(Of GeckoProgressEventArgs) = GetType(GeckoWebBrowser).GetField("ProgressChangedEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Browser)
        progressChanged(Browser, New GeckoProgressEventArgs(500, -1))
        Assert.Equal(500, window.PgsPageLoad.Value)
        ' ProgressBar.Value throws outside Minimum to Maximum, so showing 900 needs the bar's
        ' maximum raised past the 800 reported.
        progressChanged(Browser, New GeckoProgressEventArgs(900, 800))
        Assert.Equal(900, window.PgsPageLoad.Value)
    End Sub
End Class
