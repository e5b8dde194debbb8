<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdateProjectFromMilestones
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdateProjectFromMilestones))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Picture2 = New System.Windows.Forms.Panel
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.Picture1 = New System.Windows.Forms.Panel
        Me.cbRefreshwith = New System.Windows.Forms.ComboBox
        Me._Label1_0 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cbUpdateNote = New System.Windows.Forms.CheckBox
        Me.rbUpdatewithfinishdate = New System.Windows.Forms.RadioButton
        Me.rbUpdatewithStartDate = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbProjectFieldtoUpdate = New System.Windows.Forms.ComboBox
        Me.Picture2.SuspendLayout()
        Me.Picture1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.White
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(215, 14)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(64, 24)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.btnCancel, "Cancel this update.")
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Picture2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture2.Controls.Add(Me.btnHelp)
        Me.Picture2.Controls.Add(Me.btnCancel)
        Me.Picture2.Controls.Add(Me.btnOK)
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture2.Location = New System.Drawing.Point(-1, 330)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(575, 56)
        Me.Picture2.TabIndex = 30
        Me.Picture2.TabStop = True
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.White
        Me.btnHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnHelp.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnHelp.Location = New System.Drawing.Point(78, 14)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnHelp.Size = New System.Drawing.Size(64, 24)
        Me.btnHelp.TabIndex = 7
        Me.btnHelp.Text = "Help"
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Get help.")
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.White
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(294, 14)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOK.Size = New System.Drawing.Size(64, 24)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "Update"
        Me.ToolTip1.SetToolTip(Me.btnOK, "Update your presentation schedule.")
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1.Controls.Add(Me.cbRefreshwith)
        Me.Picture1.Controls.Add(Me._Label1_0)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Location = New System.Drawing.Point(-1, -3)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(575, 77)
        Me.Picture1.TabIndex = 35
        '
        'cbRefreshwith
        '
        Me.cbRefreshwith.BackColor = System.Drawing.SystemColors.Window
        Me.cbRefreshwith.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbRefreshwith.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRefreshwith.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbRefreshwith.Items.AddRange(New Object() {"UniqueID", "WBS", "Text1", "Text2", "Text3", "Text4", "Text5", "Text6", "Text7", "Text8", "Text9", "Text10", "Text11", "Text12", "Test13", "Text14", "Text15", "Text16", "Text17", "Text18", "Text19", "Text20", "Text21", "Text22", "Text23", "Text24", "Text25", "Text26", "Text27", "Text28", "Text29", "Text30"})
        Me.cbRefreshwith.Location = New System.Drawing.Point(31, 31)
        Me.cbRefreshwith.Name = "cbRefreshwith"
        Me.cbRefreshwith.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbRefreshwith.Size = New System.Drawing.Size(162, 21)
        Me.cbRefreshwith.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.cbRefreshwith, "Select the identifier used when importing or tagging symbols. ")
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.Color.Transparent
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(21, 12)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(109, 16)
        Me._Label1_0.TabIndex = 13
        Me._Label1_0.Text = "Update Using:"
        Me.ToolTip1.SetToolTip(Me._Label1_0, "the identifier used when importing or tagging symbols.")
        '
        'cbUpdateNote
        '
        Me.cbUpdateNote.AutoSize = True
        Me.cbUpdateNote.Location = New System.Drawing.Point(33, 142)
        Me.cbUpdateNote.Name = "cbUpdateNote"
        Me.cbUpdateNote.Size = New System.Drawing.Size(146, 18)
        Me.cbUpdateNote.TabIndex = 62
        Me.cbUpdateNote.Text = "Update Project note field "
        Me.ToolTip1.SetToolTip(Me.cbUpdateNote, "Update Project note field ")
        Me.cbUpdateNote.UseVisualStyleBackColor = True
        '
        'rbUpdatewithfinishdate
        '
        Me.rbUpdatewithfinishdate.AutoSize = True
        Me.rbUpdatewithfinishdate.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbUpdatewithfinishdate.Location = New System.Drawing.Point(33, 114)
        Me.rbUpdatewithfinishdate.Name = "rbUpdatewithfinishdate"
        Me.rbUpdatewithfinishdate.Size = New System.Drawing.Size(448, 17)
        Me.rbUpdatewithfinishdate.TabIndex = 60
        Me.rbUpdatewithfinishdate.TabStop = True
        Me.rbUpdatewithfinishdate.Text = "Update Project field with symbol text from symbol tagged with Finish Date"
        Me.ToolTip1.SetToolTip(Me.rbUpdatewithfinishdate, "Update Project field with symbol text from symbol tagged with Finish Date")
        Me.rbUpdatewithfinishdate.UseVisualStyleBackColor = True
        '
        'rbUpdatewithStartDate
        '
        Me.rbUpdatewithStartDate.AutoSize = True
        Me.rbUpdatewithStartDate.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbUpdatewithStartDate.Location = New System.Drawing.Point(33, 89)
        Me.rbUpdatewithStartDate.Name = "rbUpdatewithStartDate"
        Me.rbUpdatewithStartDate.Size = New System.Drawing.Size(444, 17)
        Me.rbUpdatewithStartDate.TabIndex = 59
        Me.rbUpdatewithStartDate.TabStop = True
        Me.rbUpdatewithStartDate.Text = "Update Project field with symbol text from symbol tagged with Start Date"
        Me.ToolTip1.SetToolTip(Me.rbUpdatewithStartDate, "Update Project field with symbol text from symbol tagged with Start Date")
        Me.rbUpdatewithStartDate.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cbUpdateNote)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.rbUpdatewithfinishdate)
        Me.Panel1.Controls.Add(Me.rbUpdatewithStartDate)
        Me.Panel1.Controls.Add(Me.cbProjectFieldtoUpdate)
        Me.Panel1.Location = New System.Drawing.Point(29, 101)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(515, 196)
        Me.Panel1.TabIndex = 54
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(33, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(157, 13)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "Project Field to Update"
        '
        'cbProjectFieldtoUpdate
        '
        Me.cbProjectFieldtoUpdate.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbProjectFieldtoUpdate.FormattingEnabled = True
        Me.cbProjectFieldtoUpdate.Items.AddRange(New Object() {"Name", "Note", "Text 1", "Text 2", "Text 3", "Text 4", "Text 5", "Text 6", "Text 7", "Text 8", "Text 9", "Text 10", "Text 11", "Text 12", "Text 13", "Text 14", "Text 15", "Text 16", "Text 17", "Text 18", "Text 19", "Text 20", "Text 21", "Text 22", "Text 23", "Text 24", "Text 25", "Text 26", "Text 27", "Text 28", "Text 29", "Text 30"})
        Me.cbProjectFieldtoUpdate.Location = New System.Drawing.Point(33, 53)
        Me.cbProjectFieldtoUpdate.Name = "cbProjectFieldtoUpdate"
        Me.cbProjectFieldtoUpdate.Size = New System.Drawing.Size(211, 21)
        Me.cbProjectFieldtoUpdate.TabIndex = 58
        '
        'frmUpdateProjectFromMilestones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(573, 387)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.Picture1)
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUpdateProjectFromMilestones"
        Me.Text = "Update Project from Milestones"
        Me.TopMost = True
        Me.Picture2.ResumeLayout(False)
        Me.Picture1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents Picture2 As System.Windows.Forms.Panel
    Public WithEvents btnOK As System.Windows.Forms.Button
    Public WithEvents Picture1 As System.Windows.Forms.Panel
    Public WithEvents cbRefreshwith As System.Windows.Forms.ComboBox
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cbUpdateNote As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rbUpdatewithfinishdate As System.Windows.Forms.RadioButton
    Friend WithEvents rbUpdatewithStartDate As System.Windows.Forms.RadioButton
    Friend WithEvents cbProjectFieldtoUpdate As System.Windows.Forms.ComboBox
End Class
