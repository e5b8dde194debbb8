<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormAppendTaskOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAppendTaskOptions))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RBAppendAllTasks = New System.Windows.Forms.RadioButton()
        Me.RBAppendTasksWithFlag = New System.Windows.Forms.RadioButton()
        Me.BTNCustomize = New System.Windows.Forms.Button()
        Me.CBFlagged = New System.Windows.Forms.ComboBox()
        Me.RBAppendAtBottom = New System.Windows.Forms.RadioButton()
        Me.RBAddorMergeonSpecifiedRow = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GRPTasks = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GRPAddTasks = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CBMilestonesRowToAppend = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.GRPTasks.SuspendLayout()
        Me.GRPAddTasks.SuspendLayout()
        Me.SuspendLayout()
        '
        'RBAppendAllTasks
        '
        Me.RBAppendAllTasks.AutoSize = True
        Me.RBAppendAllTasks.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RBAppendAllTasks.ForeColor = System.Drawing.Color.Black
        Me.RBAppendAllTasks.Location = New System.Drawing.Point(27, 67)
        Me.RBAppendAllTasks.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RBAppendAllTasks.Name = "RBAppendAllTasks"
        Me.RBAppendAllTasks.Size = New System.Drawing.Size(70, 19)
        Me.RBAppendAllTasks.TabIndex = 1
        Me.RBAppendAllTasks.TabStop = True
        Me.RBAppendAllTasks.Text = "All Tasks"
        Me.ToolTip1.SetToolTip(Me.RBAppendAllTasks, "Add all tasks which are not already on the schedule.")
        Me.RBAppendAllTasks.UseVisualStyleBackColor = True
        '
        'RBAppendTasksWithFlag
        '
        Me.RBAppendTasksWithFlag.AutoSize = True
        Me.RBAppendTasksWithFlag.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RBAppendTasksWithFlag.ForeColor = System.Drawing.Color.Black
        Me.RBAppendTasksWithFlag.Location = New System.Drawing.Point(224, 64)
        Me.RBAppendTasksWithFlag.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RBAppendTasksWithFlag.Name = "RBAppendTasksWithFlag"
        Me.RBAppendTasksWithFlag.Size = New System.Drawing.Size(127, 19)
        Me.RBAppendTasksWithFlag.TabIndex = 2
        Me.RBAppendTasksWithFlag.TabStop = True
        Me.RBAppendTasksWithFlag.Text = "Tasks with this flag:"
        Me.ToolTip1.SetToolTip(Me.RBAppendTasksWithFlag, "Add only tasks with this flag field set to Yes.")
        Me.RBAppendTasksWithFlag.UseVisualStyleBackColor = True
        '
        'BTNCustomize
        '
        Me.BTNCustomize.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.BTNCustomize.FlatAppearance.BorderSize = 0
        Me.BTNCustomize.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNCustomize.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTNCustomize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTNCustomize.Location = New System.Drawing.Point(46, 384)
        Me.BTNCustomize.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTNCustomize.Name = "BTNCustomize"
        Me.BTNCustomize.Size = New System.Drawing.Size(400, 28)
        Me.BTNCustomize.TabIndex = 7
        Me.BTNCustomize.Text = "Customize symbology"
        Me.ToolTip1.SetToolTip(Me.BTNCustomize, "Pick the Microsoft Project date fields to add, and choose their corresponding Mil" &
        "estones symbols and bars.")
        Me.BTNCustomize.UseVisualStyleBackColor = False
        '
        'CBFlagged
        '
        Me.CBFlagged.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBFlagged.FormattingEnabled = True
        Me.CBFlagged.Items.AddRange(New Object() {"Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7"})
        Me.CBFlagged.Location = New System.Drawing.Point(224, 87)
        Me.CBFlagged.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CBFlagged.Name = "CBFlagged"
        Me.CBFlagged.Size = New System.Drawing.Size(210, 23)
        Me.CBFlagged.TabIndex = 3
        Me.CBFlagged.Text = "Flag 1"
        Me.ToolTip1.SetToolTip(Me.CBFlagged, "Microsoft Project Flag field to use.")
        '
        'RBAppendAtBottom
        '
        Me.RBAppendAtBottom.AutoSize = True
        Me.RBAppendAtBottom.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RBAppendAtBottom.ForeColor = System.Drawing.Color.Black
        Me.RBAppendAtBottom.Location = New System.Drawing.Point(31, 61)
        Me.RBAppendAtBottom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RBAppendAtBottom.Name = "RBAppendAtBottom"
        Me.RBAppendAtBottom.Size = New System.Drawing.Size(80, 19)
        Me.RBAppendAtBottom.TabIndex = 4
        Me.RBAppendAtBottom.TabStop = True
        Me.RBAppendAtBottom.Text = "At bottom"
        Me.ToolTip1.SetToolTip(Me.RBAppendAtBottom, "Add new tasks at the bottom of the schedule.")
        Me.RBAppendAtBottom.UseVisualStyleBackColor = True
        '
        'RBAddorMergeonSpecifiedRow
        '
        Me.RBAddorMergeonSpecifiedRow.AutoSize = True
        Me.RBAddorMergeonSpecifiedRow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RBAddorMergeonSpecifiedRow.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RBAddorMergeonSpecifiedRow.ForeColor = System.Drawing.Color.Black
        Me.RBAddorMergeonSpecifiedRow.Location = New System.Drawing.Point(223, 62)
        Me.RBAddorMergeonSpecifiedRow.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RBAddorMergeonSpecifiedRow.Name = "RBAddorMergeonSpecifiedRow"
        Me.RBAddorMergeonSpecifiedRow.Size = New System.Drawing.Size(183, 19)
        Me.RBAddorMergeonSpecifiedRow.TabIndex = 5
        Me.RBAddorMergeonSpecifiedRow.TabStop = True
        Me.RBAddorMergeonSpecifiedRow.Text = "Add/merge on rows specified "
        Me.ToolTip1.SetToolTip(Me.RBAddorMergeonSpecifiedRow, "Add or merge tasks on the row number indicated by the entry in the number field s" &
        "pecified.")
        Me.RBAddorMergeonSpecifiedRow.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(220, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 15)
        Me.Label9.TabIndex = 58
        Me.Label9.Text = "field set to Yes."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(220, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(155, 15)
        Me.Label8.TabIndex = 57
        Me.Label8.Text = "Add only tasks with this flag"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(24, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 15)
        Me.Label7.TabIndex = 56
        Me.Label7.Text = "already on the schedule."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(24, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(148, 15)
        Me.Label6.TabIndex = 55
        Me.Label6.Text = "Add all tasks which are not"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(43, 353)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(325, 15)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "Pick Project date fields to add and choose symbols and bars."
        '
        'GRPTasks
        '
        Me.GRPTasks.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GRPTasks.BackColor = System.Drawing.Color.White
        Me.GRPTasks.Controls.Add(Me.Label9)
        Me.GRPTasks.Controls.Add(Me.Label8)
        Me.GRPTasks.Controls.Add(Me.Label7)
        Me.GRPTasks.Controls.Add(Me.Label6)
        Me.GRPTasks.Controls.Add(Me.RBAppendAllTasks)
        Me.GRPTasks.Controls.Add(Me.RBAppendTasksWithFlag)
        Me.GRPTasks.Controls.Add(Me.CBFlagged)
        Me.GRPTasks.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.GRPTasks.Location = New System.Drawing.Point(12, 39)
        Me.GRPTasks.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GRPTasks.Name = "GRPTasks"
        Me.GRPTasks.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GRPTasks.Size = New System.Drawing.Size(477, 126)
        Me.GRPTasks.TabIndex = 13
        Me.GRPTasks.TabStop = False
        Me.GRPTasks.Text = "Tasks to bring in"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(28, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(134, 15)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "bottom of the schedule."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(28, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(116, 15)
        Me.Label5.TabIndex = 53
        Me.Label5.Text = "Add new tasks at the"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(223, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(230, 15)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "indicates the Milestones row for each task."
        '
        'GRPAddTasks
        '
        Me.GRPAddTasks.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GRPAddTasks.BackColor = System.Drawing.Color.White
        Me.GRPAddTasks.Controls.Add(Me.Label4)
        Me.GRPAddTasks.Controls.Add(Me.Label5)
        Me.GRPAddTasks.Controls.Add(Me.Label2)
        Me.GRPAddTasks.Controls.Add(Me.Label3)
        Me.GRPAddTasks.Controls.Add(Me.CBMilestonesRowToAppend)
        Me.GRPAddTasks.Controls.Add(Me.RBAppendAtBottom)
        Me.GRPAddTasks.Controls.Add(Me.RBAddorMergeonSpecifiedRow)
        Me.GRPAddTasks.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.GRPAddTasks.Location = New System.Drawing.Point(12, 173)
        Me.GRPAddTasks.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GRPAddTasks.Name = "GRPAddTasks"
        Me.GRPAddTasks.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GRPAddTasks.Size = New System.Drawing.Size(477, 137)
        Me.GRPAddTasks.TabIndex = 10
        Me.GRPAddTasks.TabStop = False
        Me.GRPAddTasks.Text = "Add new tasks"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(223, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(236, 15)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Pick a number field in the Project file which"
        '
        'CBMilestonesRowToAppend
        '
        Me.CBMilestonesRowToAppend.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBMilestonesRowToAppend.FormattingEnabled = True
        Me.CBMilestonesRowToAppend.Location = New System.Drawing.Point(223, 83)
        Me.CBMilestonesRowToAppend.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CBMilestonesRowToAppend.Name = "CBMilestonesRowToAppend"
        Me.CBMilestonesRowToAppend.Size = New System.Drawing.Size(210, 23)
        Me.CBMilestonesRowToAppend.TabIndex = 6
        Me.CBMilestonesRowToAppend.Text = "Number 1"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(24, 327)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(76, 18)
        Me.Label10.TabIndex = 52
        Me.Label10.Text = "Symbology"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(126, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(228, 23)
        Me.Label11.TabIndex = 56
        Me.Label11.Text = "Append tasks during refresh"
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(296, 429)
        Me.WIZFINISHBUTTON.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(62, 30)
        Me.WIZFINISHBUTTON.TabIndex = 258
        Me.WIZFINISHBUTTON.Text = "ok"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(114, 429)
        Me.WIZCANCELBUTTON.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(62, 30)
        Me.WIZCANCELBUTTON.TabIndex = 257
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'FormAppendTaskOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(507, 464)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BTNCustomize)
        Me.Controls.Add(Me.GRPTasks)
        Me.Controls.Add(Me.GRPAddTasks)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAppendTaskOptions"
        Me.Text = "  "
        Me.TopMost = True
        Me.GRPTasks.ResumeLayout(False)
        Me.GRPTasks.PerformLayout()
        Me.GRPAddTasks.ResumeLayout(False)
        Me.GRPAddTasks.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ToolTip1 As ToolTip
    Friend WithEvents RBAppendAllTasks As RadioButton
    Friend WithEvents RBAppendTasksWithFlag As RadioButton
    Friend WithEvents BTNCustomize As Button
    Friend WithEvents CBFlagged As ComboBox
    Friend WithEvents RBAppendAtBottom As RadioButton
    Friend WithEvents RBAddorMergeonSpecifiedRow As RadioButton
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents GRPTasks As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents GRPAddTasks As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents CBMilestonesRowToAppend As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents WIZFINISHBUTTON As Button
    Friend WithEvents WIZCANCELBUTTON As Button
End Class
