<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardChartTitle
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardChartTitle))
        Me.TBFromProject2 = New System.Windows.Forms.TextBox()
        Me.RBFromProject = New System.Windows.Forms.RadioButton()
        Me.TBFromProject1 = New System.Windows.Forms.TextBox()
        Me.RBEntered = New System.Windows.Forms.RadioButton()
        Me.TBtitle3override = New System.Windows.Forms.TextBox()
        Me.TBtitle2override = New System.Windows.Forms.TextBox()
        Me.TBtitle1override = New System.Windows.Forms.TextBox()
        Me.Picture3 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.WIZNEXTBUTTON = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TBFromProject2
        '
        Me.TBFromProject2.AcceptsReturn = True
        Me.TBFromProject2.BackColor = System.Drawing.SystemColors.Window
        Me.TBFromProject2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBFromProject2.Enabled = False
        Me.TBFromProject2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBFromProject2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBFromProject2.Location = New System.Drawing.Point(24, 68)
        Me.TBFromProject2.MaxLength = 0
        Me.TBFromProject2.Name = "TBFromProject2"
        Me.TBFromProject2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBFromProject2.Size = New System.Drawing.Size(281, 21)
        Me.TBFromProject2.TabIndex = 37
        Me.TBFromProject2.Tag = "title1override"
        '
        'RBFromProject
        '
        Me.RBFromProject.AutoSize = True
        Me.RBFromProject.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBFromProject.Location = New System.Drawing.Point(5, 8)
        Me.RBFromProject.Name = "RBFromProject"
        Me.RBFromProject.Size = New System.Drawing.Size(156, 22)
        Me.RBFromProject.TabIndex = 35
        Me.RBFromProject.TabStop = True
        Me.RBFromProject.Text = "Get title from Project"
        Me.RBFromProject.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.RBFromProject.UseVisualStyleBackColor = True
        '
        'TBFromProject1
        '
        Me.TBFromProject1.AcceptsReturn = True
        Me.TBFromProject1.BackColor = System.Drawing.SystemColors.Window
        Me.TBFromProject1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBFromProject1.Enabled = False
        Me.TBFromProject1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBFromProject1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBFromProject1.Location = New System.Drawing.Point(24, 35)
        Me.TBFromProject1.MaxLength = 0
        Me.TBFromProject1.Name = "TBFromProject1"
        Me.TBFromProject1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBFromProject1.Size = New System.Drawing.Size(281, 21)
        Me.TBFromProject1.TabIndex = 36
        Me.TBFromProject1.Tag = "title1override"
        '
        'RBEntered
        '
        Me.RBEntered.AutoSize = True
        Me.RBEntered.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBEntered.Location = New System.Drawing.Point(11, 8)
        Me.RBEntered.Name = "RBEntered"
        Me.RBEntered.Size = New System.Drawing.Size(127, 22)
        Me.RBEntered.TabIndex = 35
        Me.RBEntered.TabStop = True
        Me.RBEntered.Text = "Enter a new title"
        Me.RBEntered.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.RBEntered.UseVisualStyleBackColor = True
        '
        'TBtitle3override
        '
        Me.TBtitle3override.AcceptsReturn = True
        Me.TBtitle3override.BackColor = System.Drawing.SystemColors.Window
        Me.TBtitle3override.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBtitle3override.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBtitle3override.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBtitle3override.Location = New System.Drawing.Point(26, 99)
        Me.TBtitle3override.MaxLength = 0
        Me.TBtitle3override.Name = "TBtitle3override"
        Me.TBtitle3override.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBtitle3override.Size = New System.Drawing.Size(281, 21)
        Me.TBtitle3override.TabIndex = 34
        Me.TBtitle3override.Tag = "title3override"
        '
        'TBtitle2override
        '
        Me.TBtitle2override.AcceptsReturn = True
        Me.TBtitle2override.BackColor = System.Drawing.SystemColors.Window
        Me.TBtitle2override.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBtitle2override.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBtitle2override.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBtitle2override.Location = New System.Drawing.Point(26, 68)
        Me.TBtitle2override.MaxLength = 0
        Me.TBtitle2override.Name = "TBtitle2override"
        Me.TBtitle2override.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBtitle2override.Size = New System.Drawing.Size(281, 21)
        Me.TBtitle2override.TabIndex = 33
        Me.TBtitle2override.Tag = "title2override"
        '
        'TBtitle1override
        '
        Me.TBtitle1override.AcceptsReturn = True
        Me.TBtitle1override.BackColor = System.Drawing.SystemColors.Window
        Me.TBtitle1override.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBtitle1override.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBtitle1override.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBtitle1override.Location = New System.Drawing.Point(26, 35)
        Me.TBtitle1override.MaxLength = 0
        Me.TBtitle1override.Name = "TBtitle1override"
        Me.TBtitle1override.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBtitle1override.Size = New System.Drawing.Size(281, 21)
        Me.TBtitle1override.TabIndex = 32
        Me.TBtitle1override.Tag = "title1override"
        '
        'Picture3
        '
        Me.Picture3.BackColor = System.Drawing.Color.White
        Me.Picture3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture3.ErrorImage = Nothing
        Me.Picture3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture3.Location = New System.Drawing.Point(16, 42)
        Me.Picture3.Name = "Picture3"
        Me.Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture3.Size = New System.Drawing.Size(696, 461)
        Me.Picture3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture3.TabIndex = 11
        Me.Picture3.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(202, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(324, 23)
        Me.Label2.TabIndex = 180
        Me.Label2.Text = "Project to Milestones Wizard - Add a title"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(420, 670)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZFINISHBUTTON.TabIndex = 260
        Me.WIZFINISHBUTTON.Text = "finish"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(218, 670)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZCANCELBUTTON.TabIndex = 259
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZBACKBUTTON
        '
        Me.WIZBACKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZBACKBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZBACKBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(16, 670)
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZBACKBUTTON.TabIndex = 257
        Me.WIZBACKBUTTON.Text = "<< back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'WIZNEXTBUTTON
        '
        Me.WIZNEXTBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZNEXTBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZNEXTBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZNEXTBUTTON.Location = New System.Drawing.Point(609, 670)
        Me.WIZNEXTBUTTON.Name = "WIZNEXTBUTTON"
        Me.WIZNEXTBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZNEXTBUTTON.TabIndex = 256
        Me.WIZNEXTBUTTON.Text = "next >>"
        Me.WIZNEXTBUTTON.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBEntered)
        Me.GroupBox1.Controls.Add(Me.TBtitle3override)
        Me.GroupBox1.Controls.Add(Me.TBtitle2override)
        Me.GroupBox1.Controls.Add(Me.TBtitle1override)
        Me.GroupBox1.Location = New System.Drawing.Point(25, 512)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(332, 135)
        Me.GroupBox1.TabIndex = 261
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TBFromProject2)
        Me.GroupBox2.Controls.Add(Me.TBFromProject1)
        Me.GroupBox2.Controls.Add(Me.RBFromProject)
        Me.GroupBox2.Location = New System.Drawing.Point(376, 512)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(332, 135)
        Me.GroupBox2.TabIndex = 262
        Me.GroupBox2.TabStop = False
        '
        'FormWizardChartTitle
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
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Picture3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormWizardChartTitle"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents TBFromProject2 As System.Windows.Forms.TextBox
    Friend WithEvents RBFromProject As System.Windows.Forms.RadioButton
    Public WithEvents TBFromProject1 As System.Windows.Forms.TextBox
    Friend WithEvents RBEntered As System.Windows.Forms.RadioButton
    Public WithEvents TBtitle3override As System.Windows.Forms.TextBox
    Public WithEvents TBtitle2override As System.Windows.Forms.TextBox
    Public WithEvents TBtitle1override As System.Windows.Forms.TextBox
    Public WithEvents Picture3 As System.Windows.Forms.PictureBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents WIZFINISHBUTTON As Button
    Friend WithEvents WIZCANCELBUTTON As Button
    Friend WithEvents WIZBACKBUTTON As Button
    Friend WithEvents WIZNEXTBUTTON As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
End Class
