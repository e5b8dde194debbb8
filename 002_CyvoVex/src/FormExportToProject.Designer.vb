<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormExportToProject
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormExportToProject))
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SetPercentComplete = New System.Windows.Forms.CheckBox()
        Me.CBBreakUpAllIndMilestones = New System.Windows.Forms.CheckBox()
        Me.CBTagSchedule = New System.Windows.Forms.CheckBox()
        Me.CBProjectNameField = New System.Windows.Forms.ComboBox()
        Me.CBAdjustRowHeight = New System.Windows.Forms.CheckBox()
        Me.CBGenerateMultiple = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WIZCREATESCHEDBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZHELPBUTTON = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label10.Location = New System.Drawing.Point(244, 14)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(315, 28)
        Me.Label10.TabIndex = 261
        Me.Label10.Text = "Create Microsoft Project Schedule  "
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SetPercentComplete
        '
        Me.SetPercentComplete.BackColor = System.Drawing.Color.Transparent
        Me.SetPercentComplete.Cursor = System.Windows.Forms.Cursors.Default
        Me.SetPercentComplete.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SetPercentComplete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SetPercentComplete.Location = New System.Drawing.Point(198, 166)
        Me.SetPercentComplete.Name = "SetPercentComplete"
        Me.SetPercentComplete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SetPercentComplete.Size = New System.Drawing.Size(389, 26)
        Me.SetPercentComplete.TabIndex = 256
        Me.SetPercentComplete.Text = "Set % complete in Project"
        Me.SetPercentComplete.UseVisualStyleBackColor = False
        '
        'CBBreakUpAllIndMilestones
        '
        Me.CBBreakUpAllIndMilestones.BackColor = System.Drawing.Color.Transparent
        Me.CBBreakUpAllIndMilestones.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBBreakUpAllIndMilestones.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBBreakUpAllIndMilestones.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CBBreakUpAllIndMilestones.Location = New System.Drawing.Point(198, 121)
        Me.CBBreakUpAllIndMilestones.Name = "CBBreakUpAllIndMilestones"
        Me.CBBreakUpAllIndMilestones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBBreakUpAllIndMilestones.Size = New System.Drawing.Size(367, 25)
        Me.CBBreakUpAllIndMilestones.TabIndex = 255
        Me.CBBreakUpAllIndMilestones.Text = "Place all independent milestones on separate tasks in Project"
        Me.CBBreakUpAllIndMilestones.UseVisualStyleBackColor = False
        '
        'CBTagSchedule
        '
        Me.CBTagSchedule.BackColor = System.Drawing.Color.Transparent
        Me.CBTagSchedule.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBTagSchedule.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBTagSchedule.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CBTagSchedule.Location = New System.Drawing.Point(198, 212)
        Me.CBTagSchedule.Name = "CBTagSchedule"
        Me.CBTagSchedule.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBTagSchedule.Size = New System.Drawing.Size(217, 25)
        Me.CBTagSchedule.TabIndex = 254
        Me.CBTagSchedule.Text = "Tag This Schedule for later Refresh"
        Me.CBTagSchedule.UseVisualStyleBackColor = False
        '
        'CBProjectNameField
        '
        Me.CBProjectNameField.BackColor = System.Drawing.SystemColors.Window
        Me.CBProjectNameField.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBProjectNameField.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBProjectNameField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBProjectNameField.Location = New System.Drawing.Point(171, 90)
        Me.CBProjectNameField.Name = "CBProjectNameField"
        Me.CBProjectNameField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBProjectNameField.Size = New System.Drawing.Size(389, 22)
        Me.CBProjectNameField.TabIndex = 251
        '
        'CBAdjustRowHeight
        '
        Me.CBAdjustRowHeight.BackColor = System.Drawing.Color.Transparent
        Me.CBAdjustRowHeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBAdjustRowHeight.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBAdjustRowHeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CBAdjustRowHeight.Location = New System.Drawing.Point(197, 257)
        Me.CBAdjustRowHeight.Name = "CBAdjustRowHeight"
        Me.CBAdjustRowHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBAdjustRowHeight.Size = New System.Drawing.Size(389, 26)
        Me.CBAdjustRowHeight.TabIndex = 253
        Me.CBAdjustRowHeight.Text = "Adjust row height in Microsoft Office Project as needed."
        Me.CBAdjustRowHeight.UseVisualStyleBackColor = False
        '
        'CBGenerateMultiple
        '
        Me.CBGenerateMultiple.BackColor = System.Drawing.Color.Transparent
        Me.CBGenerateMultiple.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBGenerateMultiple.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBGenerateMultiple.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CBGenerateMultiple.Location = New System.Drawing.Point(198, 303)
        Me.CBGenerateMultiple.Name = "CBGenerateMultiple"
        Me.CBGenerateMultiple.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBGenerateMultiple.Size = New System.Drawing.Size(479, 19)
        Me.CBGenerateMultiple.TabIndex = 252
        Me.CBGenerateMultiple.Text = "This is a Milestones master schedule.  Generate multiple Project schedules."
        Me.CBGenerateMultiple.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(167, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(411, 22)
        Me.Label1.TabIndex = 257
        Me.Label1.Text = "Map this Milestones column to the Microsoft Project Name field:"
        '
        'WIZCREATESCHEDBUTTON
        '
        Me.WIZCREATESCHEDBUTTON.BackColor = System.Drawing.Color.White
        Me.WIZCREATESCHEDBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCREATESCHEDBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCREATESCHEDBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCREATESCHEDBUTTON.ForeColor = System.Drawing.Color.Black
        Me.WIZCREATESCHEDBUTTON.Location = New System.Drawing.Point(450, 357)
        Me.WIZCREATESCHEDBUTTON.Name = "WIZCREATESCHEDBUTTON"
        Me.WIZCREATESCHEDBUTTON.Size = New System.Drawing.Size(252, 29)
        Me.WIZCREATESCHEDBUTTON.TabIndex = 282
        Me.WIZCREATESCHEDBUTTON.Text = "create schedule"
        Me.WIZCREATESCHEDBUTTON.UseVisualStyleBackColor = False
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.BackColor = System.Drawing.Color.White
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCANCELBUTTON.ForeColor = System.Drawing.Color.Black
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(273, 357)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZCANCELBUTTON.TabIndex = 281
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = False
        '
        'WIZHELPBUTTON
        '
        Me.WIZHELPBUTTON.BackColor = System.Drawing.Color.White
        Me.WIZHELPBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZHELPBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZHELPBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZHELPBUTTON.ForeColor = System.Drawing.Color.Black
        Me.WIZHELPBUTTON.Location = New System.Drawing.Point(84, 357)
        Me.WIZHELPBUTTON.Name = "WIZHELPBUTTON"
        Me.WIZHELPBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZHELPBUTTON.TabIndex = 280
        Me.WIZHELPBUTTON.Text = "help"
        Me.WIZHELPBUTTON.UseVisualStyleBackColor = False
        '
        'FormExportToProject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(788, 408)
        Me.ControlBox = False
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
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormExportToProject"
        Me.Text = "  "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents Label10 As Label
    Public WithEvents SetPercentComplete As CheckBox
    Public WithEvents CBBreakUpAllIndMilestones As CheckBox
    Public WithEvents CBTagSchedule As CheckBox
    Public WithEvents CBProjectNameField As ComboBox
    Public WithEvents CBAdjustRowHeight As CheckBox
    Public WithEvents CBGenerateMultiple As CheckBox
    Public WithEvents Label1 As Label
    Friend WithEvents WIZCREATESCHEDBUTTON As Button
    Friend WithEvents WIZCANCELBUTTON As Button
    Friend WithEvents WIZHELPBUTTON As Button
End Class
