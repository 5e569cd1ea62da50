' Runs a tabbed web browser window in which each tab page holds one GeckoWebBrowser subclass, and
' the toolbar, menus, status bar and favicon show whichever tab is selected. Toolbar and menu
' handlers act on the selected tab's browser through Controls(0), while the nested browser class
' pushes page events back into the form's default instance. Startup first loads a local
' login-manager page, and only after it completes do the homepage load and normal address-box
' updates begin. Visited pages are kept as alternating title and URL entries, both in a string
' collection and in one separator-joined setting that is parsed at load and appended on each
' recorded visit.
Imports System.Collections.Specialized
Imports System.ComponentModel
Imports Skybound.Gecko
Imports System.Security.Permissions

Public Class Form1
    ''' <summary>
    ''' blnAddingTab is raised while a tab page exists but has no browser yet, so handlers that read
    ''' Controls(0) skip that window. blnPasswordInitialized and blnHomepageLoaded mark the two
    ''' startup phases that DocumentCompleted steps through.
    ''' </summary>
    Dim blnAddingTab, blnPasswordInitialized, blnHomepageLoaded, blnStartupHistoryBlank As Boolean
    ''' <summary>
    ''' Each flag is set by a Back, Forward or Refresh action and cleared at the end of the next
    ''' DocumentCompleted, so exactly one completed load goes unrecorded in history.
    ''' </summary>
    Dim blnGoingBack, blnGoingForward, blnRefreshingPage As Boolean
    ''' <summary>
    ''' Default favicon built once from an embedded Base64 image. It is shown for new tabs, while a
    ''' page is loading, and whenever the favicon box has no image.
    ''' </summary>
    ReadOnly picNoFavicon As Image = Image.FromStream(New IO.MemoryStream(Convert.FromBase64String("iVBORw0KGgoAAAANSUhEUgAAABAAAAAQCAMAAAAoLQ9TAAAAGXRFWHRTb2Z0d2FyZQBBZG9iZSBJbWFnZVJlYWR5ccllPAAAAIdQTFRF////2tra4OLg8/Pzt7e3vLy8uLi4eXl5hYWFj4+PnJycq6urrKyssLCwsrKytLS0t7e3ubm5u7u7vLy8vr6+v7+/xMTE19fX4N/f4ODg8vDw8/Hx8/Lx8/Ly9PLy9fPz9fT09vT09vX19vb29/b19/b2+Pf2+fj3+vn4+vr5+/v6/Pv7/Pz7ygTEuAAAAAd0Uk5TAF9pefn8/eu5wh8AAABlSURBVBhXhc67CoAwEETRm5AqjYUP/P8/s5ZgShHcsVBi1MIpDzvDBnquZNuBAIOTE8xdkkFAQgiIcZJqgHZbKtgSuLoyZlgfG80bAEFAuzdv4AvIZAIrYOdj7r54b3zgv5KocwAcplPOL4k91wAAAABJRU5ErkJggg==")))
    ''' <summary>
    ''' Holds title, URL, title, URL and so on, oldest first, so even indices are titles and the
    ''' following odd index is that page's URL.
    ''' </summary>
    Public strhistory As New Collections.Specialized.StringCollection()

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Only the persisted setting is emptied here; strhistory is discarded with the form
        ' anyway.
        If My.Settings.cleardataonclose = True Then
            My.Settings.browsinghistory = Nothing
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A blank setting is remembered so that the first homepage load can start history from
        ' empty.
        If My.Settings.browsinghistory = Nothing Or My.Settings.browsinghistory = "" Then
            blnStartupHistoryBlank = True
        Else
            My.Settings.browsinghistory = My.Settings.browsinghistory.Remove(My.Settings.browsinghistory.Length() - 13, 13)
            strhistory.AddRange(Split(My.Settings.browsinghistory, "|NNYeOoO9OJY|"))
            My.Settings.browsinghistory = My.Settings.browsinghistory & "|NNYeOoO9OJY|"
        End If
        Dim Browser As New wbMyWebBrowser
        ' SelectTab below raises SelectedIndexChanged before the browser is added, and that
        ' handler would fail reading Controls(0) without this flag.
        blnAddingTab = True
        tbTabs.TabPages.Add(1, Nothing)
        tbTabs.SelectTab(tbTabs.TabCount - 1)
        Browser.Dock = DockStyle.Fill
        tbTabs.SelectedTab.Controls.Add(Browser)
        blnAddingTab = False
        GeckoPreferences.User("browser.xul.error_pages.enabled") = True
        ' The preference is pointed at the same local page that is loaded next. Its
        ' DocumentCompleted switches the form out of the startup phase and loads the homepage.
        GeckoPreferences.User("capability.principal.myapp.id") = New Uri(IO.Path.Combine(My.Application.Info.DirectoryPath, "LoginManagerInitialize.html")).AbsoluteUri
        DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Navigate(New Uri(IO.Path.Combine(My.Application.Info.DirectoryPath, "LoginManagerInitialize.html")).AbsoluteUri)
        txtSearch.Text = My.Settings.search
        ' With the search box hidden, the Go button moves to 37 pixels left of the add-tab button,
        ' and the address box widens by 118 pixels (112 + 6) to take up the freed space.
        If My.Settings.enablesearch = False Then
            btnGo.Location = New Point(btnAddTab.Location.X - 37, btnGo.Location.Y)
            cmbURL.Size = New Size(cmbURL.Size.Width + 112 + 6, cmbURL.Height)
            txtSearch.Visible = False
        End If
    End Sub

    Private Sub cmbURL_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbURL.KeyUp
        ' An empty address does nothing. Otherwise only the Enter key navigates the selected tab
        ' to the typed text.
        If Len(cmbURL.Text) = 0 Then
            'do nothing
        ElseIf (e.KeyCode = Keys.Enter) Then
            DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Navigate(cmbURL.Text)
            enablestops()
        End If
    End Sub

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        If Len(cmbURL.Text) = 0 Then
            'do nothing
        Else
            DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Navigate(cmbURL.Text)
            enablestops()
        End If
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).GoBack()
        ' The flag is set after GoBack and is read in DocumentCompleted, so this navigation is not
        ' added to history.
        blnGoingBack = True
    End Sub

    Private Sub btnForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForward.Click
        DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).GoForward()
        blnGoingForward = True
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        pagerefresh()
        blnRefreshingPage = True
    End Sub
    Private Sub pagerefresh()
        DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Reload()
        enablestops()
    End Sub

    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStop.Click
        stopload()
    End Sub

    Private Sub stopload()
        DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Stop()
        lblStatus.Text = "Stopped"
    End Sub

    Private Sub btnAddTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddTab.Click
        newtab()
    End Sub

    Private Sub tbTabs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTabs.SelectedIndexChanged
        ' Switching tabs refreshes all shared controls from the newly selected browser. This is
        ' skipped while a tab is being built, since it has no browser yet.
        If Not blnAddingTab = True Then
            cmbURL.Text = DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.AbsoluteUri
            ' about:blank with an empty session history marks a fresh tab: the address box is
            ' cleared and the window gets the new-tab title.
            If DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.AbsoluteUri = "about:blank" And DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).History.Count = 0 Then
                Me.Text = "New Tab - Waterwolf"
                cmbURL.Text = Nothing
            ElseIf DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.AbsoluteUri = "about:blank" Or DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.AbsoluteUri = "about:config" Then
                Me.Text = "Waterwolf"
            Else
                Me.Text = DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).DocumentTitle + " - Waterwolf"
            End If
            btnBack.Enabled = DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).CanGoBack
            btnForward.Enabled = DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).CanGoForward
            ' A tab still loading keeps Stop enabled and the progress bar visible. An idle one
            ' disables both stop controls and hides the bar.
            If DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).IsBusy Then
                enablestops()
                PgsPageLoad.Visible = True
            Else
                btnStop.Enabled = False
                mnuStop.Enabled = False
                PgsPageLoad.Visible = False
            End If
            If Len(DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).StatusText) = 0 Then
                lblStatus.Text = "Done"
            Else
                lblStatus.Text = DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).StatusText
            End If
            CheckSecurity()
            ' The icon comes from the tab's Tag, which picFavicon_Paint keeps in step with the
            ' favicon box.
            picFavicon.Image = DirectCast(tbTabs.SelectedTab.Tag, Image)
        End If
    End Sub

    Private Sub btnDeleteTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteTab.Click
        closetab()
    End Sub

    Private Sub mnuAboutWaterwolf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAboutWaterwolf.Click
        MessageBox.Show("Waterwolf 1.0.0.6" & vbNewLine & vbNewLine & "© 2009 Jordan Sample", "Waterwolf")
    End Sub

    ''' <summary>
    ''' Closing the main window ends the program through FormClosed and the save of the settings.
    ''' </summary>
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Close()
    End Sub

    Private Sub mnuNewTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNewTab.Click
        newtab()
    End Sub
    ''' <summary>
    ''' Builds a tab in the same order as Form1_Load, but opens about:blank instead of the startup
    ''' page. blnAddingTab guards SelectedIndexChanged and Navigating while the page is empty and
    ''' the first load starts.
    ''' </summary>
    Private Sub newtab()
        blnAddingTab = True
        Dim Browser As New wbMyWebBrowser
        tbTabs.TabPages.Add(1, Nothing)
        tbTabs.SelectTab(tbTabs.TabCount - 1)
        Browser.Dock = DockStyle.Fill
        tbTabs.SelectedTab.Controls.Add(Browser)
        DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Navigate("about:blank")
        DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Parent.Text = DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).DocumentTitle
        Me.Text = "New Tab - Waterwolf"
        picFavicon.Image = picNoFavicon
        btnBack.Enabled = False
        btnForward.Enabled = False
        blnAddingTab = False
        ' Going from one tab to two is the only point where closing becomes possible, so the close
        ' controls are enabled only on that count.
        If tbTabs.TabCount() = 2 Then
            btnDeleteTab.Enabled = True
            mnuCloseTab.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' The last remaining tab is never removed. Before a tab is removed, its page is replaced with
    ''' about:blank and a neighbour is selected: the previous tab when the closed one is last,
    ''' otherwise the next. For example, with three tabs and index 2 selected, index 1 becomes
    ''' selected, and then tab 2 is removed and disposed.
    ''' </summary>
    Private Sub closetab()
        If tbTabs.TabCount > 1 Then
            DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Navigate("about:blank")
            Dim currenttab As TabPage
            Dim tabindexnumber As Integer
            currenttab = tbTabs.SelectedTab
            tabindexnumber = tbTabs.SelectedIndex
            If tbTabs.TabCount - 1 = tbTabs.SelectedIndex Then
                tbTabs.SelectTab(tabindexnumber - 1)
            Else
                tbTabs.SelectTab(tabindexnumber + 1)
            End If
            tbTabs.TabPages.Remove(currenttab)
            currenttab.Dispose()
        End If
        ' This also runs when no tab was closed, so a single tab always leaves the close controls
        ' disabled.
        If tbTabs.TabCount = 1 Then
            btnDeleteTab.Enabled = False
            mnuCloseTab.Enabled = False
        End If
    End Sub
    Private Sub mnuCloseTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCloseTab.Click
        closetab()
    End Sub

    Private Sub mnuPageSource_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPageSource.Click
        DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).ViewSource()
    End Sub

    Private Sub mnuPageProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPageProperties.Click
        DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).ShowPageProperties()
    End Sub

    Private Sub mnuUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUndo.Click
        DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Undo()
    End Sub

    Private Sub mnuRedo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRedo.Click
        DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Redo()
    End Sub

    Private Sub mnuCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCut.Click
        DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).CutSelection()
    End Sub

    Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).CopySelection()
    End Sub

    Private Sub mnuPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaste.Click
        DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Paste()
    End Sub

    Private Sub mnuSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click
        ' Select All applies to whichever text box has focus. Only when neither has focus does
        ' focus move to the page and its content get selected.
        If cmbURL.Focused = True Then
            cmbURL.SelectAll()
        ElseIf txtSearch.Focused = True Then
            txtSearch.SelectAll()
        Else
            cmbURL.Focus()
            DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Focus()
            DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).SelectAll()
        End If
    End Sub

    Private Sub mnuStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStop.Click
        stopload()
    End Sub

    Private Sub mnuReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReload.Click
        pagerefresh()
        blnRefreshingPage = True
    End Sub
    Private Sub enablestops()
        btnStop.Enabled = True
        mnuStop.Enabled = True
    End Sub

    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
        ' Created is checked so the options window is shown once and later only brought to focus.
        If Form2.Created = False Then
            Form2.Show()
        Else
            Form2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The box's placeholder is the search engine name. Focusing it clears that placeholder, and
    ''' typed text is shown in black.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.Text = My.Settings.search Then
            txtSearch.Text = Nothing
            txtSearch.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        ' The engine named in settings picks the query URL, and the typed text is escaped with
        ' Uri.EscapeDataString. When openinnewtab is set, newtab runs first, so the query loads in
        ' the new, now-selected tab.
        If e.KeyCode = Keys.Enter Then
            If My.Settings.search = "Google" Then
                If My.Settings.openinnewtab = True Then
                    newtab()
                End If
                DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Navigate("http://www.google.com/search?q=" & Uri.EscapeDataString(txtSearch.Text))
            ElseIf My.Settings.search = "Yahoo" Then
                If My.Settings.openinnewtab = True Then
                    newtab()
                End If
                DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Navigate("http://search.yahoo.com/search?p=" & Uri.EscapeDataString(txtSearch.Text))
            ElseIf My.Settings.search = "MSN" Then
                If My.Settings.openinnewtab = True Then
                    newtab()
                End If
                DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Navigate("http://search.msn.com/results.aspx?q=" & Uri.EscapeDataString(txtSearch.Text))
            End If
            enablestops()
        End If
    End Sub

    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        ' An empty box gets the engine name back as gray placeholder text, which GotFocus
        ' recognises by comparing with the setting.
        If Len(txtSearch.Text) = 0 Then
            txtSearch.Text = My.Settings.search
            txtSearch.ForeColor = Color.Gray
        End If
    End Sub

    Private Sub cmbURL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbURL.TextChanged, cmbURL.SelectedIndexChanged
        ' The Go button is enabled only while the address box holds text, for both typed and
        ' picked entries.
        If Len(cmbURL.Text) = 0 Then
            btnGo.Enabled = False
        Else
            btnGo.Enabled = True
        End If
    End Sub

    Private Sub mnuShowAllHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShowAllHistory.Click
        If history.Created = False Then
            history.Show()
        Else
            history.Focus()
        End If
    End Sub

    Private Sub mnuClearPrivateData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClearPrivateData.Click
        ' Both branches clear the in-memory list and the setting. Only the confirmation prompt
        ' differs, and a "No" answer leaves history intact.
        If My.Settings.askbeforeclearprivatedata Then
            Dim BoxResult As MsgBoxResult = MsgBox("Are you sure you want to delete your browsing history?", MsgBoxStyle.YesNo, "Clear History")
            If BoxResult = MsgBoxResult.Yes Then
                strhistory.Clear()
                My.Settings.browsinghistory = Nothing
            End If
        Else
            strhistory.Clear()
            My.Settings.browsinghistory = Nothing
        End If
        ' The save runs and the visible lists are rebuilt even when the clear was declined.
        My.Settings.Save()
        UpdateHistoryItems()
    End Sub

    Private Sub mnuHistory_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHistory.DropDownClosed
        ClearHistoryMenuItems()
    End Sub
    ''' <summary>
    ''' The first two drop-down items are fixed and kept. Everything from index 2 on is history
    ''' added by AddHistoryMenuItems, removed from the end backwards so the indices stay valid.
    ''' </summary>
    Private Sub ClearHistoryMenuItems()
        If mnuHistory.DropDownItems.Count > 2 Then
            For i As Integer = mnuHistory.DropDownItems.Count() - 1 To 2 Step -1
                mnuHistory.DropDownItems.RemoveAt(i)
            Next
        End If
    End Sub

    Private Sub mnuHistory_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuHistory.DropDownItemClicked
        ' Only items carrying a tag navigate, and the tag holds the page URL. Len of an item with
        ' no tag is 0, so the fixed entries fall through.
        If Not Len(e.ClickedItem.Tag) = Nothing Then
            DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Navigate(e.ClickedItem.Tag)
        End If
    End Sub

    Private Sub mnuHistory_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHistory.DropDownOpening
        AddHistoryMenuItems()
    End Sub
    Private Sub AddHistoryMenuItems()
        ' Entries are listed newest first, one menu item per title with its URL as Tag. With 20 or
        ' more strings, i runs Count-2, Count-4 … Count-20, giving the ten newest pages. For
        ' example, with 24 strings, i takes 22, 20 … 4, and the titles come from strhistory(i)
        ' with URLs from strhistory(i + 1).
        If strhistory.Count() = 0 Then
            'do nothing
        ElseIf strhistory.Count() >= 20 Then
            For i As Integer = strhistory.Count() - 2 To strhistory.Count() - 20 Step -2
                mnuHistory.DropDownItems.Add(strhistory(i)).Tag = strhistory(i + 1)
            Next
        Else
            For i As Integer = strhistory.Count() - 2 To 0 Step -2
                mnuHistory.DropDownItems.Add(strhistory(i)).Tag = strhistory(i + 1)
            Next
        End If
        ' A count of exactly 2 means only the fixed items exist, so the separator is hidden and
        ' the full-history entry is disabled.
        If mnuHistory.DropDownItems.Count = 2 Then
            ToolStripSeparator5.Visible = False
            mnuShowAllHistory.Enabled = False
        Else
            ToolStripSeparator5.Visible = True
            mnuShowAllHistory.Enabled = True
        End If
    End Sub

    Private Sub mnuEdit_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEdit.DropDownOpening
        ' Edit items are enabled from the selected browser's abilities each time the menu opens.
        mnuUndo.Enabled = DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).CanUndo
        mnuRedo.Enabled = DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).CanRedo
        mnuCut.Enabled = DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).CanCutSelection
        mnuCopy.Enabled = DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).CanCopySelection
        mnuPaste.Enabled = DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).CanPaste
    End Sub
    ''' <summary>
    ''' Any open history window has its grid rebuilt. If the History menu is dropped down right now,
    ''' its items are rebuilt in place, with layout suspended so the menu redraws once.
    ''' </summary>
    Private Sub UpdateHistoryItems()
        If history.Created = True Then
            history.dtagrdHistory.Rows.Clear()
            history.UpdateHistoryForm()
        End If
        If mnuHistory.Pressed = True Then
            mnuHistory.DropDown.SuspendLayout()
            ClearHistoryMenuItems()
            AddHistoryMenuItems()
            mnuHistory.DropDown.ResumeLayout()
        End If
    End Sub
    Private Sub CheckSecurity()
        ' An enum's ToString gives the digits of the value when no single named member matches.
        ' The two numeric strings below are matched by that text and shown as secure like
        ' "Secure"; every other state clears the label.
        If DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).SecurityState.ToString = "Insecure" Then
            lblSecurityState.Text = Nothing
        ElseIf DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).SecurityState.ToString = "Broken" Then
            lblSecurityState.Text = Nothing
        ElseIf DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).SecurityState.ToString = "Secure" Then
            lblSecurityState.Text = " " & DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.Host & " | Secure"
        ElseIf DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).SecurityState.ToString = "262146" Then
            lblSecurityState.Text = " " & DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.Host & " | Secure"
        ElseIf DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).SecurityState.ToString = "1310722" Then
            lblSecurityState.Text = " " & DirectCast(tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.Host & " | Secure"
        Else
            lblSecurityState.Text = Nothing
        End If
    End Sub

    Private Sub picFavicon_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picFavicon.Paint
        ' Each repaint falls back to the default icon when none has loaded, then stores the shown
        ' image in the selected tab's Tag for SelectedIndexChanged to restore.
        If picFavicon.Image Is Nothing Then
            picFavicon.Image = picNoFavicon
        End If
        tbTabs.SelectedTab.Tag = picFavicon.Image
    End Sub

    ''' <summary>
    ''' Browser control placed in each tab. Its handlers update Form1's default instance, and most
    ''' of them read state from the currently selected tab's browser rather than from the tab that
    ''' raised the event.
    ''' </summary>
    Public Class wbMyWebBrowser
        Inherits GeckoWebBrowser

        Private Sub wbMyWebBrowser_CanGoBackChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.CanGoBackChanged
            ' The selected tab is read instead of the sender, so a change in a background tab
            ' still leaves the buttons showing the visible tab's state.
            Form1.btnBack.Enabled = DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).CanGoBack
        End Sub

        Private Sub wbMyWebBrowser_CanGoForwardChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.CanGoForwardChanged
            Form1.btnForward.Enabled = DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).CanGoForward
        End Sub

        Private Sub wbMyWebBrowser_CreateWindow(ByVal sender As Object, ByVal e As GeckoCreateWindowEventArgs) Handles MyBase.CreateWindow
            ' When pop-ups are allowed, a new tab is made and its browser is handed to the engine
            ' through e.WebBrowser to host the window. When blocking with a prompt, a "Yes" does
            ' the same; otherwise e.WebBrowser stays unset.
            If My.Settings.blockpopups = False Then
                Form1.newtab()
                e.WebBrowser = DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser)
            Else
                If My.Settings.promptpopup = True Then
                    Dim BoxResult As MsgBoxResult = MsgBox("Waterwolf has blocked a pop-up, would you still like to open it?", MsgBoxStyle.YesNo, "Pop-up Blocked")
                    If BoxResult = MsgBoxResult.Yes Then
                        Form1.newtab()
                        e.WebBrowser = DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser)
                    End If
                End If
            End If
        End Sub

        Private Sub wbMyWebBrowser_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.DocumentCompleted
            ' The first completed load of the startup page drops one session-history entry, marks
            ' startup done and navigates to the homepage. Any other completion before that point
            ' records nothing.
            If Form1.blnPasswordInitialized = False Then
                If DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.AbsoluteUri.EndsWith("LoginManagerInitialize.html") Then
                    DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).History.Purge(1)
                    Form1.blnPasswordInitialized = True
                    DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Navigate(My.Settings.homepage)
                    Form1.enablestops()
                    Form1.PgsPageLoad.Visible = True
                End If
            Else
                ' The first completion after startup clears history once if the setting was blank
                ' when the form loaded.
                If Form1.blnHomepageLoaded = False Then
                    Form1.blnHomepageLoaded = True
                    If Form1.blnStartupHistoryBlank = True Then
                        Form1.strhistory.Clear()
                        My.Settings.browsinghistory = Nothing
                    End If
                End If
                ' The stop button, progress bar and address box belong to the selected tab; a
                ' page that completes in another tab leaves them alone.
                If Me Is Form1.tbTabs.SelectedTab.Controls(0) Then
                    Form1.btnStop.Enabled = False
                    Form1.mnuStop.Enabled = False
                    Form1.PgsPageLoad.Visible = False
                    ' A fresh tab puts the focus in an empty address box. A real page takes focus
                    ' itself, and its URL moves to the top of the address drop-down: for example,
                    ' revisiting a URL at index 3 removes it there and inserts it at index 0, and
                    ' a new URL is inserted at 0 unless it is about:blank or about:config.
                    If DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.AbsoluteUri = "about:blank" And DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).History.Count = 0 Then
                        Form1.cmbURL.Text = Nothing
                        Form1.cmbURL.Focus()
                    Else
                        DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Focus()
                        If Not Form1.cmbURL.Items().Contains(DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.AbsoluteUri) Then
                            If Not DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.AbsoluteUri = "about:blank" And Not DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.AbsoluteUri = "about:config" Then
                                Form1.cmbURL.Items().Insert(0, DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.AbsoluteUri)
                            End If
                        Else
                            Form1.cmbURL.Items().Remove(DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.AbsoluteUri)
                            Form1.cmbURL.Items().Insert(0, DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.AbsoluteUri)
                        End If
                        Form1.cmbURL.Text = DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.AbsoluteUri
                    End If
                End If
                ' Nothing is recorded for about:blank, about:config, or when Back, Forward or
                ' Refresh set a flag. The newest session-history entry of the tab that completed
                ' supplies the title and URL, which are appended to the list and the setting in
                ' the same order that Form1_Load parses. The settings are saved on each record.
                If Not Me.Url.AbsoluteUri = "about:blank" And Not Me.Url.AbsoluteUri = "about:config" And Not Form1.blnGoingBack And Not Form1.blnRefreshingPage And Not Form1.blnGoingForward Then
                    Form1.strhistory.Add(Me.History(Me.History.Count - 1).Title)
                    Form1.strhistory.Add(Me.History(Me.History.Count - 1).Url.AbsoluteUri)
                    My.Settings.browsinghistory = My.Settings.browsinghistory & Me.History(Me.History.Count - 1).Title & "|NNYeOoO9OJY|"
                    My.Settings.browsinghistory = My.Settings.browsinghistory & Me.History(Me.History.Count - 1).Url.AbsoluteUri & "|NNYeOoO9OJY|"
                    Form1.UpdateHistoryItems()
                    My.Settings.Save()
                End If
            End If
            ' These flags are cleared after every completion, including skipped ones, so each one
            ' suppresses a single history record.
            Form1.blnGoingBack = False
            Form1.blnGoingForward = False
            Form1.blnRefreshingPage = False
        End Sub

        Private Sub wbMyWebBrowser_DocumentTitleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DocumentTitleChanged
            ' With no document title, the tab caption falls back to the host, or to the full URI
            ' when there is no host (for example about:blank). The window title follows the
            ' selected tab only.
            If Len(Me.DocumentTitle) = 0 Then
                If Me Is Form1.tbTabs.SelectedTab.Controls(0) Then Form1.Text = "Waterwolf"
                If Len(Me.Url.Host) = 0 Then
                    Me.Parent.Text = Me.Url.AbsoluteUri
                Else
                    Me.Parent.Text = Me.Url.Host
                End If
            Else
                If Me Is Form1.tbTabs.SelectedTab.Controls(0) Then Form1.Text = Me.DocumentTitle + " - Waterwolf"
                Me.Parent.Text = Me.DocumentTitle
            End If
        End Sub

        Private Sub wbMyWebBrowser_Navigated(ByVal sender As Object, ByVal e As GeckoNavigatedEventArgs) Handles MyBase.Navigated
            ' Until the startup page is done, and for a fresh blank tab, the address box is left
            ' unchanged.
            If Form1.blnPasswordInitialized = True And Not (DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.AbsoluteUri = "about:blank" And DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).History.Count = 0) Then
                Form1.cmbURL.Text = DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.AbsoluteUri
            End If
            Form1.CheckSecurity()
            If DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.HostNameType = UriHostNameType.Dns Then
                Form1.picFavicon.ImageLocation = "http://" & DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).Url.Host & "/favicon.ico"
            End If
        End Sub

        Private Sub wbMyWebBrowser_Navigating(ByVal sender As Object, ByVal e As GeckoNavigatingEventArgs) Handles MyBase.Navigating
            ' Load indicators switch on and the icon resets to the default, except during startup
            ' and while a new tab opens its first blank page.
            If Form1.blnPasswordInitialized = True And Not Form1.blnAddingTab = True Then
                Form1.enablestops()
                Form1.PgsPageLoad.Visible = True
                Form1.picFavicon.Image = Form1.picNoFavicon
            End If
        End Sub

        Private Sub wbMyWebBrowser_ProgressChanged(ByVal sender As Object, ByVal e As GeckoProgressEventArgs) Handles MyBase.ProgressChanged
            ' Maximum is set before Value because WinForms throws when Value lies outside
            ' Minimum..Maximum. An unknown total (-1), or a count past the total, gives way to
            ' the count.
            Form1.PgsPageLoad.Maximum = Math.Max(e.MaximumProgress, e.CurrentProgress)
            Form1.PgsPageLoad.Value = e.CurrentProgress
        End Sub

        Private Sub wbMyWebBrowser_SecurityStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SecurityStateChanged
            Form1.CheckSecurity()
        End Sub

        Private Sub wbMyWebBrowser_StatusTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.StatusTextChanged
            ' Empty status text shows "Done", as SelectedIndexChanged does when switching tabs.
            If Len(DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).StatusText) = 0 Then
                Form1.lblStatus.Text = "Done"
            Else
                Form1.lblStatus.Text = DirectCast(Form1.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser).StatusText
            End If
        End Sub
    End Class
End Class
