<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardChooseSymbology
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardChooseSymbology))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Updownsymbologyset = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CBsymbology = New System.Windows.Forms.ComboBox()
        Me.BTNOptionalSymbols = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Schedulepic = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.WIZNEXTBUTTON = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        CType(Me.Updownsymbologyset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Schedulepic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(29, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(119, 22)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Symbology Type:"
        '
        'Updownsymbologyset
        '
        Me.Updownsymbologyset.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Updownsymbologyset.Location = New System.Drawing.Point(154, 61)
        Me.Updownsymbologyset.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.Updownsymbologyset.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Updownsymbologyset.Name = "Updownsymbologyset"
        Me.Updownsymbologyset.Size = New System.Drawing.Size(36, 23)
        Me.Updownsymbologyset.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Updownsymbologyset, "Symbols and bars " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(symbology) set")
        Me.Updownsymbologyset.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(33, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(115, 17)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Symbology Set:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBsymbology
        '
        Me.CBsymbology.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBsymbology.FormattingEnabled = True
        Me.CBsymbology.Location = New System.Drawing.Point(154, 19)
        Me.CBsymbology.Name = "CBsymbology"
        Me.CBsymbology.Size = New System.Drawing.Size(289, 23)
        Me.CBsymbology.TabIndex = 1
        Me.CBsymbology.Text = "Gantt bars - current "
        '
        'BTNOptionalSymbols
        '
        Me.BTNOptionalSymbols.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNOptionalSymbols.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTNOptionalSymbols.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNOptionalSymbols.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNOptionalSymbols.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTNOptionalSymbols.Location = New System.Drawing.Point(481, 20)
        Me.BTNOptionalSymbols.Name = "BTNOptionalSymbols"
        Me.BTNOptionalSymbols.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTNOptionalSymbols.Size = New System.Drawing.Size(121, 22)
        Me.BTNOptionalSymbols.TabIndex = 2
        Me.BTNOptionalSymbols.Text = "Customize"
        Me.ToolTip1.SetToolTip(Me.BTNOptionalSymbols, "Add optional symbology.")
        Me.BTNOptionalSymbols.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Schedulepic
        '
        Me.Schedulepic.BackColor = System.Drawing.Color.White
        Me.Schedulepic.Cursor = System.Windows.Forms.Cursors.Default
        Me.Schedulepic.ErrorImage = Nothing
        Me.Schedulepic.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Schedulepic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Schedulepic.Location = New System.Drawing.Point(16, 40)
        Me.Schedulepic.Name = "Schedulepic"
        Me.Schedulepic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Schedulepic.Size = New System.Drawing.Size(696, 461)
        Me.Schedulepic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Schedulepic.TabIndex = 19
        Me.Schedulepic.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label4.Location = New System.Drawing.Point(169, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(391, 23)
        Me.Label4.TabIndex = 179
        Me.Label4.Text = "Project to Milestones Wizard - Choose symbology"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(420, 670)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZFINISHBUTTON.TabIndex = 270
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
        Me.WIZCANCELBUTTON.TabIndex = 269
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
        Me.WIZBACKBUTTON.TabIndex = 267
        Me.WIZBACKBUTTON.Text = "<< back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'WIZNEXTBUTTON
        '
        Me.WIZNEXTBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZNEXTBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZNEXTBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZNEXTBUTTON.Location = New System.Drawing.Point(622, 670)
        Me.WIZNEXTBUTTON.Name = "WIZNEXTBUTTON"
        Me.WIZNEXTBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZNEXTBUTTON.TabIndex = 266
        Me.WIZNEXTBUTTON.Text = "next >>"
        Me.WIZNEXTBUTTON.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Updownsymbologyset)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.CBsymbology)
        Me.GroupBox1.Controls.Add(Me.BTNOptionalSymbols)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 509)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(692, 136)
        Me.GroupBox1.TabIndex = 271
        Me.GroupBox1.TabStop = False
        '
        'FormWizardChooseSymbology
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(728, 706)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.WIZNEXTBUTTON)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Schedulepic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormWizardChooseSymbology"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.Updownsymbologyset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Schedulepic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Updownsymbologyset As System.Windows.Forms.NumericUpDown
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBsymbology As System.Windows.Forms.ComboBox
    Public WithEvents BTNOptionalSymbols As System.Windows.Forms.Button
    Public WithEvents Schedulepic As System.Windows.Forms.PictureBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZBACKBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZNEXTBUTTON As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As GroupBox
End Class
