<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmcodedsymbolswithslips
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents picture2 As System.Windows.Forms.PictureBox
    Public WithEvents btnFinish As System.Windows.Forms.Button
    Public WithEvents btnNext As System.Windows.Forms.Button
    Public WithEvents btnBack As System.Windows.Forms.Button
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents btnMainMenu As System.Windows.Forms.Button
    Public WithEvents Picture4 As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmcodedsymbolswithslips))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnFinish = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnMainMenu = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.picture2 = New System.Windows.Forms.PictureBox()
        Me.Picture4 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbcodedsymbolscolumnheading = New System.Windows.Forms.TextBox()
        Me.cbMilestoneLevel = New System.Windows.Forms.ComboBox()
        Me.Picture5 = New System.Windows.Forms.Panel()
        CType(Me.picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture4.SuspendLayout()
        Me.Picture5.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(244, 14)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(64, 22)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.btnCancel, "Cancel - Do not create presentation schedule.")
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnFinish
        '
        Me.btnFinish.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnFinish.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnFinish.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnFinish.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnFinish.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnFinish.Location = New System.Drawing.Point(496, 14)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnFinish.Size = New System.Drawing.Size(64, 22)
        Me.btnFinish.TabIndex = 9
        Me.btnFinish.Text = "Finish"
        Me.ToolTip1.SetToolTip(Me.btnFinish, "Finish - Make the presentation schedule")
        Me.btnFinish.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnNext.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNext.Location = New System.Drawing.Point(433, 14)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnNext.Size = New System.Drawing.Size(64, 22)
        Me.btnNext.TabIndex = 8
        Me.btnNext.Text = "Next >"
        Me.ToolTip1.SetToolTip(Me.btnNext, "Next screen")
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBack.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBack.Location = New System.Drawing.Point(370, 14)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBack.Size = New System.Drawing.Size(64, 22)
        Me.btnBack.TabIndex = 7
        Me.btnBack.Text = "< Back"
        Me.ToolTip1.SetToolTip(Me.btnBack, "Previous screen")
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'btnMainMenu
        '
        Me.btnMainMenu.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnMainMenu.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnMainMenu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnMainMenu.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnMainMenu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMainMenu.Location = New System.Drawing.Point(307, 14)
        Me.btnMainMenu.Name = "btnMainMenu"
        Me.btnMainMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMainMenu.Size = New System.Drawing.Size(64, 22)
        Me.btnMainMenu.TabIndex = 5
        Me.btnMainMenu.Text = "| <<"
        Me.ToolTip1.SetToolTip(Me.btnMainMenu, "Start Over")
        Me.btnMainMenu.UseVisualStyleBackColor = False
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnHelp.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnHelp.Location = New System.Drawing.Point(60, 14)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnHelp.Size = New System.Drawing.Size(64, 22)
        Me.btnHelp.TabIndex = 10
        Me.btnHelp.Text = "Help"
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Get help for this wizard panel.")
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'picture2
        '
        Me.picture2.BackColor = System.Drawing.Color.White
        Me.picture2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picture2.Location = New System.Drawing.Point(40, 158)
        Me.picture2.Name = "picture2"
        Me.picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picture2.Size = New System.Drawing.Size(570, 417)
        Me.picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picture2.TabIndex = 12
        Me.picture2.TabStop = False
        '
        'Picture4
        '
        Me.Picture4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Picture4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture4.Controls.Add(Me.btnHelp)
        Me.Picture4.Controls.Add(Me.btnFinish)
        Me.Picture4.Controls.Add(Me.btnMainMenu)
        Me.Picture4.Controls.Add(Me.btnNext)
        Me.Picture4.Controls.Add(Me.btnCancel)
        Me.Picture4.Controls.Add(Me.btnBack)
        Me.Picture4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture4.Location = New System.Drawing.Point(0, 581)
        Me.Picture4.Name = "Picture4"
        Me.Picture4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture4.Size = New System.Drawing.Size(653, 42)
        Me.Picture4.TabIndex = 10
        Me.Picture4.TabStop = True
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Location = New System.Drawing.Point(34, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(139, 18)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Column Heading"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(34, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(114, 18)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Level (1-3)"
        '
        'tbcodedsymbolscolumnheading
        '
        Me.tbcodedsymbolscolumnheading.AcceptsReturn = True
        Me.tbcodedsymbolscolumnheading.BackColor = System.Drawing.SystemColors.HighlightText
        Me.tbcodedsymbolscolumnheading.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbcodedsymbolscolumnheading.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tbcodedsymbolscolumnheading.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbcodedsymbolscolumnheading.Location = New System.Drawing.Point(37, 92)
        Me.tbcodedsymbolscolumnheading.MaxLength = 0
        Me.tbcodedsymbolscolumnheading.Name = "tbcodedsymbolscolumnheading"
        Me.tbcodedsymbolscolumnheading.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbcodedsymbolscolumnheading.Size = New System.Drawing.Size(336, 23)
        Me.tbcodedsymbolscolumnheading.TabIndex = 1
        Me.tbcodedsymbolscolumnheading.Text = " "
        '
        'cbMilestoneLevel
        '
        Me.cbMilestoneLevel.BackColor = System.Drawing.SystemColors.HighlightText
        Me.cbMilestoneLevel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbMilestoneLevel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbMilestoneLevel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbMilestoneLevel.Location = New System.Drawing.Point(37, 38)
        Me.cbMilestoneLevel.Name = "cbMilestoneLevel"
        Me.cbMilestoneLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbMilestoneLevel.Size = New System.Drawing.Size(173, 23)
        Me.cbMilestoneLevel.TabIndex = 16
        Me.cbMilestoneLevel.Tag = "CodedSummaryDropDown2"
        Me.cbMilestoneLevel.Text = "none"
        '
        'Picture5
        '
        Me.Picture5.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Picture5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture5.Controls.Add(Me.cbMilestoneLevel)
        Me.Picture5.Controls.Add(Me.tbcodedsymbolscolumnheading)
        Me.Picture5.Controls.Add(Me.Label1)
        Me.Picture5.Controls.Add(Me.Label7)
        Me.Picture5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture5.Location = New System.Drawing.Point(-1, -2)
        Me.Picture5.Name = "Picture5"
        Me.Picture5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture5.Size = New System.Drawing.Size(653, 152)
        Me.Picture5.TabIndex = 0
        Me.Picture5.TabStop = True
        '
        'frmcodedsymbolswithslips
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(651, 622)
        Me.Controls.Add(Me.picture2)
        Me.Controls.Add(Me.Picture5)
        Me.Controls.Add(Me.Picture4)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(36, 140)
        Me.MaximizeBox = False
        Me.Name = "frmcodedsymbolswithslips"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Project to Milestones Wizard - Coded Symbols With Slips"
        Me.TopMost = True
        CType(Me.picture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture4.ResumeLayout(False)
        Me.Picture5.ResumeLayout(False)
        Me.Picture5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents tbcodedsymbolscolumnheading As System.Windows.Forms.TextBox
    Public WithEvents cbMilestoneLevel As System.Windows.Forms.ComboBox
    Public WithEvents Picture5 As System.Windows.Forms.Panel
    Public WithEvents btnHelp As System.Windows.Forms.Button
End Class
