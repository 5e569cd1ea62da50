''' <summary>
''' Tests of the record of visited pages. strhistory holds title and address pairs,
''' Settings.browsinghistory stores them with each field followed by Separator, and the History menu
''' and the history window list them newest first. Settings.Reload drops unsaved values and reads
''' the stored ones, so the asserts after it check what was saved.
''' </summary>
Public Class HistoryTests
    Inherits BrowserTest

    Private Const Separator As String = "|NNYeOoO9OJY|"

    <Fact>
    Public Sub CompletedPagesAreRecordedSavedAndReadBackAfterARestart()
        Dim home As String = Page("home", "Home"), one As String = Page("one", "One")
        Dim window As Form1 = Start(home)
        TypeAddress(one)
        ' about:blank, the back step and the refresh must all add nothing, which leaves only Home
        ' and One.
        TypeAddress("about:blank")
        window.btnBack.PerformClick()
        WaitWhileBusy()
        window.btnRefresh.PerformClick()
        WaitWhileBusy()

        Dim pairs As String() = {"Home", home, "One", one}
        Assert.Equal(pairs, window.strhistory.Cast(Of String))
        Settings.Reload()
        ' Each field is followed by the separator, the last one included.
        Assert.Equal(String.Join("", pairs.Select(Function(field) field & Separator)), Settings.browsinghistory)

        window.Close()
        ' The saved text is read before Start resets the settings to their defaults. Take(4) skips
        ' what the restart records after the restored pairs.
        Assert.Equal(pairs, Start(home, Settings.browsinghistory).strhistory.Cast(Of String).Take(4))
    End Sub

    <Fact>
    Public Sub HistoryMenuListsTheNewestTenAndOpensOne()
        Dim window As Form1 = Start(Page("home", "Home"))
        window.mnuHistory.ShowDropDown()
        ' The first two drop-down items are not pages; right after Start, only Home is listed.
        Assert.Equal({"Home"}, window.mnuHistory.DropDownItems.Cast(Of ToolStripItem).Skip(2).Select(Function(item) item.Text))
        window.mnuHistory.HideDropDown()
        Dim pages As New List(Of String)
        For i As Integer = 1 To 12
            pages.Add(Page("page" & i, "Page " & i))
            TypeAddress(pages.Last)
        Next

        window.mnuHistory.ShowDropDown()
        Dim listed As ToolStripItem() = window.mnuHistory.DropDownItems.Cast(Of ToolStripItem).Skip(2).ToArray
        ' Thirteen pages are recorded with home, and the newest ten run from Page 12 down to Page
        ' 3.
        Assert.Equal(Enumerable.Range(3, 10).Reverse.Select(Function(i) "Page " & i), listed.Select(Function(item) item.Text))
        ' The last listed item is Page 3, whose address is pages(2) because the list starts at
        ' Page 1.
        listed(9).PerformClick()
        WaitWhileBusy()
        Assert.Equal(pages(2), Browser.Url.AbsoluteUri)
    End Sub

    <Fact>
    Public Sub HistoryWindowListsFollowsAndOpensPagesAndClearPrivateDataEmptiesIt()
        Dim home As String = Page("home", "Home"), one As String = Page("one", "One"), two As String = Page("two", "Two")
        Dim window As Form1 = Start(home)
        TypeAddress(one)
        window.mnuShowAllHistory.PerformClick()
        Dim list As history = Web_Browser.My.MyProject.Forms.history
        Assert.Equal({"One", "Home"}, list.dtagrdHistory.Rows.Cast(Of DataGridViewRow).Select(Function(row) row.Cells(0).Value))

        list.dtagrdHistory.ClearSelection()
        Assert.Equal("2 items", list.lblNumberofItems.Text)
        list.dtagrdHistory.Rows(1).Selected = True
        Assert.Equal("Home", list.txtTitle.Text)
        Assert.Equal(home, list.txtURL.Text)
        ' Calls the grid's protected OnDoubleClick, as a double click on the selected row would.
        list.GetType.GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(list.dtagrdHistory, {EventArgs.Empty})
        WaitWhileBusy()
        Assert.Equal(home, Browser.Url.AbsoluteUri)

        TypeAddress(two)
        ' Four rows: Two, Home reopened from the list, One and Home.
        Assert.Equal(4, list.dtagrdHistory.Rows.Count)
        Assert.Equal("Two", list.dtagrdHistory.Rows(0).Cells(0).Value)

        ' Turns off confirmation, so no dialog blocks the test.
        Settings.askbeforeclearprivatedata = False
        window.mnuClearPrivateData.PerformClick()
        Assert.Empty(window.strhistory)
        ' Appending an empty string makes Nothing and an empty value compare equal.
        Assert.Equal("", Settings.browsinghistory & "")
        Assert.Equal(0, list.dtagrdHistory.Rows.Count)
        Assert.Equal("No items to display", list.lblNumberofItems.Text)
    End Sub

    <Fact>
    Public Sub ClearPrivateDataOnCloseEmptiesTheSavedHistory()
        For Each closing As Action In New Action() {Sub() Window.Close(), Sub() Window.mnuExit.PerformClick()}
            Dim window As Form1 = Start(Page("home", "Home"))
            Settings.cleardataonclose = True
            closing()
            Assert.True(window.IsDisposed)
            ' Runs the application's shutdown step, as ending the program would, before the stored
            ' settings are read back.
            GetType(ApplicationServices.WindowsFormsApplicationBase).GetMethod("OnShutdown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Web_Browser.My.MyProject.Application, Nothing)
            Settings.Reload()
            Assert.Equal("", Settings.browsinghistory & "")
        Next
    End Sub
End Class
