<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardCustomOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardCustomOptions))
        Me.RBEntered = New System.Windows.Forms.RadioButton()
        Me.TBtitle3override = New System.Windows.Forms.TextBox()
        Me.TBtitle2override = New System.Windows.Forms.TextBox()
        Me.TBtitle1override = New System.Windows.Forms.TextBox()
        Me.Picture2 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TBFromProject2 = New System.Windows.Forms.TextBox()
        Me.TBFromProject1 = New System.Windows.Forms.TextBox()
        Me.RBfromproject = New System.Windows.Forms.RadioButton()
        Me.RBFromTemplate = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.WIZNEXTBUTTON = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'RBEntered
        '
        Me.RBEntered.AutoSize = True
        Me.RBEntered.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBEntered.Location = New System.Drawing.Point(26, 15)
        Me.RBEntered.Name = "RBEntered"
        Me.RBEntered.Size = New System.Drawing.Size(127, 22)
        Me.RBEntered.TabIndex = 38
        Me.RBEntered.TabStop = True
        Me.RBEntered.Text = "Enter a new title"
        Me.ToolTip1.SetToolTip(Me.RBEntered, "Enter up to 3 lines " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for a schedule title.  ")
        Me.RBEntered.UseVisualStyleBackColor = True
        '
        'TBtitle3override
        '
        Me.TBtitle3override.AcceptsReturn = True
        Me.TBtitle3override.BackColor = System.Drawing.SystemColors.Window
        Me.TBtitle3override.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBtitle3override.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBtitle3override.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBtitle3override.Location = New System.Drawing.Point(45, 98)
        Me.TBtitle3override.MaxLength = 0
        Me.TBtitle3override.Name = "TBtitle3override"
        Me.TBtitle3override.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBtitle3override.Size = New System.Drawing.Size(232, 23)
        Me.TBtitle3override.TabIndex = 37
        Me.TBtitle3override.Tag = "tbtitle3override"
        Me.ToolTip1.SetToolTip(Me.TBtitle3override, "Enter up to 3 lines for a schedule title.  ")
        '
        'TBtitle2override
        '
        Me.TBtitle2override.AcceptsReturn = True
        Me.TBtitle2override.BackColor = System.Drawing.SystemColors.Window
        Me.TBtitle2override.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBtitle2override.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBtitle2override.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBtitle2override.Location = New System.Drawing.Point(45, 69)
        Me.TBtitle2override.MaxLength = 0
        Me.TBtitle2override.Name = "TBtitle2override"
        Me.TBtitle2override.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBtitle2override.Size = New System.Drawing.Size(232, 23)
        Me.TBtitle2override.TabIndex = 36
        Me.TBtitle2override.Tag = "title2override"
        Me.ToolTip1.SetToolTip(Me.TBtitle2override, "Enter up to 3 lines for a schedule title.  ")
        '
        'TBtitle1override
        '
        Me.TBtitle1override.AcceptsReturn = True
        Me.TBtitle1override.BackColor = System.Drawing.SystemColors.Window
        Me.TBtitle1override.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBtitle1override.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBtitle1override.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBtitle1override.Location = New System.Drawing.Point(45, 40)
        Me.TBtitle1override.MaxLength = 0
        Me.TBtitle1override.Name = "TBtitle1override"
        Me.TBtitle1override.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBtitle1override.Size = New System.Drawing.Size(232, 23)
        Me.TBtitle1override.TabIndex = 35
        Me.TBtitle1override.Tag = "title1override"
        Me.ToolTip1.SetToolTip(Me.TBtitle1override, "Enter up to 3 lines for a schedule title.  ")
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.Color.White
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.ErrorImage = Nothing
        Me.Picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.InitialImage = Nothing
        Me.Picture2.Location = New System.Drawing.Point(16, 40)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(696, 461)
        Me.Picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture2.TabIndex = 16
        Me.Picture2.TabStop = False
        '
        'TBFromProject2
        '
        Me.TBFromProject2.AcceptsReturn = True
        Me.TBFromProject2.BackColor = System.Drawing.SystemColors.Window
        Me.TBFromProject2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBFromProject2.Enabled = False
        Me.TBFromProject2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBFromProject2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBFromProject2.Location = New System.Drawing.Point(33, 69)
        Me.TBFromProject2.MaxLength = 0
        Me.TBFromProject2.Name = "TBFromProject2"
        Me.TBFromProject2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBFromProject2.Size = New System.Drawing.Size(232, 23)
        Me.TBFromProject2.TabIndex = 45
        Me.TBFromProject2.Tag = "title1override"
        Me.ToolTip1.SetToolTip(Me.TBFromProject2, "The Microsoft Office Project project Title and Subject are used.")
        '
        'TBFromProject1
        '
        Me.TBFromProject1.AcceptsReturn = True
        Me.TBFromProject1.BackColor = System.Drawing.SystemColors.Window
        Me.TBFromProject1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBFromProject1.Enabled = False
        Me.TBFromProject1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBFromProject1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBFromProject1.Location = New System.Drawing.Point(33, 40)
        Me.TBFromProject1.MaxLength = 0
        Me.TBFromProject1.Name = "TBFromProject1"
        Me.TBFromProject1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBFromProject1.Size = New System.Drawing.Size(232, 23)
        Me.TBFromProject1.TabIndex = 44
        Me.TBFromProject1.Tag = "title1override"
        Me.ToolTip1.SetToolTip(Me.TBFromProject1, "The Microsoft Office Project project Title and Subject are used.")
        '
        'RBfromproject
        '
        Me.RBfromproject.AutoSize = True
        Me.RBfromproject.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBfromproject.Location = New System.Drawing.Point(23, 15)
        Me.RBfromproject.Name = "RBfromproject"
        Me.RBfromproject.Size = New System.Drawing.Size(156, 22)
        Me.RBfromproject.TabIndex = 43
        Me.RBfromproject.TabStop = True
        Me.RBfromproject.Text = "Get title from Project"
        Me.ToolTip1.SetToolTip(Me.RBfromproject, "The Microsoft Project project " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Title and Subject are used.")
        Me.RBfromproject.UseVisualStyleBackColor = True
        '
        'RBFromTemplate
        '
        Me.RBFromTemplate.AutoSize = True
        Me.RBFromTemplate.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBFromTemplate.Location = New System.Drawing.Point(23, 102)
        Me.RBFromTemplate.Name = "RBFromTemplate"
        Me.RBFromTemplate.Size = New System.Drawing.Size(200, 22)
        Me.RBFromTemplate.TabIndex = 42
        Me.RBFromTemplate.TabStop = True
        Me.RBFromTemplate.Text = "Use title in custom template"
        Me.ToolTip1.SetToolTip(Me.RBFromTemplate, "Use the title that is in the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "selelcted custom template.")
        Me.RBFromTemplate.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(136, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(457, 23)
        Me.Label1.TabIndex = 250
        Me.Label1.Text = "Project to Milestones Wizard - Add a custom template title"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(622, 670)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZFINISHBUTTON.TabIndex = 265
        Me.WIZFINISHBUTTON.Text = "finish"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(319, 670)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZCANCELBUTTON.TabIndex = 264
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZBACKBUTTON
        '
        Me.WIZBACKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZBACKBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZBACKBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(16, 670)
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZBACKBUTTON.TabIndex = 262
        Me.WIZBACKBUTTON.Text = "<< back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'WIZNEXTBUTTON
        '
        Me.WIZNEXTBUTTON.Location = New System.Drawing.Point(729, 679)
        Me.WIZNEXTBUTTON.Name = "WIZNEXTBUTTON"
        Me.WIZNEXTBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZNEXTBUTTON.TabIndex = 261
        Me.WIZNEXTBUTTON.Text = "NEXT >>"
        Me.WIZNEXTBUTTON.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TBtitle2override)
        Me.GroupBox1.Controls.Add(Me.RBEntered)
        Me.GroupBox1.Controls.Add(Me.TBtitle1override)
        Me.GroupBox1.Controls.Add(Me.TBtitle3override)
        Me.GroupBox1.Location = New System.Drawing.Point(34, 510)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(306, 139)
        Me.GroupBox1.TabIndex = 266
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TBFromProject2)
        Me.GroupBox2.Controls.Add(Me.TBFromProject1)
        Me.GroupBox2.Controls.Add(Me.RBfromproject)
        Me.GroupBox2.Controls.Add(Me.RBFromTemplate)
        Me.GroupBox2.Location = New System.Drawing.Point(368, 510)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(306, 139)
        Me.GroupBox2.TabIndex = 267
        Me.GroupBox2.TabStop = False
        '
        'FormWizardCustomOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(728, 706)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.WIZNEXTBUTTON)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Picture2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormWizardCustomOptions"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
   Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
   Friend WithEvents RBEntered As System.Windows.Forms.RadioButton
   Public WithEvents TBtitle3override As System.Windows.Forms.TextBox
   Public WithEvents TBtitle2override As System.Windows.Forms.TextBox
   Public WithEvents TBtitle1override As System.Windows.Forms.TextBox
   Public WithEvents Picture2 As System.Windows.Forms.PictureBox
   Public WithEvents TBFromProject2 As System.Windows.Forms.TextBox
   Public WithEvents TBFromProject1 As System.Windows.Forms.TextBox
   Friend WithEvents RBfromproject As System.Windows.Forms.RadioButton
   Friend WithEvents RBFromTemplate As System.Windows.Forms.RadioButton
   Public WithEvents Label1 As System.Windows.Forms.Label
   Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
   Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
   Friend WithEvents WIZBACKBUTTON As System.Windows.Forms.Button
   Friend WithEvents WIZNEXTBUTTON As System.Windows.Forms.Button
   Friend WithEvents GroupBox1 As GroupBox
   Friend WithEvents GroupBox2 As GroupBox
End Class
