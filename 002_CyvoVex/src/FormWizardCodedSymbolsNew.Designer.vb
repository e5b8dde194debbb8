<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardCodedSymbolsNew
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardCodedSymbolsNew))
        Me.CBMilestoneLevel = New System.Windows.Forms.ComboBox()
        Me.CHKcodedsymbolsShowBar = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TBcodedsymbolscolumnheading = New System.Windows.Forms.TextBox()
        Me.CBSymbolSize = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CBSymbolTextPlacement = New System.Windows.Forms.ComboBox()
        Me.CBSymbolDatePlacement = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CBSymbolColor = New System.Windows.Forms.ComboBox()
        Me.CBToolboxSymbolType = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.picture1 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CBMilestoneLevel
        '
        Me.CBMilestoneLevel.BackColor = System.Drawing.SystemColors.HighlightText
        Me.CBMilestoneLevel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBMilestoneLevel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBMilestoneLevel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBMilestoneLevel.Location = New System.Drawing.Point(207, 59)
        Me.CBMilestoneLevel.Name = "CBMilestoneLevel"
        Me.CBMilestoneLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBMilestoneLevel.Size = New System.Drawing.Size(84, 23)
        Me.CBMilestoneLevel.TabIndex = 24
        Me.CBMilestoneLevel.Tag = "CodedSummaryDropDown2"
        Me.CBMilestoneLevel.Text = "Number 1"
        '
        'CHKcodedsymbolsShowBar
        '
        Me.CHKcodedsymbolsShowBar.BackColor = System.Drawing.Color.Transparent
        Me.CHKcodedsymbolsShowBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKcodedsymbolsShowBar.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKcodedsymbolsShowBar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKcodedsymbolsShowBar.Location = New System.Drawing.Point(578, 19)
        Me.CHKcodedsymbolsShowBar.Name = "CHKcodedsymbolsShowBar"
        Me.CHKcodedsymbolsShowBar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKcodedsymbolsShowBar.Size = New System.Drawing.Size(92, 24)
        Me.CHKcodedsymbolsShowBar.TabIndex = 38
        Me.CHKcodedsymbolsShowBar.Text = "Show bar"
        Me.CHKcodedsymbolsShowBar.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CHKcodedsymbolsShowBar.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(18, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(177, 18)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Milestone level ( -5 to +5)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TBcodedsymbolscolumnheading
        '
        Me.TBcodedsymbolscolumnheading.AcceptsReturn = True
        Me.TBcodedsymbolscolumnheading.BackColor = System.Drawing.SystemColors.HighlightText
        Me.TBcodedsymbolscolumnheading.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBcodedsymbolscolumnheading.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedsymbolscolumnheading.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBcodedsymbolscolumnheading.Location = New System.Drawing.Point(207, 19)
        Me.TBcodedsymbolscolumnheading.MaxLength = 0
        Me.TBcodedsymbolscolumnheading.Name = "TBcodedsymbolscolumnheading"
        Me.TBcodedsymbolscolumnheading.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBcodedsymbolscolumnheading.Size = New System.Drawing.Size(296, 23)
        Me.TBcodedsymbolscolumnheading.TabIndex = 36
        Me.TBcodedsymbolscolumnheading.Text = " "
        '
        'CBSymbolSize
        '
        Me.CBSymbolSize.BackColor = System.Drawing.SystemColors.HighlightText
        Me.CBSymbolSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBSymbolSize.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBSymbolSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBSymbolSize.Location = New System.Drawing.Point(574, 56)
        Me.CBSymbolSize.Name = "CBSymbolSize"
        Me.CBSymbolSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBSymbolSize.Size = New System.Drawing.Size(84, 23)
        Me.CBSymbolSize.TabIndex = 27
        Me.CBSymbolSize.Tag = "CodedSummaryDropDown5"
        Me.CBSymbolSize.Text = "Number 4"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(76, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(119, 19)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "Column heading"
        '
        'CBSymbolTextPlacement
        '
        Me.CBSymbolTextPlacement.BackColor = System.Drawing.SystemColors.HighlightText
        Me.CBSymbolTextPlacement.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBSymbolTextPlacement.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBSymbolTextPlacement.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBSymbolTextPlacement.Location = New System.Drawing.Point(574, 114)
        Me.CBSymbolTextPlacement.Name = "CBSymbolTextPlacement"
        Me.CBSymbolTextPlacement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBSymbolTextPlacement.Size = New System.Drawing.Size(84, 23)
        Me.CBSymbolTextPlacement.TabIndex = 29
        Me.CBSymbolTextPlacement.Tag = "CodedSummaryDropDown7"
        Me.CBSymbolTextPlacement.Text = "Number 6"
        '
        'CBSymbolDatePlacement
        '
        Me.CBSymbolDatePlacement.BackColor = System.Drawing.SystemColors.HighlightText
        Me.CBSymbolDatePlacement.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBSymbolDatePlacement.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBSymbolDatePlacement.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBSymbolDatePlacement.Location = New System.Drawing.Point(574, 85)
        Me.CBSymbolDatePlacement.Name = "CBSymbolDatePlacement"
        Me.CBSymbolDatePlacement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBSymbolDatePlacement.Size = New System.Drawing.Size(84, 23)
        Me.CBSymbolDatePlacement.TabIndex = 28
        Me.CBSymbolDatePlacement.Tag = "CodedSummaryDropDown6"
        Me.CBSymbolDatePlacement.Text = "Number 5"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(384, 116)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(184, 18)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Symbol text position (1 - 13)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(56, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(139, 18)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Symbol color (1-18)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(370, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(198, 18)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Symbol date position (1 - 13)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBSymbolColor
        '
        Me.CBSymbolColor.BackColor = System.Drawing.SystemColors.HighlightText
        Me.CBSymbolColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBSymbolColor.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBSymbolColor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBSymbolColor.Location = New System.Drawing.Point(207, 117)
        Me.CBSymbolColor.Name = "CBSymbolColor"
        Me.CBSymbolColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBSymbolColor.Size = New System.Drawing.Size(84, 23)
        Me.CBSymbolColor.TabIndex = 26
        Me.CBSymbolColor.Tag = "CodedSummaryDropDown4"
        Me.CBSymbolColor.Text = "Number 3"
        '
        'CBToolboxSymbolType
        '
        Me.CBToolboxSymbolType.BackColor = System.Drawing.SystemColors.HighlightText
        Me.CBToolboxSymbolType.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBToolboxSymbolType.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBToolboxSymbolType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBToolboxSymbolType.Location = New System.Drawing.Point(207, 88)
        Me.CBToolboxSymbolType.Name = "CBToolboxSymbolType"
        Me.CBToolboxSymbolType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBToolboxSymbolType.Size = New System.Drawing.Size(84, 23)
        Me.CBToolboxSymbolType.TabIndex = 25
        Me.CBToolboxSymbolType.Tag = "CodedSummaryDropDown3"
        Me.CBToolboxSymbolType.Text = "Number 2"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(413, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(155, 18)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Symbol size (0.25 - 5.0)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picture1
        '
        Me.picture1.BackColor = System.Drawing.Color.White
        Me.picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.picture1.ErrorImage = Nothing
        Me.picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picture1.Location = New System.Drawing.Point(16, 40)
        Me.picture1.Name = "picture1"
        Me.picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picture1.Size = New System.Drawing.Size(696, 461)
        Me.picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picture1.TabIndex = 20
        Me.picture1.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label9.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label9.Location = New System.Drawing.Point(94, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(540, 23)
        Me.Label9.TabIndex = 250
        Me.Label9.Text = "Project to Milestones Wizard - Choose symbology for Coded Symbols"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(311, 670)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZCANCELBUTTON.TabIndex = 257
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZBACKBUTTON
        '
        Me.WIZBACKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZBACKBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZBACKBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(12, 670)
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZBACKBUTTON.TabIndex = 255
        Me.WIZBACKBUTTON.Text = "<< back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TBcodedsymbolscolumnheading)
        Me.GroupBox1.Controls.Add(Me.CHKcodedsymbolsShowBar)
        Me.GroupBox1.Controls.Add(Me.CBMilestoneLevel)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.CBSymbolSize)
        Me.GroupBox1.Controls.Add(Me.CBSymbolTextPlacement)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.CBSymbolDatePlacement)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.CBToolboxSymbolType)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CBSymbolColor)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 499)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(696, 159)
        Me.GroupBox1.TabIndex = 258
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(47, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(148, 18)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Toolbox symbol type (1-64)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.Button1.Location = New System.Drawing.Point(609, 670)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 29)
        Me.Button1.TabIndex = 259
        Me.Button1.Text = "finish"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FormWizardCodedSymbolsNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(728, 706)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.picture1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormWizardCodedSymbolsNew"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents picture1 As System.Windows.Forms.PictureBox
    '''<summary>
    '''CBMilestoneLevel
    '''</summary>
    Public WithEvents CBMilestoneLevel As System.Windows.Forms.ComboBox
    '''<summary>
    '''CHKcodedsymbolsShowBar
    '''</summary>
    Public WithEvents CHKcodedsymbolsShowBar As System.Windows.Forms.CheckBox
    '''<summary>
    '''Label1
    '''</summary>
    Public WithEvents Label1 As System.Windows.Forms.Label
    '''<summary>
    '''TBcodedsymbolscolumnheading
    '''</summary>
    Public WithEvents TBcodedsymbolscolumnheading As System.Windows.Forms.TextBox
    '''<summary>
    '''CBSymbolSize
    '''</summary>
    Public WithEvents CBSymbolSize As System.Windows.Forms.ComboBox
    '''<summary>
    '''Label7
    '''</summary>
    Public WithEvents Label7 As System.Windows.Forms.Label
    '''<summary>
    '''CBSymbolTextPlacement
    '''</summary>
    Public WithEvents CBSymbolTextPlacement As System.Windows.Forms.ComboBox
    '''<summary>
    '''CBSymbolDatePlacement
    '''</summary>
    Public WithEvents CBSymbolDatePlacement As System.Windows.Forms.ComboBox
    '''<summary>
    '''Label6
    '''</summary>
    Public WithEvents Label6 As System.Windows.Forms.Label
    '''<summary>
    '''Label3
    '''</summary>
    Public WithEvents Label3 As System.Windows.Forms.Label
    '''<summary>
    '''Label5
    '''</summary>
    Public WithEvents Label5 As System.Windows.Forms.Label
    '''<summary>
    '''CBSymbolColor
    '''</summary>
    Public WithEvents CBSymbolColor As System.Windows.Forms.ComboBox
    '''<summary>
    '''CBToolboxSymbolType
    '''</summary>
    Public WithEvents CBToolboxSymbolType As System.Windows.Forms.ComboBox
    '''<summary>
    '''Label4
    '''</summary>
    Public WithEvents Label4 As System.Windows.Forms.Label
    '''<summary>
    '''Label9
    '''</summary>
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZBACKBUTTON As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    '''<summary>
    '''Label2
    '''</summary>
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
