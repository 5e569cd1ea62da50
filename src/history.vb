''' <summary>
''' Contains all of the GUI code for the request history form
''' </summary>
Public Class history

    Private Sub history_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateHistoryForm()
    End Sub

    ''' <summary>
    ''' Refreshes the request history list
    ''' </summary>
    Public Sub UpdateHistoryForm()
        ' Form1.strhistory is read as flat title/URL pairs, title first, and walked from the end
        ' backwards so the last pair becomes the top row; with Count 6, i runs 4, 2, 0, and with
        ' an odd Count of 5 it runs 3, 1, leaving index 0 unread.
        For i As Integer = Form1.strhistory.Count - 2 To 0 Step -2
            Dim row As New DataGridViewRow
            Dim cell As New DataGridViewTextBoxCell
            cell.Value = Form1.strhistory(i)
            row.Cells.Add(cell)
            cell = New DataGridViewTextBoxCell
            cell.Value = Form1.strhistory(i + 1)
            row.Cells.Add(cell)
            row.Height = 18
            dtagrdHistory.Rows.Add(row)
        Next
        ' With no rows there is nothing to select, so the detail fields are hidden and only the
        ' empty message shows.
        If dtagrdHistory.Rows.Count = 0 Then
            lblTitle.Visible = False
            lblURL.Visible = False
            txtTitle.Visible = False
            txtURL.Visible = False
            lblSelectPrompt.Visible = False
            lblNumberofItems.Visible = True
            lblNumberofItems.Text = "No items to display"
        End If
    End Sub

    Private Sub dtagrdHistory_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtagrdHistory.DoubleClick
        ' Navigation needs exactly one selected row; a double-click with several rows selected
        ' does nothing.
        If dtagrdHistory.SelectedRows.Count = 1 Then
            ' Cell 1 holds the URL, and the first control on Form1's current tab is cast to a
            ' GeckoWebBrowser, so a tab whose first control is another type makes this cast fail.
            CType(Form1.tbTabs.SelectedTab.Controls(0), Skybound.Gecko.GeckoWebBrowser).Navigate(dtagrdHistory.SelectedRows(0).Cells(1).Value)
            Form1.Focus()
        End If
    End Sub

    Private Sub dtagrdHistory_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtagrdHistory.SelectionChanged
        ' The panel takes one of three states by selection count: a total with a prompt, one row's
        ' details, or a selected count.
        If dtagrdHistory.SelectedRows.Count = 0 Then
            lblTitle.Visible = False
            lblURL.Visible = False
            txtTitle.Visible = False
            txtURL.Visible = False
            lblSelectPrompt.Visible = True
            lblNumberofItems.Visible = True
            ' This picks the singular label, so 1 reads "1 item" and 3 reads "3 items".
            If dtagrdHistory.Rows.Count = 1 Then
                lblNumberofItems.Text = dtagrdHistory.Rows.Count & " item"
            Else
                lblNumberofItems.Text = dtagrdHistory.Rows.Count & " items"
            End If
        ElseIf dtagrdHistory.SelectedRows.Count = 1 Then
            lblTitle.Visible = True
            lblURL.Visible = True
            txtTitle.Visible = True
            txtURL.Visible = True
            lblSelectPrompt.Visible = False
            lblNumberofItems.Visible = False
            ' Cell 0 is the title and cell 1 the URL, the order in which UpdateHistoryForm adds
            ' them.
            txtTitle.Text = dtagrdHistory.SelectedRows(0).Cells(0).Value
            txtURL.Text = dtagrdHistory.SelectedRows(0).Cells(1).Value
        ElseIf dtagrdHistory.SelectedRows.Count > 1 Then
            lblTitle.Visible = False
            lblURL.Visible = False
            txtTitle.Visible = False
            txtURL.Visible = False
            lblSelectPrompt.Visible = False
            lblNumberofItems.Visible = True
            lblNumberofItems.Text = dtagrdHistory.SelectedRows.Count & " items selected"
        End If
    End Sub

End Class
