''' <summary>
''' Tests of the options dialog, Form2, opened from the main window's menu. It must show the current
''' settings, save them on OK and keep them unchanged on Cancel. Turning the search box off or on
''' must hide or show it and reflow the toolbar.
''' </summary>
Public Class OptionsTests
    Inherits BrowserTest

    <Fact>
    Public Sub OptionsShowsAndSavesTheSettingsAndCancelSavesNothing()
        Dim window As Form1 = Start(Page("home", "Home"))
        Settings.blockpopups = True
        window.mnuOptions.PerformClick()
        ' Clicking twice must still leave a single options dialog open.
        window.mnuOptions.PerformClick()
        Dim options As Form2 = Web_Browser.My.MyProject.Forms.Form2
        Assert.Equal(1, Application.OpenForms.OfType(Of Form2).Count)
        Assert.Equal(Settings.homepage, options.txtHomepage.Text)
        ' Start reset every setting to its default, so the dialog shows defaults, apart from
        ' blockpopups, which was set just before.
        Assert.Equal("Google", options.cmbSearch.Text)
        Assert.True(options.chkBlockPopups.Checked)
        Assert.True(options.chkPromptOnBlock.Checked)

        options.txtHomepage.Text = "file:///other.html"
        options.cmbSearch.Text = "MSN"
        options.chkOpenNewTab.Checked = True
        options.chkAskBeforeDelete.Checked = False
        options.chkClearOnClose.Checked = True
        options.chkBlockPopups.Checked = False
        options.chkPromptOnBlock.Checked = False
        options.btnOk.PerformClick()
        Settings.Reload()
        Assert.Equal(New Object() {"file:///other.html", "MSN", True, False, True, False, False},
                     New Object() {Settings.homepage, Settings.search, Settings.openinnewtab, Settings.askbeforeclearprivatedata, Settings.cleardataonclose, Settings.blockpopups, Settings.promptpopup})
        Assert.Equal("MSN", window.txtSearch.Text)

        window.mnuOptions.PerformClick()
        ' Read again so the test works on the dialog that is now open, not the one OK closed.
        options = Web_Browser.My.MyProject.Forms.Form2
        options.txtHomepage.Text = "file:///cancelled.html"
        options.btnCancel.PerformClick()
        Settings.Reload()
        Assert.Equal("file:///other.html", Settings.homepage)
    End Sub

    <Fact>
    Public Sub SearchBarOffHidesTheBoxAndWidensTheAddressBoxOnceAndOnRestoresIt()
        Dim window As Form1 = Start(Page("home", "Home"))
        Dim width As Integer = window.cmbURL.Width

        SetSearchBar(False)
        ' Applied twice to show the change does not add up: the address box widens by 118 pixels
        ' only once.
        SetSearchBar(False)
        Assert.False(window.txtSearch.Visible)
        Assert.False(Settings.enablesearch)
        Assert.Equal(width + 118, window.cmbURL.Width)
        Assert.Equal(window.btnAddTab.Left - 37, window.btnGo.Left)

        SetSearchBar(True)
        SetSearchBar(True)
        Assert.True(window.txtSearch.Visible)
        Assert.True(Settings.enablesearch)
        Assert.Equal(width, window.cmbURL.Width)
        ' Go must again sit between the address box and the search box.
        Assert.InRange(window.btnGo.Right, window.cmbURL.Right, window.txtSearch.Left)
    End Sub

    Private Shared Sub SetSearchBar(ByVal enabled As Boolean)
        Window.mnuOptions.PerformClick()
        Web_Browser.My.MyProject.Forms.Form2.chkEnableSearch.Checked = enabled
        Web_Browser.My.MyProject.Forms.Form2.btnOk.PerformClick()
    End Sub
End Class
