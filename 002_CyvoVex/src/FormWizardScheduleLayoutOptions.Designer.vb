<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardScheduleLayoutOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardScheduleLayoutOptions))
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CBPaperSizes = New System.Windows.Forms.ComboBox()
        Me.TBpagesizex = New System.Windows.Forms.TextBox()
        Me.TBpagesizey = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Picture2 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CHKreducerows = New System.Windows.Forms.CheckBox()
        Me.UpdownLinesPerPage = New System.Windows.Forms.NumericUpDown()
        Me.CHKSetBestFit = New System.Windows.Forms.CheckBox()
        Me.CHKLegend = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.WIZNEXTBUTTON = New System.Windows.Forms.Button()
        Me.Li = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpdownLinesPerPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(-7, 113)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "Height"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBPaperSizes
        '
        Me.CBPaperSizes.BackColor = System.Drawing.SystemColors.Window
        Me.CBPaperSizes.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBPaperSizes.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBPaperSizes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBPaperSizes.Items.AddRange(New Object() {"Letter Size(11 by 8.5 in)", "Legal Size(14 by 8.5 in)", "Ansi B(17 by 11 in)", "Ansi C(22 by 27 in)", "Ansi D(34 by 22 in)", "Ansi E(44 by 34 in)", "A4(29.7 by 21 cm)", "A3(42 by 29.7 cm)", "A2(59.4 by 43 cm)", "A1(84.1 by 59.4 cm)", "A0(118 by 84.1 cm)", "Executive Size(10.75 by 7.25 in)"})
        Me.CBPaperSizes.Location = New System.Drawing.Point(50, 25)
        Me.CBPaperSizes.Name = "CBPaperSizes"
        Me.CBPaperSizes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBPaperSizes.Size = New System.Drawing.Size(239, 21)
        Me.CBPaperSizes.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.CBPaperSizes, "List of paper sizes.  Note that if " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the width chosen is not large enough" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for the columns selected, then the" &
        Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "width will be increased.")
        '
        'TBpagesizex
        '
        Me.TBpagesizex.AcceptsReturn = True
        Me.TBpagesizex.BackColor = System.Drawing.SystemColors.Window
        Me.TBpagesizex.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBpagesizex.Enabled = False
        Me.TBpagesizex.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBpagesizex.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBpagesizex.Location = New System.Drawing.Point(50, 59)
        Me.TBpagesizex.MaxLength = 0
        Me.TBpagesizex.Name = "TBpagesizex"
        Me.TBpagesizex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBpagesizex.Size = New System.Drawing.Size(93, 23)
        Me.TBpagesizex.TabIndex = 42
        Me.TBpagesizex.Tag = "pagesizex"
        Me.TBpagesizex.Text = "11.0"
        Me.ToolTip1.SetToolTip(Me.TBpagesizex, "The width of the resulting " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Milestones Professional chart.")
        '
        'TBpagesizey
        '
        Me.TBpagesizey.AcceptsReturn = True
        Me.TBpagesizey.BackColor = System.Drawing.SystemColors.Window
        Me.TBpagesizey.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBpagesizey.Enabled = False
        Me.TBpagesizey.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBpagesizey.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBpagesizey.Location = New System.Drawing.Point(50, 110)
        Me.TBpagesizey.MaxLength = 0
        Me.TBpagesizey.Name = "TBpagesizey"
        Me.TBpagesizey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBpagesizey.Size = New System.Drawing.Size(90, 23)
        Me.TBpagesizey.TabIndex = 41
        Me.TBpagesizey.Tag = "pagesizey"
        Me.TBpagesizey.Text = "8.5"
        Me.ToolTip1.SetToolTip(Me.TBpagesizey, "The height of the resulting " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Milestones Professional chart.")
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(-3, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(52, 18)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "Width"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.Color.White
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Location = New System.Drawing.Point(16, 40)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(696, 461)
        Me.Picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture2.TabIndex = 10
        Me.Picture2.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'CHKreducerows
        '
        Me.CHKreducerows.BackColor = System.Drawing.Color.Transparent
        Me.CHKreducerows.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKreducerows.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKreducerows.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKreducerows.Location = New System.Drawing.Point(141, 21)
        Me.CHKreducerows.Name = "CHKreducerows"
        Me.CHKreducerows.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKreducerows.Size = New System.Drawing.Size(213, 26)
        Me.CHKreducerows.TabIndex = 49
        Me.CHKreducerows.Tag = "showlegend"
        Me.CHKreducerows.Text = "Reduce row height if possible"
        Me.ToolTip1.SetToolTip(Me.CHKreducerows, "This works with Set Best Fit.  If a row " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "does not require the height it currently " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "has, then it will be made shorter to" &
        " " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "conserve space on the Milestones " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Professional schedule.")
        Me.CHKreducerows.UseVisualStyleBackColor = False
        '
        'UpdownLinesPerPage
        '
        Me.UpdownLinesPerPage.BackColor = System.Drawing.Color.White
        Me.UpdownLinesPerPage.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpdownLinesPerPage.Location = New System.Drawing.Point(27, 41)
        Me.UpdownLinesPerPage.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.UpdownLinesPerPage.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.UpdownLinesPerPage.Name = "UpdownLinesPerPage"
        Me.UpdownLinesPerPage.Size = New System.Drawing.Size(43, 23)
        Me.UpdownLinesPerPage.TabIndex = 51
        Me.UpdownLinesPerPage.ThousandsSeparator = True
        Me.ToolTip1.SetToolTip(Me.UpdownLinesPerPage, "The number of rows per page on " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Milestones Professional schedule.")
        Me.UpdownLinesPerPage.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'CHKSetBestFit
        '
        Me.CHKSetBestFit.BackColor = System.Drawing.Color.Transparent
        Me.CHKSetBestFit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CHKSetBestFit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKSetBestFit.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKSetBestFit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKSetBestFit.Location = New System.Drawing.Point(141, 55)
        Me.CHKSetBestFit.Name = "CHKSetBestFit"
        Me.CHKSetBestFit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKSetBestFit.Size = New System.Drawing.Size(140, 26)
        Me.CHKSetBestFit.TabIndex = 48
        Me.CHKSetBestFit.Tag = "showlegend"
        Me.CHKSetBestFit.Text = "Best fit for rows"
        Me.ToolTip1.SetToolTip(Me.CHKSetBestFit, "After the information is imported " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "from Microsoft Project, Milestones " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Professional will make sure all " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "c" &
        "olumn text is visible by adjusting " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "heights of individual rows as required.")
        Me.CHKSetBestFit.UseVisualStyleBackColor = False
        '
        'CHKLegend
        '
        Me.CHKLegend.BackColor = System.Drawing.Color.Transparent
        Me.CHKLegend.Checked = True
        Me.CHKLegend.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKLegend.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKLegend.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKLegend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKLegend.Location = New System.Drawing.Point(27, 99)
        Me.CHKLegend.Name = "CHKLegend"
        Me.CHKLegend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKLegend.Size = New System.Drawing.Size(226, 26)
        Me.CHKLegend.TabIndex = 47
        Me.CHKLegend.Tag = "showlegend"
        Me.CHKLegend.Text = "Show the Legend"
        Me.ToolTip1.SetToolTip(Me.CHKLegend, "Choose whether or not " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to display a legend.")
        Me.CHKLegend.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(139, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(451, 23)
        Me.Label2.TabIndex = 168
        Me.Label2.Text = "Project to Milestones Wizard - Set schedule size and rows"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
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
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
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
        Me.WIZBACKBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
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
        Me.WIZNEXTBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZNEXTBUTTON.Location = New System.Drawing.Point(609, 670)
        Me.WIZNEXTBUTTON.Name = "WIZNEXTBUTTON"
        Me.WIZNEXTBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZNEXTBUTTON.TabIndex = 256
        Me.WIZNEXTBUTTON.Text = "next >>"
        Me.WIZNEXTBUTTON.UseVisualStyleBackColor = True
        '
        'Li
        '
        Me.Li.BackColor = System.Drawing.Color.Transparent
        Me.Li.Cursor = System.Windows.Forms.Cursors.Default
        Me.Li.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Li.ForeColor = System.Drawing.Color.Black
        Me.Li.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Li.Location = New System.Drawing.Point(8, 21)
        Me.Li.Name = "Li"
        Me.Li.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Li.Size = New System.Drawing.Size(111, 17)
        Me.Li.TabIndex = 50
        Me.Li.Text = "Rows per page:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TBpagesizey)
        Me.GroupBox1.Controls.Add(Me.CBPaperSizes)
        Me.GroupBox1.Controls.Add(Me.TBpagesizex)
        Me.GroupBox1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 499)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(313, 142)
        Me.GroupBox1.TabIndex = 262
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Size"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CHKLegend)
        Me.GroupBox2.Controls.Add(Me.Li)
        Me.GroupBox2.Controls.Add(Me.CHKreducerows)
        Me.GroupBox2.Controls.Add(Me.UpdownLinesPerPage)
        Me.GroupBox2.Controls.Add(Me.CHKSetBestFit)
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.GroupBox2.Location = New System.Drawing.Point(337, 503)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(375, 137)
        Me.GroupBox2.TabIndex = 263
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Density"
        '
        'FormWizardScheduleLayoutOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(728, 706)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.WIZNEXTBUTTON)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormWizardScheduleLayoutOptions"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpdownLinesPerPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents CBPaperSizes As System.Windows.Forms.ComboBox
    Public WithEvents TBpagesizex As System.Windows.Forms.TextBox
    Public WithEvents TBpagesizey As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Picture2 As System.Windows.Forms.PictureBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZBACKBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZNEXTBUTTON As System.Windows.Forms.Button
    Public WithEvents CHKreducerows As System.Windows.Forms.CheckBox
    Friend WithEvents UpdownLinesPerPage As System.Windows.Forms.NumericUpDown
    Public WithEvents CHKSetBestFit As System.Windows.Forms.CheckBox
    Public WithEvents Li As System.Windows.Forms.Label
    Public WithEvents CHKLegend As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
