<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCodedSymbolsWithSlips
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCodedSymbolsWithSlips))
        Me.CBMilestoneLevel = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picture2 = New System.Windows.Forms.PictureBox()
        Me.TBcodedsymbolscolumnheading = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.WIZNEXTBUTTON = New System.Windows.Forms.Button()
        CType(Me.picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CBMilestoneLevel
        '
        Me.CBMilestoneLevel.BackColor = System.Drawing.SystemColors.HighlightText
        Me.CBMilestoneLevel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBMilestoneLevel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBMilestoneLevel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBMilestoneLevel.Location = New System.Drawing.Point(107, 558)
        Me.CBMilestoneLevel.Name = "CBMilestoneLevel"
        Me.CBMilestoneLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBMilestoneLevel.Size = New System.Drawing.Size(161, 23)
        Me.CBMilestoneLevel.TabIndex = 0
        Me.CBMilestoneLevel.Tag = "CBCodedSummaryDropDown2"
        Me.CBMilestoneLevel.Text = "none"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'picture2
        '
        Me.picture2.BackColor = System.Drawing.Color.White
        Me.picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picture2.Location = New System.Drawing.Point(16, 32)
        Me.picture2.Name = "picture2"
        Me.picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picture2.Size = New System.Drawing.Size(696, 461)
        Me.picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picture2.TabIndex = 15
        Me.picture2.TabStop = False
        '
        'TBcodedsymbolscolumnheading
        '
        Me.TBcodedsymbolscolumnheading.AcceptsReturn = True
        Me.TBcodedsymbolscolumnheading.BackColor = System.Drawing.SystemColors.HighlightText
        Me.TBcodedsymbolscolumnheading.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBcodedsymbolscolumnheading.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedsymbolscolumnheading.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBcodedsymbolscolumnheading.Location = New System.Drawing.Point(325, 558)
        Me.TBcodedsymbolscolumnheading.MaxLength = 0
        Me.TBcodedsymbolscolumnheading.Name = "TBcodedsymbolscolumnheading"
        Me.TBcodedsymbolscolumnheading.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBcodedsymbolscolumnheading.Size = New System.Drawing.Size(230, 23)
        Me.TBcodedsymbolscolumnheading.TabIndex = 1
        Me.TBcodedsymbolscolumnheading.Text = " "
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(104, 535)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(102, 18)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Level (1-3)"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Location = New System.Drawing.Point(322, 537)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(127, 18)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Column Heading"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label4.Location = New System.Drawing.Point(114, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(441, 23)
        Me.Label4.TabIndex = 187
        Me.Label4.Text = "Project to Milestones Wizard - Coded Symbols with Slips"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(311, 670)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZCANCELBUTTON.TabIndex = 282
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
        Me.WIZBACKBUTTON.TabIndex = 280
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
        Me.WIZNEXTBUTTON.TabIndex = 279
        Me.WIZNEXTBUTTON.Text = "next  >>"
        Me.WIZNEXTBUTTON.UseVisualStyleBackColor = True
        '
        'FormCodedSymbolsWithSlips
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(724, 702)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.WIZNEXTBUTTON)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CBMilestoneLevel)
        Me.Controls.Add(Me.picture2)
        Me.Controls.Add(Me.TBcodedsymbolscolumnheading)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCodedSymbolsWithSlips"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.picture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents CBMilestoneLevel As System.Windows.Forms.ComboBox
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents picture2 As System.Windows.Forms.PictureBox
    Public WithEvents TBcodedsymbolscolumnheading As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZBACKBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZNEXTBUTTON As System.Windows.Forms.Button
End Class
