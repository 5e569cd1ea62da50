<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.cmbURL = New System.Windows.Forms.ComboBox
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnForward = New System.Windows.Forms.Button
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.btnGo = New System.Windows.Forms.Button
        Me.StatusBar = New System.Windows.Forms.StatusStrip
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.EmptySpace = New System.Windows.Forms.ToolStripStatusLabel
        Me.PgsPageLoad = New System.Windows.Forms.ToolStripProgressBar
        Me.lblSecurityState = New System.Windows.Forms.ToolStripStatusLabel
        Me.btnStop = New System.Windows.Forms.Button
        Me.btnAddTab = New System.Windows.Forms.Button
        Me.btnDeleteTab = New System.Windows.Forms.Button
        Me.mnuMenu = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNewTab = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCloseTab = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUndo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRedo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCut = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStop = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReload = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuPageProperties = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPageSource = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHistory = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowAllHistory = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuClearPrivateData = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAboutWaterwolf = New System.Windows.Forms.ToolStripMenuItem
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.tbTabs = New Softwerx.ROTabControl
        Me.ttBrowser = New System.Windows.Forms.ToolTip(Me.components)
        Me.picFavicon = New System.Windows.Forms.PictureBox
        Me.StatusBar.SuspendLayout()
        Me.mnuMenu.SuspendLayout()
        CType(Me.picFavicon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbURL
        '
        Me.cmbURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbURL.FormattingEnabled = True
        Me.cmbURL.Location = New System.Drawing.Point(246, 28)
        Me.cmbURL.Name = "cmbURL"
        Me.cmbURL.Size = New System.Drawing.Size(265, 21)
        Me.cmbURL.TabIndex = 2
        '
        'btnBack
        '
        Me.btnBack.AutoSize = True
        Me.btnBack.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnBack.Enabled = False
        Me.btnBack.Location = New System.Drawing.Point(10, 27)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(42, 23)
        Me.btnBack.TabIndex = 3
        Me.btnBack.Text = "Back"
        Me.ttBrowser.SetToolTip(Me.btnBack, "Go back one page")
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnForward
        '
        Me.btnForward.AutoSize = True
        Me.btnForward.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnForward.Enabled = False
        Me.btnForward.Location = New System.Drawing.Point(58, 27)
        Me.btnForward.Name = "btnForward"
        Me.btnForward.Size = New System.Drawing.Size(55, 23)
        Me.btnForward.TabIndex = 4
        Me.btnForward.Text = "Forward"
        Me.ttBrowser.SetToolTip(Me.btnForward, "Go forward one page")
        Me.btnForward.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.AutoSize = True
        Me.btnRefresh.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnRefresh.Location = New System.Drawing.Point(119, 27)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(54, 23)
        Me.btnRefresh.TabIndex = 5
        Me.btnRefresh.Text = "Refresh"
        Me.ttBrowser.SetToolTip(Me.btnRefresh, "Reload current page")
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnGo
        '
        Me.btnGo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGo.AutoSize = True
        Me.btnGo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnGo.Location = New System.Drawing.Point(517, 27)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnGo.Size = New System.Drawing.Size(31, 23)
        Me.btnGo.TabIndex = 5
        Me.btnGo.Text = "Go"
        Me.ttBrowser.SetToolTip(Me.btnGo, "Go to the address in the Location Bar")
        Me.btnGo.UseVisualStyleBackColor = True
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus, Me.EmptySpace, Me.PgsPageLoad, Me.lblSecurityState})
        Me.StatusBar.Location = New System.Drawing.Point(0, 566)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(779, 22)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.TabIndex = 6
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(0, 17)
        '
        'EmptySpace
        '
        Me.EmptySpace.Name = "EmptySpace"
        Me.EmptySpace.Size = New System.Drawing.Size(764, 17)
        Me.EmptySpace.Spring = True
        '
        'PgsPageLoad
        '
        Me.PgsPageLoad.Name = "PgsPageLoad"
        Me.PgsPageLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PgsPageLoad.Size = New System.Drawing.Size(100, 16)
        Me.PgsPageLoad.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PgsPageLoad.Visible = False
        '
        'lblSecurityState
        '
        Me.lblSecurityState.Name = "lblSecurityState"
        Me.lblSecurityState.Size = New System.Drawing.Size(0, 17)
        '
        'btnStop
        '
        Me.btnStop.AutoSize = True
        Me.btnStop.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnStop.Location = New System.Drawing.Point(179, 27)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(39, 23)
        Me.btnStop.TabIndex = 7
        Me.btnStop.Text = "Stop"
        Me.ttBrowser.SetToolTip(Me.btnStop, "Stop loading this page")
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnAddTab
        '
        Me.btnAddTab.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddTab.AutoSize = True
        Me.btnAddTab.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnAddTab.Location = New System.Drawing.Point(672, 27)
        Me.btnAddTab.Name = "btnAddTab"
        Me.btnAddTab.Size = New System.Drawing.Size(45, 23)
        Me.btnAddTab.TabIndex = 9
        Me.btnAddTab.Text = "+ Tab"
        Me.ttBrowser.SetToolTip(Me.btnAddTab, "Open a new tab")
        Me.btnAddTab.UseVisualStyleBackColor = True
        '
        'btnDeleteTab
        '
        Me.btnDeleteTab.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteTab.AutoSize = True
        Me.btnDeleteTab.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnDeleteTab.Enabled = False
        Me.btnDeleteTab.Location = New System.Drawing.Point(723, 27)
        Me.btnDeleteTab.Name = "btnDeleteTab"
        Me.btnDeleteTab.Size = New System.Drawing.Size(44, 23)
        Me.btnDeleteTab.TabIndex = 10
        Me.btnDeleteTab.Text = "x Tab"
        Me.ttBrowser.SetToolTip(Me.btnDeleteTab, "Close current tab")
        Me.btnDeleteTab.UseVisualStyleBackColor = True
        '
        'mnuMenu
        '
        Me.mnuMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuHistory, Me.mnuTools, Me.mnuHelp})
        Me.mnuMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.mnuMenu.Location = New System.Drawing.Point(0, 0)
        Me.mnuMenu.Name = "mnuMenu"
        Me.mnuMenu.Size = New System.Drawing.Size(779, 24)
        Me.mnuMenu.TabIndex = 11
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewTab, Me.mnuCloseTab, Me.ToolStripSeparator2, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "File"
        '
        'mnuNewTab
        '
        Me.mnuNewTab.Name = "mnuNewTab"
        Me.mnuNewTab.ShortcutKeyDisplayString = ""
        Me.mnuNewTab.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnuNewTab.Size = New System.Drawing.Size(174, 22)
        Me.mnuNewTab.Text = "New Tab"
        '
        'mnuCloseTab
        '
        Me.mnuCloseTab.Enabled = False
        Me.mnuCloseTab.Name = "mnuCloseTab"
        Me.mnuCloseTab.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.mnuCloseTab.Size = New System.Drawing.Size(174, 22)
        Me.mnuCloseTab.Text = "Close Tab"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(171, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(174, 22)
        Me.mnuExit.Text = "Exit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUndo, Me.mnuRedo, Me.ToolStripSeparator1, Me.mnuCut, Me.mnuCopy, Me.mnuPaste, Me.ToolStripSeparator3, Me.mnuSelectAll})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(37, 20)
        Me.mnuEdit.Text = "Edit"
        '
        'mnuUndo
        '
        Me.mnuUndo.Name = "mnuUndo"
        Me.mnuUndo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mnuUndo.Size = New System.Drawing.Size(167, 22)
        Me.mnuUndo.Text = "Undo"
        '
        'mnuRedo
        '
        Me.mnuRedo.Name = "mnuRedo"
        Me.mnuRedo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.mnuRedo.Size = New System.Drawing.Size(167, 22)
        Me.mnuRedo.Text = "Redo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(164, 6)
        '
        'mnuCut
        '
        Me.mnuCut.Name = "mnuCut"
        Me.mnuCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuCut.Size = New System.Drawing.Size(167, 22)
        Me.mnuCut.Text = "Cut"
        '
        'mnuCopy
        '
        Me.mnuCopy.Name = "mnuCopy"
        Me.mnuCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCopy.Size = New System.Drawing.Size(167, 22)
        Me.mnuCopy.Text = "Copy"
        '
        'mnuPaste
        '
        Me.mnuPaste.Name = "mnuPaste"
        Me.mnuPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuPaste.Size = New System.Drawing.Size(167, 22)
        Me.mnuPaste.Text = "Paste"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(164, 6)
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Name = "mnuSelectAll"
        Me.mnuSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuSelectAll.Size = New System.Drawing.Size(167, 22)
        Me.mnuSelectAll.Text = "Select All"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStop, Me.mnuReload, Me.ToolStripSeparator4, Me.mnuPageProperties, Me.mnuPageSource})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(41, 20)
        Me.mnuView.Text = "View"
        '
        'mnuStop
        '
        Me.mnuStop.Name = "mnuStop"
        Me.mnuStop.Size = New System.Drawing.Size(184, 22)
        Me.mnuStop.Text = "Stop"
        '
        'mnuReload
        '
        Me.mnuReload.Name = "mnuReload"
        Me.mnuReload.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnuReload.Size = New System.Drawing.Size(184, 22)
        Me.mnuReload.Text = "Reload"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(181, 6)
        '
        'mnuPageProperties
        '
        Me.mnuPageProperties.Name = "mnuPageProperties"
        Me.mnuPageProperties.Size = New System.Drawing.Size(184, 22)
        Me.mnuPageProperties.Text = "Page Properties"
        '
        'mnuPageSource
        '
        Me.mnuPageSource.Name = "mnuPageSource"
        Me.mnuPageSource.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.mnuPageSource.Size = New System.Drawing.Size(184, 22)
        Me.mnuPageSource.Text = "Page Source"
        '
        'mnuHistory
        '
        Me.mnuHistory.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuShowAllHistory, Me.ToolStripSeparator5})
        Me.mnuHistory.Name = "mnuHistory"
        Me.mnuHistory.Size = New System.Drawing.Size(53, 20)
        Me.mnuHistory.Text = "History"
        '
        'mnuShowAllHistory
        '
        Me.mnuShowAllHistory.Name = "mnuShowAllHistory"
        Me.mnuShowAllHistory.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.mnuShowAllHistory.Size = New System.Drawing.Size(231, 22)
        Me.mnuShowAllHistory.Text = "Show All History"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(228, 6)
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuClearPrivateData, Me.ToolStripSeparator6, Me.mnuOptions})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(44, 20)
        Me.mnuTools.Text = "Tools"
        '
        'mnuClearPrivateData
        '
        Me.mnuClearPrivateData.Name = "mnuClearPrivateData"
        Me.mnuClearPrivateData.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.mnuClearPrivateData.Size = New System.Drawing.Size(250, 22)
        Me.mnuClearPrivateData.Text = "Clear Private Data"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(247, 6)
        '
        'mnuOptions
        '
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(250, 22)
        Me.mnuOptions.Text = "Options..."
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAboutWaterwolf})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "Help"
        '
        'mnuAboutWaterwolf
        '
        Me.mnuAboutWaterwolf.Name = "mnuAboutWaterwolf"
        Me.mnuAboutWaterwolf.Size = New System.Drawing.Size(167, 22)
        Me.mnuAboutWaterwolf.Text = "About Waterwolf"
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtSearch.Location = New System.Drawing.Point(554, 29)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(112, 20)
        Me.txtSearch.TabIndex = 12
        '
        'tbTabs
        '
        Me.tbTabs.AllowMouseScroll = False
        Me.tbTabs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTabs.CanReorderTabs = True
        Me.tbTabs.Cursor = System.Windows.Forms.Cursors.Default
        Me.tbTabs.DragCursor = System.Windows.Forms.Cursors.Default
        Me.tbTabs.Location = New System.Drawing.Point(-4, 54)
        Me.tbTabs.MarkerImage = CType(resources.GetObject("tbTabs.MarkerImage"), System.Drawing.Image)
        Me.tbTabs.Mirrored = False
        Me.tbTabs.Name = "tbTabs"
        Me.tbTabs.SelectedIndex = 0
        Me.tbTabs.ShowDropMarker = True
        Me.tbTabs.Size = New System.Drawing.Size(787, 515)
        Me.tbTabs.TabIndex = 13
        Me.tbTabs.TextAlignment = Softwerx.ROTabControl.TextAlign.Left
        Me.tbTabs.UseSystemStyle = False
        '
        'picFavicon
        '
        Me.picFavicon.ErrorImage = Nothing
        Me.picFavicon.InitialImage = Nothing
        Me.picFavicon.Location = New System.Drawing.Point(224, 30)
        Me.picFavicon.Name = "picFavicon"
        Me.picFavicon.Size = New System.Drawing.Size(16, 16)
        Me.picFavicon.TabIndex = 14
        Me.picFavicon.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(779, 588)
        Me.Controls.Add(Me.picFavicon)
        Me.Controls.Add(Me.tbTabs)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.btnDeleteTab)
        Me.Controls.Add(Me.btnAddTab)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.mnuMenu)
        Me.Controls.Add(Me.btnGo)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnForward)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.cmbURL)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuMenu
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Waterwolf"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.mnuMenu.ResumeLayout(False)
        Me.mnuMenu.PerformLayout()
        CType(Me.picFavicon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbURL As System.Windows.Forms.ComboBox
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnForward As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents PgsPageLoad As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnAddTab As System.Windows.Forms.Button
    Friend WithEvents btnDeleteTab As System.Windows.Forms.Button
    Friend WithEvents mnuMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAboutWaterwolf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCloseTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPageSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPageProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRedo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents tbTabs As Softwerx.ROTabControl
    Friend WithEvents lblSecurityState As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents EmptySpace As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowAllHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClearPrivateData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ttBrowser As System.Windows.Forms.ToolTip
    Friend WithEvents picFavicon As System.Windows.Forms.PictureBox

End Class
