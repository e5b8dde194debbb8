<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardColorTheme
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
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardColorTheme))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.CBColorThemeShading = New System.Windows.Forms.ComboBox()
		Me.CBcolortheme = New System.Windows.Forms.ComboBox()
		Me.CHKHighlights = New System.Windows.Forms.CheckBox()
		Me.CHKLeaveOutGridlines = New System.Windows.Forms.CheckBox()
		Me.CHKToolBoxColors = New System.Windows.Forms.CheckBox()
		Me.picture2 = New System.Windows.Forms.PictureBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
		Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
		Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		CType(Me.picture2,System.ComponentModel.ISupportInitialize).BeginInit
		Me.GroupBox1.SuspendLayout
		Me.GroupBox2.SuspendLayout
		Me.SuspendLayout
		'
		'ToolTip1
		'
		Me.ToolTip1.IsBalloon = true
		'
		'CBColorThemeShading
		'
		Me.CBColorThemeShading.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.CBColorThemeShading.FormattingEnabled = true
		Me.CBColorThemeShading.Items.AddRange(New Object() {"Use Outline Shading", "Use Schedule Shading", "No Task Row Shading"})
		Me.CBColorThemeShading.Location = New System.Drawing.Point(25, 63)
		Me.CBColorThemeShading.Name = "CBColorThemeShading"
		Me.CBColorThemeShading.Size = New System.Drawing.Size(277, 21)
		Me.CBColorThemeShading.TabIndex = 43
		Me.ToolTip1.SetToolTip(Me.CBColorThemeShading, "Options for color theme shading")
		'
		'CBcolortheme
		'
		Me.CBcolortheme.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.CBcolortheme.FormattingEnabled = true
		Me.CBcolortheme.Location = New System.Drawing.Point(25, 25)
		Me.CBcolortheme.Name = "CBcolortheme"
		Me.CBcolortheme.Size = New System.Drawing.Size(277, 21)
		Me.CBcolortheme.TabIndex = 42
		Me.CBcolortheme.Text = "none"
		Me.ToolTip1.SetToolTip(Me.CBcolortheme, "List of available color themes.")
		'
		'CHKHighlights
		'
		Me.CHKHighlights.BackColor = System.Drawing.Color.Transparent
		Me.CHKHighlights.Checked = true
		Me.CHKHighlights.CheckState = System.Windows.Forms.CheckState.Checked
		Me.CHKHighlights.Cursor = System.Windows.Forms.Cursors.Default
		Me.CHKHighlights.Font = New System.Drawing.Font("Calibri", 11.25!)
		Me.CHKHighlights.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CHKHighlights.Location = New System.Drawing.Point(156, 23)
		Me.CHKHighlights.Name = "CHKHighlights"
		Me.CHKHighlights.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CHKHighlights.Size = New System.Drawing.Size(179, 22)
		Me.CHKHighlights.TabIndex = 47
		Me.CHKHighlights.Tag = "showlegend"
		Me.CHKHighlights.Text = "Highlights && shadows"
		Me.ToolTip1.SetToolTip(Me.CHKHighlights, "Choose to add highlights and shadows.")
		Me.CHKHighlights.UseVisualStyleBackColor = false
		'
		'CHKLeaveOutGridlines
		'
		Me.CHKLeaveOutGridlines.AutoSize = true
		Me.CHKLeaveOutGridlines.BackColor = System.Drawing.Color.Transparent
		Me.CHKLeaveOutGridlines.Font = New System.Drawing.Font("Calibri", 11.25!)
		Me.CHKLeaveOutGridlines.Location = New System.Drawing.Point(10, 23)
		Me.CHKLeaveOutGridlines.Name = "CHKLeaveOutGridlines"
		Me.CHKLeaveOutGridlines.Size = New System.Drawing.Size(144, 22)
		Me.CHKLeaveOutGridlines.TabIndex = 46
		Me.CHKLeaveOutGridlines.Text = "Leave out gridlines"
		Me.ToolTip1.SetToolTip(Me.CHKLeaveOutGridlines, "Select to omit gridlines " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when color theme is applied.")
		Me.CHKLeaveOutGridlines.UseVisualStyleBackColor = false
		'
		'CHKToolBoxColors
		'
		Me.CHKToolBoxColors.AutoSize = true
		Me.CHKToolBoxColors.BackColor = System.Drawing.Color.Transparent
		Me.CHKToolBoxColors.Font = New System.Drawing.Font("Calibri", 11.25!)
		Me.CHKToolBoxColors.Location = New System.Drawing.Point(10, 61)
		Me.CHKToolBoxColors.Name = "CHKToolBoxColors"
		Me.CHKToolBoxColors.Size = New System.Drawing.Size(164, 22)
		Me.CHKToolBoxColors.TabIndex = 45
		Me.CHKToolBoxColors.Text = "Include toolbox colors"
		Me.ToolTip1.SetToolTip(Me.CHKToolBoxColors, "Select if toolbox colors should " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "be used when color theme is applied.")
		Me.CHKToolBoxColors.UseVisualStyleBackColor = false
		'
		'picture2
		'
		Me.picture2.BackColor = System.Drawing.Color.White
		Me.picture2.Cursor = System.Windows.Forms.Cursors.Default
		Me.picture2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.picture2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picture2.Location = New System.Drawing.Point(16, 40)
		Me.picture2.Name = "picture2"
		Me.picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picture2.Size = New System.Drawing.Size(696, 461)
		Me.picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.picture2.TabIndex = 15
		Me.picture2.TabStop = false
		'
		'Label1
		'
		Me.Label1.AutoSize = true
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Calibri", 14.25!)
		Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.Label1.Location = New System.Drawing.Point(165, 11)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(399, 23)
		Me.Label1.TabIndex = 167
		Me.Label1.Text = "Project to Milestones Wizard - Apply a color theme"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'WIZFINISHBUTTON
		'
		Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
		Me.WIZFINISHBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13!)
		Me.WIZFINISHBUTTON.ForeColor = System.Drawing.Color.Black
		Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(622, 670)
		Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
		Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(90, 29)
		Me.WIZFINISHBUTTON.TabIndex = 259
		Me.WIZFINISHBUTTON.Text = "finish"
		Me.WIZFINISHBUTTON.UseVisualStyleBackColor = true
		'
		'WIZCANCELBUTTON
		'
		Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
		Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13!)
		Me.WIZCANCELBUTTON.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer))
		Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(319, 670)
		Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
		Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(90, 29)
		Me.WIZCANCELBUTTON.TabIndex = 258
		Me.WIZCANCELBUTTON.Text = "cancel"
		Me.WIZCANCELBUTTON.UseVisualStyleBackColor = true
		'
		'WIZBACKBUTTON
		'
		Me.WIZBACKBUTTON.FlatAppearance.BorderSize = 0
		Me.WIZBACKBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.WIZBACKBUTTON.Font = New System.Drawing.Font("Calibri", 13!)
		Me.WIZBACKBUTTON.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer))
		Me.WIZBACKBUTTON.Location = New System.Drawing.Point(16, 670)
		Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
		Me.WIZBACKBUTTON.Size = New System.Drawing.Size(90, 29)
		Me.WIZBACKBUTTON.TabIndex = 256
		Me.WIZBACKBUTTON.Text = "<< back"
		Me.WIZBACKBUTTON.UseVisualStyleBackColor = true
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.CBColorThemeShading)
		Me.GroupBox1.Controls.Add(Me.CBcolortheme)
		Me.GroupBox1.Font = New System.Drawing.Font("Calibri", 11.25!)
		Me.GroupBox1.Location = New System.Drawing.Point(16, 509)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(345, 138)
		Me.GroupBox1.TabIndex = 260
		Me.GroupBox1.TabStop = false
		Me.GroupBox1.Text = "Pick a theme"
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.CHKLeaveOutGridlines)
		Me.GroupBox2.Controls.Add(Me.CHKHighlights)
		Me.GroupBox2.Controls.Add(Me.CHKToolBoxColors)
		Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 11.25!)
		Me.GroupBox2.Location = New System.Drawing.Point(371, 513)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(341, 134)
		Me.GroupBox2.TabIndex = 261
		Me.GroupBox2.TabStop = false
		Me.GroupBox2.Text = "Options"
		'
		'FormWizardColorTheme
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(728, 706)
		Me.ControlBox = false
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.WIZFINISHBUTTON)
		Me.Controls.Add(Me.WIZCANCELBUTTON)
		Me.Controls.Add(Me.WIZBACKBUTTON)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.picture2)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
		Me.MaximizeBox = false
		Me.MinimizeBox = false
		Me.Name = "FormWizardColorTheme"
		Me.Text = "  "
		Me.TopMost = true
		CType(Me.picture2,System.ComponentModel.ISupportInitialize).EndInit
		Me.GroupBox1.ResumeLayout(false)
		Me.GroupBox2.ResumeLayout(false)
		Me.GroupBox2.PerformLayout
		Me.ResumeLayout(false)
		Me.PerformLayout

End Sub
	Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents CBColorThemeShading As System.Windows.Forms.ComboBox
	Friend WithEvents CBcolortheme As System.Windows.Forms.ComboBox
	Public WithEvents CHKHighlights As System.Windows.Forms.CheckBox
	Friend WithEvents CHKLeaveOutGridlines As System.Windows.Forms.CheckBox
	Friend WithEvents CHKToolBoxColors As System.Windows.Forms.CheckBox
	Public WithEvents picture2 As System.Windows.Forms.PictureBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
	Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
	Friend WithEvents WIZBACKBUTTON As System.Windows.Forms.Button
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
