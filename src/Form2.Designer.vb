<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtHomepage = New System.Windows.Forms.TextBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.grpStartup = New System.Windows.Forms.GroupBox
        Me.grpSearch = New System.Windows.Forms.GroupBox
        Me.chkEnableSearch = New System.Windows.Forms.CheckBox
        Me.chkOpenNewTab = New System.Windows.Forms.CheckBox
        Me.lblSearchPrompt = New System.Windows.Forms.Label
        Me.cmbSearch = New System.Windows.Forms.ComboBox
        Me.grpPrivacy = New System.Windows.Forms.GroupBox
        Me.chkClearOnClose = New System.Windows.Forms.CheckBox
        Me.chkAskBeforeDelete = New System.Windows.Forms.CheckBox
        Me.grpOther = New System.Windows.Forms.GroupBox
        Me.chkPromptOnBlock = New System.Windows.Forms.CheckBox
        Me.chkBlockPopups = New System.Windows.Forms.CheckBox
        Me.grpStartup.SuspendLayout()
        Me.grpSearch.SuspendLayout()
        Me.grpPrivacy.SuspendLayout()
        Me.grpOther.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Home Page:"
        '
        'txtHomepage
        '
        Me.txtHomepage.Location = New System.Drawing.Point(78, 13)
        Me.txtHomepage.Name = "txtHomepage"
        Me.txtHomepage.Size = New System.Drawing.Size(202, 20)
        Me.txtHomepage.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.AutoSize = True
        Me.btnCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCancel.Location = New System.Drawing.Point(248, 316)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(50, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.AutoSize = True
        Me.btnOk.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnOk.Location = New System.Drawing.Point(210, 316)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(32, 23)
        Me.btnOk.TabIndex = 3
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'grpStartup
        '
        Me.grpStartup.Controls.Add(Me.txtHomepage)
        Me.grpStartup.Controls.Add(Me.Label1)
        Me.grpStartup.Location = New System.Drawing.Point(12, 12)
        Me.grpStartup.Name = "grpStartup"
        Me.grpStartup.Size = New System.Drawing.Size(286, 44)
        Me.grpStartup.TabIndex = 4
        Me.grpStartup.TabStop = False
        Me.grpStartup.Text = "Startup"
        '
        'grpSearch
        '
        Me.grpSearch.Controls.Add(Me.chkEnableSearch)
        Me.grpSearch.Controls.Add(Me.chkOpenNewTab)
        Me.grpSearch.Controls.Add(Me.lblSearchPrompt)
        Me.grpSearch.Controls.Add(Me.cmbSearch)
        Me.grpSearch.Location = New System.Drawing.Point(12, 62)
        Me.grpSearch.Name = "grpSearch"
        Me.grpSearch.Size = New System.Drawing.Size(286, 92)
        Me.grpSearch.TabIndex = 5
        Me.grpSearch.TabStop = False
        Me.grpSearch.Text = "Search"
        '
        'chkEnableSearch
        '
        Me.chkEnableSearch.AutoSize = True
        Me.chkEnableSearch.Checked = True
        Me.chkEnableSearch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableSearch.Location = New System.Drawing.Point(9, 63)
        Me.chkEnableSearch.Name = "chkEnableSearch"
        Me.chkEnableSearch.Size = New System.Drawing.Size(112, 17)
        Me.chkEnableSearch.TabIndex = 3
        Me.chkEnableSearch.Text = "Enable search bar"
        Me.chkEnableSearch.UseVisualStyleBackColor = True
        '
        'chkOpenNewTab
        '
        Me.chkOpenNewTab.AutoSize = True
        Me.chkOpenNewTab.Location = New System.Drawing.Point(9, 40)
        Me.chkOpenNewTab.Name = "chkOpenNewTab"
        Me.chkOpenNewTab.Size = New System.Drawing.Size(139, 17)
        Me.chkOpenNewTab.TabIndex = 2
        Me.chkOpenNewTab.Text = "Open search in new tab"
        Me.chkOpenNewTab.UseVisualStyleBackColor = True
        '
        'lblSearchPrompt
        '
        Me.lblSearchPrompt.AutoSize = True
        Me.lblSearchPrompt.Location = New System.Drawing.Point(6, 16)
        Me.lblSearchPrompt.Name = "lblSearchPrompt"
        Me.lblSearchPrompt.Size = New System.Drawing.Size(80, 13)
        Me.lblSearchPrompt.TabIndex = 1
        Me.lblSearchPrompt.Text = "Search Engine:"
        '
        'cmbSearch
        '
        Me.cmbSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearch.FormattingEnabled = True
        Me.cmbSearch.Items.AddRange(New Object() {"Google", "Yahoo", "MSN"})
        Me.cmbSearch.Location = New System.Drawing.Point(87, 13)
        Me.cmbSearch.Name = "cmbSearch"
        Me.cmbSearch.Size = New System.Drawing.Size(193, 21)
        Me.cmbSearch.TabIndex = 0
        '
        'grpPrivacy
        '
        Me.grpPrivacy.Controls.Add(Me.chkClearOnClose)
        Me.grpPrivacy.Controls.Add(Me.chkAskBeforeDelete)
        Me.grpPrivacy.Location = New System.Drawing.Point(12, 160)
        Me.grpPrivacy.Name = "grpPrivacy"
        Me.grpPrivacy.Size = New System.Drawing.Size(286, 71)
        Me.grpPrivacy.TabIndex = 6
        Me.grpPrivacy.TabStop = False
        Me.grpPrivacy.Text = "Privacy"
        '
        'chkClearOnClose
        '
        Me.chkClearOnClose.AutoSize = True
        Me.chkClearOnClose.Location = New System.Drawing.Point(9, 42)
        Me.chkClearOnClose.Name = "chkClearOnClose"
        Me.chkClearOnClose.Size = New System.Drawing.Size(152, 17)
        Me.chkClearOnClose.TabIndex = 1
        Me.chkClearOnClose.Text = "Clear private data on close"
        Me.chkClearOnClose.UseVisualStyleBackColor = True
        '
        'chkAskBeforeDelete
        '
        Me.chkAskBeforeDelete.AutoSize = True
        Me.chkAskBeforeDelete.Checked = True
        Me.chkAskBeforeDelete.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAskBeforeDelete.Location = New System.Drawing.Point(9, 19)
        Me.chkAskBeforeDelete.Name = "chkAskBeforeDelete"
        Me.chkAskBeforeDelete.Size = New System.Drawing.Size(176, 17)
        Me.chkAskBeforeDelete.TabIndex = 0
        Me.chkAskBeforeDelete.Text = "Ask before clearing private data"
        Me.chkAskBeforeDelete.UseVisualStyleBackColor = True
        '
        'grpOther
        '
        Me.grpOther.Controls.Add(Me.chkPromptOnBlock)
        Me.grpOther.Controls.Add(Me.chkBlockPopups)
        Me.grpOther.Location = New System.Drawing.Point(12, 237)
        Me.grpOther.Name = "grpOther"
        Me.grpOther.Size = New System.Drawing.Size(286, 72)
        Me.grpOther.TabIndex = 7
        Me.grpOther.TabStop = False
        Me.grpOther.Text = "Other"
        '
        'chkPromptOnBlock
        '
        Me.chkPromptOnBlock.AutoSize = True
        Me.chkPromptOnBlock.Checked = True
        Me.chkPromptOnBlock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPromptOnBlock.Location = New System.Drawing.Point(32, 42)
        Me.chkPromptOnBlock.Name = "chkPromptOnBlock"
        Me.chkPromptOnBlock.Size = New System.Drawing.Size(207, 17)
        Me.chkPromptOnBlock.TabIndex = 1
        Me.chkPromptOnBlock.Text = "Prompt user when a pop-up is blocked"
        Me.chkPromptOnBlock.UseVisualStyleBackColor = True
        '
        'chkBlockPopups
        '
        Me.chkBlockPopups.AutoSize = True
        Me.chkBlockPopups.Location = New System.Drawing.Point(9, 19)
        Me.chkBlockPopups.Name = "chkBlockPopups"
        Me.chkBlockPopups.Size = New System.Drawing.Size(214, 17)
        Me.chkBlockPopups.TabIndex = 0
        Me.chkBlockPopups.Text = "Block all new window requests/pop-ups"
        Me.chkBlockPopups.UseVisualStyleBackColor = True
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(310, 351)
        Me.Controls.Add(Me.grpOther)
        Me.Controls.Add(Me.grpPrivacy)
        Me.Controls.Add(Me.grpSearch)
        Me.Controls.Add(Me.grpStartup)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        Me.grpStartup.ResumeLayout(False)
        Me.grpStartup.PerformLayout()
        Me.grpSearch.ResumeLayout(False)
        Me.grpSearch.PerformLayout()
        Me.grpPrivacy.ResumeLayout(False)
        Me.grpPrivacy.PerformLayout()
        Me.grpOther.ResumeLayout(False)
        Me.grpOther.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtHomepage As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents grpStartup As System.Windows.Forms.GroupBox
    Friend WithEvents grpSearch As System.Windows.Forms.GroupBox
    Friend WithEvents lblSearchPrompt As System.Windows.Forms.Label
    Friend WithEvents cmbSearch As System.Windows.Forms.ComboBox
    Friend WithEvents chkOpenNewTab As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableSearch As System.Windows.Forms.CheckBox
    Friend WithEvents grpPrivacy As System.Windows.Forms.GroupBox
    Friend WithEvents chkClearOnClose As System.Windows.Forms.CheckBox
    Friend WithEvents chkAskBeforeDelete As System.Windows.Forms.CheckBox
    Friend WithEvents grpOther As System.Windows.Forms.GroupBox
    Friend WithEvents chkBlockPopups As System.Windows.Forms.CheckBox
    Friend WithEvents chkPromptOnBlock As System.Windows.Forms.CheckBox
End Class
