''' <summary>
''' Starts the window with a home page and a saved history string. It then checks that one tab shows
''' the home page with Back disabled, and that strhistory lists the saved entry followed by the new
''' visit.
''' </summary>
Public Class StartTests
    Inherits BrowserTest

    <Fact>
    Public Sub StartOpensTheHomePageAfterTheInitPageAndReadsBackTheSavedHistory()
        Dim home As String = Page("home", "Home")
        Dim window As Form1 = Start(home, "Earlier|NNYeOoO9OJY|file:///earlier.html|NNYeOoO9OJY|")

        Assert.Equal(1, window.tbTabs.TabCount)
        Assert.Equal("Home - Waterwolf", window.Text)
        Assert.Equal(home, window.cmbURL.Text)
        Assert.False(window.btnBack.Enabled)
        Assert.Equal(1, Browser.History.Count)
        Assert.Equal({"Earlier", "file:///earlier.html", "Home", home}, window.strhistory.Cast(Of String))
    End Sub
End Class
