<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Friend Partial Class MPCCreateProjFromMilesForm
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
	Public WithEvents TagSchedule As System.Windows.Forms.CheckBox
	Public WithEvents ProjectNameField As System.Windows.Forms.ComboBox
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Helpbutton_Renamed As System.Windows.Forms.Button
	Public WithEvents Picture2 As System.Windows.Forms.Panel
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MPCCreateProjFromMilesForm))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.TagSchedule = New System.Windows.Forms.CheckBox
		Me.ProjectNameField = New System.Windows.Forms.ComboBox
		Me.Check2 = New System.Windows.Forms.CheckBox
		Me.Check1 = New System.Windows.Forms.CheckBox
		Me.Picture2 = New System.Windows.Forms.Panel
		Me.Command1 = New System.Windows.Forms.Button
		Me.Command2 = New System.Windows.Forms.Button
		Me.Helpbutton_Renamed = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.Picture2.SuspendLayout()
		Me.SuspendLayout()
		'
		'TagSchedule
		'
		Me.TagSchedule.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me.TagSchedule.Cursor = System.Windows.Forms.Cursors.Default
		Me.TagSchedule.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TagSchedule.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TagSchedule.Location = New System.Drawing.Point(120, 112)
		Me.TagSchedule.Name = "TagSchedule"
		Me.TagSchedule.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TagSchedule.Size = New System.Drawing.Size(217, 25)
		Me.TagSchedule.TabIndex = 4
		Me.TagSchedule.Text = "Tag This Schedule for later Refresh"
		Me.TagSchedule.UseVisualStyleBackColor = False
		'
		'ProjectNameField
		'
		Me.ProjectNameField.BackColor = System.Drawing.SystemColors.Window
		Me.ProjectNameField.Cursor = System.Windows.Forms.Cursors.Default
		Me.ProjectNameField.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ProjectNameField.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ProjectNameField.Location = New System.Drawing.Point(120, 184)
		Me.ProjectNameField.Name = "ProjectNameField"
		Me.ProjectNameField.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ProjectNameField.Size = New System.Drawing.Size(276, 22)
		Me.ProjectNameField.TabIndex = 2
		Me.ProjectNameField.Text = "Select A Column"
		'
		'Check2
		'
		Me.Check2.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.Location = New System.Drawing.Point(120, 62)
		Me.Check2.Name = "Check2"
		Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check2.Size = New System.Drawing.Size(389, 26)
		Me.Check2.TabIndex = 1
		Me.Check2.Text = "Adjust row height in Microsoft Office Project as needed."
		Me.Check2.UseVisualStyleBackColor = False
		'
		'Check1
		'
		Me.Check1.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.Location = New System.Drawing.Point(120, 12)
		Me.Check1.Name = "Check1"
		Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check1.Size = New System.Drawing.Size(398, 25)
		Me.Check1.TabIndex = 0
		Me.Check1.Text = "Generate multiple Microsoft Office Project schedules for this Master Schedule."
		Me.Check1.UseVisualStyleBackColor = False
		'
		'Picture2
		'
		Me.Picture2.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(242, Byte), Integer))
		Me.Picture2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Picture2.Controls.Add(Me.Command1)
		Me.Picture2.Controls.Add(Me.Command2)
		Me.Picture2.Controls.Add(Me.Helpbutton_Renamed)
		Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture2.Location = New System.Drawing.Point(-3, 255)
		Me.Picture2.Name = "Picture2"
		Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture2.Size = New System.Drawing.Size(603, 43)
		Me.Picture2.TabIndex = 5
		Me.Picture2.TabStop = True
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(274, 9)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(191, 22)
		Me.Command1.TabIndex = 8
		Me.Command1.Text = "Create Microsoft Project Schedule (s)"
		Me.Command1.UseVisualStyleBackColor = False
		'
		'Command2
		'
		Me.Command2.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Location = New System.Drawing.Point(161, 8)
		Me.Command2.Name = "Command2"
		Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command2.Size = New System.Drawing.Size(89, 22)
		Me.Command2.TabIndex = 7
		Me.Command2.Text = "Cancel"
		Me.Command2.UseVisualStyleBackColor = False
		'
		'Helpbutton_Renamed
		'
		Me.Helpbutton_Renamed.BackColor = System.Drawing.SystemColors.Control
		Me.Helpbutton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
		Me.Helpbutton_Renamed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Helpbutton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Helpbutton_Renamed.Location = New System.Drawing.Point(54, 8)
		Me.Helpbutton_Renamed.Name = "Helpbutton_Renamed"
		Me.Helpbutton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Helpbutton_Renamed.Size = New System.Drawing.Size(82, 22)
		Me.Helpbutton_Renamed.TabIndex = 6
		Me.Helpbutton_Renamed.Text = "Help"
		Me.Helpbutton_Renamed.UseVisualStyleBackColor = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(120, 163)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(306, 17)
		Me.Label1.TabIndex = 3
		Me.Label1.Text = "Map this column to the Microsoft Office Project Name field:"
		'
		'MPCCreateProjFromMilesForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me.ClientSize = New System.Drawing.Size(599, 297)
		Me.ControlBox = False
		Me.Controls.Add(Me.TagSchedule)
		Me.Controls.Add(Me.ProjectNameField)
		Me.Controls.Add(Me.Check2)
		Me.Controls.Add(Me.Check1)
		Me.Controls.Add(Me.Picture2)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 30)
		Me.Name = "MPCCreateProjFromMilesForm"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Milestones to Project Export Options"
		Me.Picture2.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
