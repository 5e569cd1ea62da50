<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class history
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(history))
        Me.dtagrdHistory = New System.Windows.Forms.DataGridView()
        Me.clmPageTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmURL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblURL = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.lblSelectPrompt = New System.Windows.Forms.Label()
        Me.lblNumberofItems = New System.Windows.Forms.Label()
        CType(Me.dtagrdHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtagrdHistory
        '
        Me.dtagrdHistory.AllowUserToAddRows = False
        Me.dtagrdHistory.AllowUserToDeleteRows = False
        Me.dtagrdHistory.AllowUserToResizeRows = False
        Me.dtagrdHistory.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtagrdHistory.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dtagrdHistory.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dtagrdHistory.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dtagrdHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtagrdHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmPageTitle, Me.clmURL})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dtagrdHistory.DefaultCellStyle = DataGridViewCellStyle1
        Me.dtagrdHistory.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dtagrdHistory.Location = New System.Drawing.Point(0, 0)
        Me.dtagrdHistory.Name = "dtagrdHistory"
        Me.dtagrdHistory.ReadOnly = True
        Me.dtagrdHistory.RowHeadersVisible = False
        Me.dtagrdHistory.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dtagrdHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtagrdHistory.ShowCellErrors = False
        Me.dtagrdHistory.ShowCellToolTips = False
        Me.dtagrdHistory.ShowEditingIcon = False
        Me.dtagrdHistory.ShowRowErrors = False
        Me.dtagrdHistory.Size = New System.Drawing.Size(490, 371)
        Me.dtagrdHistory.TabIndex = 3
        '
        'clmPageTitle
        '
        Me.clmPageTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmPageTitle.DataPropertyName = "Title"
        Me.clmPageTitle.HeaderText = "Page Title"
        Me.clmPageTitle.Name = "clmPageTitle"
        Me.clmPageTitle.ReadOnly = True
        '
        'clmURL
        '
        Me.clmURL.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmURL.DataPropertyName = "URL"
        Me.clmURL.HeaderText = "Web URL"
        Me.clmURL.Name = "clmURL"
        Me.clmURL.ReadOnly = True
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(12, 389)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(30, 13)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "Title:"
        '
        'lblURL
        '
        Me.lblURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblURL.AutoSize = True
        Me.lblURL.Location = New System.Drawing.Point(12, 417)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(32, 13)
        Me.lblURL.TabIndex = 6
        Me.lblURL.Text = "URL:"
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.Location = New System.Drawing.Point(50, 386)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.ReadOnly = True
        Me.txtTitle.Size = New System.Drawing.Size(428, 20)
        Me.txtTitle.TabIndex = 7
        '
        'txtURL
        '
        Me.txtURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtURL.Location = New System.Drawing.Point(50, 414)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.ReadOnly = True
        Me.txtURL.Size = New System.Drawing.Size(428, 20)
        Me.txtURL.TabIndex = 8
        '
        'lblSelectPrompt
        '
        Me.lblSelectPrompt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelectPrompt.Location = New System.Drawing.Point(0, 414)
        Me.lblSelectPrompt.Name = "lblSelectPrompt"
        Me.lblSelectPrompt.Size = New System.Drawing.Size(490, 23)
        Me.lblSelectPrompt.TabIndex = 9
        Me.lblSelectPrompt.Text = "Select an item to view its properties"
        Me.lblSelectPrompt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSelectPrompt.Visible = False
        '
        'lblNumberofItems
        '
        Me.lblNumberofItems.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNumberofItems.Location = New System.Drawing.Point(0, 386)
        Me.lblNumberofItems.Name = "lblNumberofItems"
        Me.lblNumberofItems.Size = New System.Drawing.Size(490, 23)
        Me.lblNumberofItems.TabIndex = 10
        Me.lblNumberofItems.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNumberofItems.Visible = False
        '
        'history
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(490, 452)
        Me.Controls.Add(Me.lblNumberofItems)
        Me.Controls.Add(Me.lblSelectPrompt)
        Me.Controls.Add(Me.txtURL)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.lblURL)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.dtagrdHistory)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "history"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "History"
        CType(Me.dtagrdHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtagrdHistory As System.Windows.Forms.DataGridView
    Friend WithEvents clmPageTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmURL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblURL As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents lblSelectPrompt As System.Windows.Forms.Label
    Friend WithEvents lblNumberofItems As System.Windows.Forms.Label
End Class
