<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCreateProjFromMiles
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCreateProjFromMiles))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SetPercentComplete = New System.Windows.Forms.CheckBox
        Me.CBBreakUpAllIndMilestones = New System.Windows.Forms.CheckBox
        Me.CBTagSchedule = New System.Windows.Forms.CheckBox
        Me.CBProjectNameField = New System.Windows.Forms.ComboBox
        Me.CBAdjustRowHeight = New System.Windows.Forms.CheckBox
        Me.CBGenerateMultiple = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.WIZHELPBUTTON = New System.Windows.Forms.Button
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button
        Me.WIZCREATESCHEDBUTTON = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'SetPercentComplete
        '
        Me.SetPercentComplete.BackColor = System.Drawing.Color.Transparent
        Me.SetPercentComplete.Cursor = System.Windows.Forms.Cursors.Default
        Me.SetPercentComplete.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SetPercentComplete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SetPercentComplete.Location = New System.Drawing.Point(125, 161)
        Me.SetPercentComplete.Name = "SetPercentComplete"
        Me.SetPercentComplete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SetPercentComplete.Size = New System.Drawing.Size(389, 26)
        Me.SetPercentComplete.TabIndex = 5
        Me.SetPercentComplete.Text = "Set % complete in Project"
        Me.ToolTip1.SetToolTip(Me.SetPercentComplete, "Adjust row height in Microsoft Office Project as needed.")
        Me.SetPercentComplete.UseVisualStyleBackColor = False
        '
        'CBBreakUpAllIndMilestones
        '
        Me.CBBreakUpAllIndMilestones.BackColor = System.Drawing.Color.Transparent
        Me.CBBreakUpAllIndMilestones.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBBreakUpAllIndMilestones.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBBreakUpAllIndMilestones.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CBBreakUpAllIndMilestones.Location = New System.Drawing.Point(125, 116)
        Me.CBBreakUpAllIndMilestones.Name = "CBBreakUpAllIndMilestones"
        Me.CBBreakUpAllIndMilestones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBBreakUpAllIndMilestones.Size = New System.Drawing.Size(367, 25)
        Me.CBBreakUpAllIndMilestones.TabIndex = 4
        Me.CBBreakUpAllIndMilestones.Text = "Place all independent milestones on separate tasks in Project"
        Me.ToolTip1.SetToolTip(Me.CBBreakUpAllIndMilestones, "Force independent milestones to be on separate tasks in Microsoft Project.")
        Me.CBBreakUpAllIndMilestones.UseVisualStyleBackColor = False
        '
        'CBTagSchedule
        '
        Me.CBTagSchedule.BackColor = System.Drawing.Color.Transparent
        Me.CBTagSchedule.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBTagSchedule.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBTagSchedule.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CBTagSchedule.Location = New System.Drawing.Point(125, 207)
        Me.CBTagSchedule.Name = "CBTagSchedule"
        Me.CBTagSchedule.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBTagSchedule.Size = New System.Drawing.Size(217, 25)
        Me.CBTagSchedule.TabIndex = 3
        Me.CBTagSchedule.Text = "Tag This Schedule for later Refresh"
        Me.ToolTip1.SetToolTip(Me.CBTagSchedule, "Add tags to this Milestones Professional schedule using the new UniqueIDs created" & _
                " in Project.")
        Me.CBTagSchedule.UseVisualStyleBackColor = False
        '
        'CBProjectNameField
        '
        Me.CBProjectNameField.BackColor = System.Drawing.SystemColors.Window
        Me.CBProjectNameField.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBProjectNameField.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBProjectNameField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBProjectNameField.Location = New System.Drawing.Point(98, 85)
        Me.CBProjectNameField.Name = "CBProjectNameField"
        Me.CBProjectNameField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBProjectNameField.Size = New System.Drawing.Size(389, 22)
        Me.CBProjectNameField.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.CBProjectNameField, "The column in Milestones which will be used for the task name in Project.")
        '
        'CBAdjustRowHeight
        '
        Me.CBAdjustRowHeight.BackColor = System.Drawing.Color.Transparent
        Me.CBAdjustRowHeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBAdjustRowHeight.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBAdjustRowHeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CBAdjustRowHeight.Location = New System.Drawing.Point(124, 252)
        Me.CBAdjustRowHeight.Name = "CBAdjustRowHeight"
        Me.CBAdjustRowHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBAdjustRowHeight.Size = New System.Drawing.Size(389, 26)
        Me.CBAdjustRowHeight.TabIndex = 2
        Me.CBAdjustRowHeight.Text = "Adjust row height in Microsoft Office Project as needed."
        Me.ToolTip1.SetToolTip(Me.CBAdjustRowHeight, "Adjust row height in Microsoft Office Project as needed.")
        Me.CBAdjustRowHeight.UseVisualStyleBackColor = False
        '
        'CBGenerateMultiple
        '
        Me.CBGenerateMultiple.BackColor = System.Drawing.Color.Transparent
        Me.CBGenerateMultiple.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBGenerateMultiple.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBGenerateMultiple.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CBGenerateMultiple.Location = New System.Drawing.Point(125, 298)
        Me.CBGenerateMultiple.Name = "CBGenerateMultiple"
        Me.CBGenerateMultiple.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBGenerateMultiple.Size = New System.Drawing.Size(479, 19)
        Me.CBGenerateMultiple.TabIndex = 1
        Me.CBGenerateMultiple.Text = "This is a Milestones master schedule.  Generate multiple Project schedules."
        Me.ToolTip1.SetToolTip(Me.CBGenerateMultiple, "If a Milestones Professional master schedule is exported, generate one Microsoft " & _
                "Project file for each file in the master schedule.")
        Me.CBGenerateMultiple.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(94, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(411, 22)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Map this Milestones column to the Microsoft Project Name field:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label10.Location = New System.Drawing.Point(161, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(307, 28)
        Me.Label10.TabIndex = 250
        Me.Label10.Text = "Create Microsoft Project Schedule"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'WIZHELPBUTTON
        '
        Me.WIZHELPBUTTON.BackColor = System.Drawing.Color.White
        Me.WIZHELPBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZHELPBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZHELPBUTTON.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZHELPBUTTON.ForeColor = System.Drawing.Color.Black
        Me.WIZHELPBUTTON.Location = New System.Drawing.Point(30, 352)
        Me.WIZHELPBUTTON.Name = "WIZHELPBUTTON"
        Me.WIZHELPBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZHELPBUTTON.TabIndex = 277
        Me.WIZHELPBUTTON.Text = "Help"
        Me.WIZHELPBUTTON.UseVisualStyleBackColor = False
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.BackColor = System.Drawing.Color.White
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCANCELBUTTON.ForeColor = System.Drawing.Color.Black
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(219, 352)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZCANCELBUTTON.TabIndex = 278
        Me.WIZCANCELBUTTON.Text = "Cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = False
        '
        'WIZCREATESCHEDBUTTON
        '
        Me.WIZCREATESCHEDBUTTON.BackColor = System.Drawing.Color.White
        Me.WIZCREATESCHEDBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCREATESCHEDBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCREATESCHEDBUTTON.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCREATESCHEDBUTTON.ForeColor = System.Drawing.Color.Black
        Me.WIZCREATESCHEDBUTTON.Location = New System.Drawing.Point(379, 352)
        Me.WIZCREATESCHEDBUTTON.Name = "WIZCREATESCHEDBUTTON"
        Me.WIZCREATESCHEDBUTTON.Size = New System.Drawing.Size(287, 29)
        Me.WIZCREATESCHEDBUTTON.TabIndex = 279
        Me.WIZCREATESCHEDBUTTON.Text = "Create Microsoft Project schedule"
        Me.WIZCREATESCHEDBUTTON.UseVisualStyleBackColor = False
        '
        'FormCreateProjFromMiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(678, 407)
        Me.Controls.Add(Me.WIZCREATESCHEDBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZHELPBUTTON)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.SetPercentComplete)
        Me.Controls.Add(Me.CBBreakUpAllIndMilestones)
        Me.Controls.Add(Me.CBTagSchedule)
        Me.Controls.Add(Me.CBProjectNameField)
        Me.Controls.Add(Me.CBAdjustRowHeight)
        Me.Controls.Add(Me.CBGenerateMultiple)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCreateProjFromMiles"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents SetPercentComplete As System.Windows.Forms.CheckBox
    Public WithEvents CBBreakUpAllIndMilestones As System.Windows.Forms.CheckBox
    Public WithEvents CBTagSchedule As System.Windows.Forms.CheckBox
    Public WithEvents CBProjectNameField As System.Windows.Forms.ComboBox
    Public WithEvents CBAdjustRowHeight As System.Windows.Forms.CheckBox
    Public WithEvents CBGenerateMultiple As System.Windows.Forms.CheckBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents WIZHELPBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCREATESCHEDBUTTON As System.Windows.Forms.Button
#End Region
End Class
