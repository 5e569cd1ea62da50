''' <summary>
''' Checks that the search box sends an escaped query to the chosen engine and can open the results
''' in a new tab. A local proxy records each address the browser requests.
''' </summary>
Public Class SearchTests
    Inherits BrowserTest

    <Fact>
    Public Sub SearchBoxSearchesWithTheChosenEngineAndEscapesTheQuery()
        Using proxy As New Proxy
            Dim window As Form1 = Start(Page("home", "Home"))
            ' Before it has focus, the box shows the engine name in gray as a hint, and focusing
            ' it must clear that text.
            Assert.Equal("Google", window.txtSearch.Text)
            Assert.Equal(SystemColors.GrayText.ToArgb, window.txtSearch.ForeColor.ToArgb)
            window.txtSearch.Focus()
            WaitFor(Function() window.txtSearch.Text = "")

            ' The space becomes %20 and the ampersand %26, so "a b&c" is sent as a%20b%26c.
            Search(window, "a b&c")
            Assert.Contains("http://www.google.com/search?q=a%20b%26c", proxy.Asked)
            Assert.Equal(1, window.tbTabs.TabCount)

            Settings.search = "Yahoo"
            Settings.openinnewtab = True
            Search(window, "a b&c")
            Assert.Contains("http://search.yahoo.com/search?p=a%20b%26c", proxy.Asked)
            Assert.Equal(2, window.tbTabs.TabCount)
            Assert.Equal(1, window.tbTabs.SelectedIndex)
            Assert.Equal("http://search.yahoo.com/search?p=a%20b%26c", window.cmbURL.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Sets the query, presses Enter in the box, then waits until the browser is no longer busy.
    ''' </summary>
    Private Shared Sub Search(ByVal window As Form1, ByVal query As String)
        window.txtSearch.Text = query
        RaiseKeyUp(window.txtSearch, Keys.Enter)
        WaitWhileBusy()
    End Sub
End Class
