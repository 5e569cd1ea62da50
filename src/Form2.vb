''' <summary>
''' Dialog that loads the saved browser preferences into its controls on open and, on OK, writes
''' them back to My.Settings, saves them and adjusts Form1's toolbar; Cancel closes without saving.
''' Form1's layout state is read from where its Go button sits rather than from a stored flag.
''' </summary>
Public Class Form2

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnOk.Select()
        txtHomepage.Text = My.Settings.homepage
        cmbSearch.Text = My.Settings.search
        chkOpenNewTab.Checked = My.Settings.openinnewtab
        chkEnableSearch.Checked = My.Settings.enablesearch
        chkAskBeforeDelete.Checked = My.Settings.askbeforeclearprivatedata
        chkClearOnClose.Checked = My.Settings.cleardataonclose
        chkBlockPopups.Checked = My.Settings.blockpopups
        chkPromptOnBlock.Checked = My.Settings.promptpopup
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnCancel.Click
        Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Where the Go button sits when the search box is hidden: 37 pixels left of the add-tab
        ' button, on its own row.
        Dim oldBTNLoc As New Point(Form1.btnAddTab.Location.X - 37, Form1.btnGo.Location.Y)
        My.Settings.homepage = txtHomepage.Text
        My.Settings.search = cmbSearch.Text
        Form1.txtSearch.Text = cmbSearch.Text 'sets the search box text to the new selected search engine
        Form1.txtSearch.ForeColor = Color.Gray
        My.Settings.openinnewtab = chkOpenNewTab.Checked
        My.Settings.askbeforeclearprivatedata = chkAskBeforeDelete.Checked
        My.Settings.cleardataonclose = chkClearOnClose.Checked
        My.Settings.blockpopups = chkBlockPopups.Checked
        My.Settings.promptpopup = chkPromptOnBlock.Checked
        If chkEnableSearch.Checked = True Then 'change the size + location of the Go button so the cmburl fits the search box
            My.Settings.enablesearch = True
            Form1.txtSearch.Visible = True
            ' Resizes only from the hidden-search layout, so pressing OK again with search already
            ' on never shrinks the URL box twice.
            If Form1.btnGo.Location = oldBTNLoc Then
                Dim newBTNLoc As New Point(Form1.txtSearch.Location.X - 37, Form1.btnGo.Location.Y)
                ' Frees 118 pixels (112 + 6) for the search box; for example, a 500-wide URL box
                ' becomes 382.
                Dim newURLSize As New Size(Form1.cmbURL.Size.Width - 112 - 6, Form1.cmbURL.Height)
                Form1.btnGo.Location = newBTNLoc
                Form1.cmbURL.Size = newURLSize
            End If
        Else
            Dim newURLSize As New Size(Form1.cmbURL.Size.Width + 112 + 6, Form1.cmbURL.Height)
            ' Runs only when the search layout is active, so the 118 pixels are added back once
            ' (382 becomes 500).
            If oldBTNLoc <> Form1.btnGo.Location Then
                My.Settings.enablesearch = False
                Form1.txtSearch.Visible = False
                Form1.btnGo.Location = oldBTNLoc
                Form1.cmbURL.Size = newURLSize
            End If
        End If
        My.Settings.Save()
        Close()
    End Sub
End Class
