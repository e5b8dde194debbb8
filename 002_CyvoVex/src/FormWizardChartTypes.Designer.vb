<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardChartTypes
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
    Public WithEvents CBMajorType As System.Windows.Forms.ComboBox
    Public WithEvents CBMinorType As System.Windows.Forms.ComboBox
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Friend WithEvents BTNOptions As System.Windows.Forms.Button
    Public WithEvents LabelText As System.Windows.Forms.Label
    Public WithEvents CBExtraList As System.Windows.Forms.ComboBox
    Friend WithEvents TXTChartDescription As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents LabelEVText As System.Windows.Forms.Label
    Public WithEvents CBEV As System.Windows.Forms.ComboBox
    Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZBACKBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZNEXTBUTTON As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardChartTypes))
        Me.CBMajorType = New System.Windows.Forms.ComboBox
        Me.CBMinorType = New System.Windows.Forms.ComboBox
        Me.Picture1 = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BTNOptions = New System.Windows.Forms.Button
        Me.LabelText = New System.Windows.Forms.Label
        Me.CBExtraList = New System.Windows.Forms.ComboBox
        Me.TXTChartDescription = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabelEVText = New System.Windows.Forms.Label
        Me.CBEV = New System.Windows.Forms.ComboBox
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button
        Me.WIZNEXTBUTTON = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CBMajorType
        '
        Me.CBMajorType.BackColor = System.Drawing.SystemColors.Window
        Me.CBMajorType.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBMajorType.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBMajorType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBMajorType.Location = New System.Drawing.Point(37, 13)
        Me.CBMajorType.Name = "CBMajorType"
        Me.CBMajorType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBMajorType.Size = New System.Drawing.Size(206, 23)
        Me.CBMajorType.TabIndex = 0
        Me.CBMajorType.Text = "Milestone"
        Me.ToolTip1.SetToolTip(Me.CBMajorType, "The main presentation chart type category.")
        '
        'CBMinorType
        '
        Me.CBMinorType.BackColor = System.Drawing.SystemColors.Window
        Me.CBMinorType.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBMinorType.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBMinorType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBMinorType.Location = New System.Drawing.Point(37, 42)
        Me.CBMinorType.Name = "CBMinorType"
        Me.CBMinorType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBMinorType.Size = New System.Drawing.Size(206, 23)
        Me.CBMinorType.TabIndex = 1
        Me.CBMinorType.Text = "Finish Dates"
        Me.ToolTip1.SetToolTip(Me.CBMinorType, "Once the main category is selected, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "pick from a list of choices for tha" & _
                "t " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "main category.")
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.Transparent
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(16, 42)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(696, 461)
        Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1.TabIndex = 13
        Me.Picture1.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 1000
        '
        'BTNOptions
        '
        Me.BTNOptions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNOptions.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.BTNOptions.Location = New System.Drawing.Point(173, 131)
        Me.BTNOptions.Name = "BTNOptions"
        Me.BTNOptions.Size = New System.Drawing.Size(70, 31)
        Me.BTNOptions.TabIndex = 250
        Me.BTNOptions.Text = "Options"
        Me.BTNOptions.UseVisualStyleBackColor = True
        '
        'LabelText
        '
        Me.LabelText.BackColor = System.Drawing.Color.Transparent
        Me.LabelText.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelText.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.LabelText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelText.Location = New System.Drawing.Point(0, 75)
        Me.LabelText.Name = "LabelText"
        Me.LabelText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelText.Size = New System.Drawing.Size(87, 21)
        Me.LabelText.TabIndex = 268
        Me.LabelText.Text = "Text:"
        Me.LabelText.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelText.Visible = False
        '
        'CBExtraList
        '
        Me.CBExtraList.BackColor = System.Drawing.SystemColors.Window
        Me.CBExtraList.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBExtraList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBExtraList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBExtraList.Location = New System.Drawing.Point(93, 75)
        Me.CBExtraList.Name = "CBExtraList"
        Me.CBExtraList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBExtraList.Size = New System.Drawing.Size(149, 23)
        Me.CBExtraList.TabIndex = 267
        Me.CBExtraList.Visible = False
        '
        'TXTChartDescription
        '
        Me.TXTChartDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.TXTChartDescription.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXTChartDescription.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.TXTChartDescription.Location = New System.Drawing.Point(23, 9)
        Me.TXTChartDescription.Multiline = True
        Me.TXTChartDescription.Name = "TXTChartDescription"
        Me.TXTChartDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXTChartDescription.Size = New System.Drawing.Size(382, 145)
        Me.TXTChartDescription.TabIndex = 270
        Me.TXTChartDescription.Text = "This is a basic schedule."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(158, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(412, 23)
        Me.Label1.TabIndex = 271
        Me.Label1.Text = "Project to Milestones Wizard - Try a built-in template"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelEVText
        '
        Me.LabelEVText.BackColor = System.Drawing.Color.Transparent
        Me.LabelEVText.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelEVText.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.LabelEVText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelEVText.Location = New System.Drawing.Point(30, 104)
        Me.LabelEVText.Name = "LabelEVText"
        Me.LabelEVText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelEVText.Size = New System.Drawing.Size(77, 21)
        Me.LabelEVText.TabIndex = 273
        Me.LabelEVText.Text = "Alignment:"
        Me.LabelEVText.Visible = False
        '
        'CBEV
        '
        Me.CBEV.BackColor = System.Drawing.SystemColors.Window
        Me.CBEV.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBEV.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBEV.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBEV.Items.AddRange(New Object() {"Daily", "Weekly", "Monthly", "Quarterly"})
        Me.CBEV.Location = New System.Drawing.Point(113, 102)
        Me.CBEV.Name = "CBEV"
        Me.CBEV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBEV.Size = New System.Drawing.Size(130, 23)
        Me.CBEV.TabIndex = 272
        Me.CBEV.Text = "Weekly"
        Me.CBEV.Visible = False
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(420, 670)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZFINISHBUTTON.TabIndex = 278
        Me.WIZFINISHBUTTON.Text = "finish"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(218, 670)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZCANCELBUTTON.TabIndex = 277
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
        Me.WIZBACKBUTTON.TabIndex = 275
        Me.WIZBACKBUTTON.Text = "<< back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'WIZNEXTBUTTON
        '
        Me.WIZNEXTBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZNEXTBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZNEXTBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZNEXTBUTTON.Location = New System.Drawing.Point(609, 670)
        Me.WIZNEXTBUTTON.Name = "WIZNEXTBUTTON"
        Me.WIZNEXTBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZNEXTBUTTON.TabIndex = 274
        Me.WIZNEXTBUTTON.Text = "next >>"
        Me.WIZNEXTBUTTON.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CBMinorType)
        Me.GroupBox1.Controls.Add(Me.CBMajorType)
        Me.GroupBox1.Controls.Add(Me.CBEV)
        Me.GroupBox1.Controls.Add(Me.BTNOptions)
        Me.GroupBox1.Controls.Add(Me.CBExtraList)
        Me.GroupBox1.Controls.Add(Me.LabelText)
        Me.GroupBox1.Controls.Add(Me.LabelEVText)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 498)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(254, 174)
        Me.GroupBox1.TabIndex = 279
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TXTChartDescription)
        Me.GroupBox2.Location = New System.Drawing.Point(294, 498)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(417, 174)
        Me.GroupBox2.TabIndex = 280
        Me.GroupBox2.TabStop = False
        '
        'FormWizardChartTypes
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
        Me.Controls.Add(Me.Picture1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormWizardChartTypes"
        Me.Text = "   "
        Me.TopMost = True
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
