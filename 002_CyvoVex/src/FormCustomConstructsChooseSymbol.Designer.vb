<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCustomConstructsChooseSymbol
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCustomConstructsChooseSymbol))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CHKshowsymbolnote = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CBcustomsymbolnote = New System.Windows.Forms.ComboBox()
        Me.CBcustomSymbolText3 = New System.Windows.Forms.ComboBox()
        Me.CBcustomSymbolText2 = New System.Windows.Forms.ComboBox()
        Me.CBcustomSymbolText1 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelLevel = New System.Windows.Forms.Label()
        Me.CHKoverrideLevel = New System.Windows.Forms.CheckBox()
        Me.UpDownOverrideLevel = New System.Windows.Forms.NumericUpDown()
        Me.LabelOverride = New System.Windows.Forms.Label()
        Me.UpdownCustomSymbolShape = New System.Windows.Forms.NumericUpDown()
        Me.SymbolImage = New System.Windows.Forms.PictureBox()
        Me.LabelSymbolType = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.CHKSetPercentComplete = New System.Windows.Forms.CheckBox()
        Me.LabelDateField = New System.Windows.Forms.Label()
        Me.CBDateField = New System.Windows.Forms.ComboBox()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        CType(Me.UpDownOverrideLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpdownCustomSymbolShape, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SymbolImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(339, 382)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 273
        Me.Label2.Text = "on schedule"
        '
        'CHKshowsymbolnote
        '
        Me.CHKshowsymbolnote.AutoSize = True
        Me.CHKshowsymbolnote.BackColor = System.Drawing.Color.White
        Me.CHKshowsymbolnote.Location = New System.Drawing.Point(324, 367)
        Me.CHKshowsymbolnote.Name = "CHKshowsymbolnote"
        Me.CHKshowsymbolnote.Size = New System.Drawing.Size(77, 17)
        Me.CHKshowsymbolnote.TabIndex = 272
        Me.CHKshowsymbolnote.Text = "Show note"
        Me.CHKshowsymbolnote.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.Location = New System.Drawing.Point(31, 364)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 15)
        Me.Label3.TabIndex = 271
        Me.Label3.Text = "Symbol Note:"
        '
        'CBcustomsymbolnote
        '
        Me.CBcustomsymbolnote.BackColor = System.Drawing.SystemColors.Window
        Me.CBcustomsymbolnote.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcustomsymbolnote.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBcustomsymbolnote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBcustomsymbolnote.Location = New System.Drawing.Point(117, 361)
        Me.CBcustomsymbolnote.Name = "CBcustomsymbolnote"
        Me.CBcustomsymbolnote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcustomsymbolnote.Size = New System.Drawing.Size(198, 23)
        Me.CBcustomsymbolnote.TabIndex = 7
        Me.CBcustomsymbolnote.Tag = "GanttOptionalSymbols1"
        Me.CBcustomsymbolnote.Text = "none"
        '
        'CBcustomSymbolText3
        '
        Me.CBcustomSymbolText3.BackColor = System.Drawing.SystemColors.Window
        Me.CBcustomSymbolText3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcustomSymbolText3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBcustomSymbolText3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBcustomSymbolText3.Location = New System.Drawing.Point(117, 329)
        Me.CBcustomSymbolText3.Name = "CBcustomSymbolText3"
        Me.CBcustomSymbolText3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcustomSymbolText3.Size = New System.Drawing.Size(198, 23)
        Me.CBcustomSymbolText3.TabIndex = 6
        Me.CBcustomSymbolText3.Tag = ""
        Me.CBcustomSymbolText3.Text = "none"
        '
        'CBcustomSymbolText2
        '
        Me.CBcustomSymbolText2.BackColor = System.Drawing.SystemColors.Window
        Me.CBcustomSymbolText2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcustomSymbolText2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBcustomSymbolText2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBcustomSymbolText2.Location = New System.Drawing.Point(117, 295)
        Me.CBcustomSymbolText2.Name = "CBcustomSymbolText2"
        Me.CBcustomSymbolText2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcustomSymbolText2.Size = New System.Drawing.Size(198, 23)
        Me.CBcustomSymbolText2.TabIndex = 5
        Me.CBcustomSymbolText2.Tag = ""
        Me.CBcustomSymbolText2.Text = "none"
        '
        'CBcustomSymbolText1
        '
        Me.CBcustomSymbolText1.BackColor = System.Drawing.SystemColors.Window
        Me.CBcustomSymbolText1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcustomSymbolText1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBcustomSymbolText1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBcustomSymbolText1.Location = New System.Drawing.Point(117, 260)
        Me.CBcustomSymbolText1.Name = "CBcustomSymbolText1"
        Me.CBcustomSymbolText1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcustomSymbolText1.Size = New System.Drawing.Size(198, 23)
        Me.CBcustomSymbolText1.TabIndex = 4
        Me.CBcustomSymbolText1.Tag = "GanttOptionalSymbols1"
        Me.CBcustomSymbolText1.Text = "none"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label4.Location = New System.Drawing.Point(69, 263)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 15)
        Me.Label4.TabIndex = 267
        Me.Label4.Text = "Line 1:"
        '
        'LabelLevel
        '
        Me.LabelLevel.AutoSize = True
        Me.LabelLevel.BackColor = System.Drawing.Color.White
        Me.LabelLevel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelLevel.Location = New System.Drawing.Point(346, 185)
        Me.LabelLevel.Name = "LabelLevel"
        Me.LabelLevel.Size = New System.Drawing.Size(75, 15)
        Me.LabelLevel.TabIndex = 268
        Me.LabelLevel.Text = "Level: Center"
        '
        'CHKoverrideLevel
        '
        Me.CHKoverrideLevel.AutoSize = True
        Me.CHKoverrideLevel.BackColor = System.Drawing.Color.White
        Me.CHKoverrideLevel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CHKoverrideLevel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKoverrideLevel.Location = New System.Drawing.Point(204, 159)
        Me.CHKoverrideLevel.Name = "CHKoverrideLevel"
        Me.CHKoverrideLevel.Size = New System.Drawing.Size(136, 19)
        Me.CHKoverrideLevel.TabIndex = 267
        Me.CHKoverrideLevel.Text = "Override vertical level"
        Me.CHKoverrideLevel.UseVisualStyleBackColor = False
        '
        'UpDownOverrideLevel
        '
        Me.UpDownOverrideLevel.Location = New System.Drawing.Point(349, 159)
        Me.UpDownOverrideLevel.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.UpDownOverrideLevel.Minimum = New Decimal(New Integer() {5, 0, 0, -2147483648})
        Me.UpDownOverrideLevel.Name = "UpDownOverrideLevel"
        Me.UpDownOverrideLevel.Size = New System.Drawing.Size(47, 20)
        Me.UpDownOverrideLevel.TabIndex = 3
        Me.UpDownOverrideLevel.TabStop = False
        Me.UpDownOverrideLevel.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelOverride
        '
        Me.LabelOverride.AutoSize = True
        Me.LabelOverride.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelOverride.Location = New System.Drawing.Point(79, 204)
        Me.LabelOverride.Name = "LabelOverride"
        Me.LabelOverride.Size = New System.Drawing.Size(75, 15)
        Me.LabelOverride.TabIndex = 265
        Me.LabelOverride.Text = "Level: Center"
        Me.LabelOverride.Visible = False
        '
        'UpdownCustomSymbolShape
        '
        Me.UpdownCustomSymbolShape.Location = New System.Drawing.Point(82, 155)
        Me.UpdownCustomSymbolShape.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.UpdownCustomSymbolShape.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpdownCustomSymbolShape.Name = "UpdownCustomSymbolShape"
        Me.UpdownCustomSymbolShape.Size = New System.Drawing.Size(47, 20)
        Me.UpdownCustomSymbolShape.TabIndex = 2
        Me.UpdownCustomSymbolShape.TabStop = False
        Me.UpdownCustomSymbolShape.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'SymbolImage
        '
        Me.SymbolImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SymbolImage.Location = New System.Drawing.Point(142, 156)
        Me.SymbolImage.Name = "SymbolImage"
        Me.SymbolImage.Size = New System.Drawing.Size(23, 23)
        Me.SymbolImage.TabIndex = 252
        Me.SymbolImage.TabStop = False
        '
        'LabelSymbolType
        '
        Me.LabelSymbolType.AutoSize = True
        Me.LabelSymbolType.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelSymbolType.Location = New System.Drawing.Point(79, 185)
        Me.LabelSymbolType.Name = "LabelSymbolType"
        Me.LabelSymbolType.Size = New System.Drawing.Size(76, 15)
        Me.LabelSymbolType.TabIndex = 261
        Me.LabelSymbolType.Text = "Type: normal"
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox3.Location = New System.Drawing.Point(136, 151)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(34, 34)
        Me.PictureBox3.TabIndex = 269
        Me.PictureBox3.TabStop = False
        '
        'CHKSetPercentComplete
        '
        Me.CHKSetPercentComplete.AutoSize = True
        Me.CHKSetPercentComplete.BackColor = System.Drawing.Color.White
        Me.CHKSetPercentComplete.Location = New System.Drawing.Point(343, 88)
        Me.CHKSetPercentComplete.Name = "CHKSetPercentComplete"
        Me.CHKSetPercentComplete.Size = New System.Drawing.Size(100, 17)
        Me.CHKSetPercentComplete.TabIndex = 1
        Me.CHKSetPercentComplete.Text = "Set % Complete"
        Me.CHKSetPercentComplete.UseVisualStyleBackColor = False
        '
        'LabelDateField
        '
        Me.LabelDateField.AutoSize = True
        Me.LabelDateField.BackColor = System.Drawing.Color.White
        Me.LabelDateField.Location = New System.Drawing.Point(69, 92)
        Me.LabelDateField.Name = "LabelDateField"
        Me.LabelDateField.Size = New System.Drawing.Size(58, 13)
        Me.LabelDateField.TabIndex = 268
        Me.LabelDateField.Text = "Date Field:"
        '
        'CBDateField
        '
        Me.CBDateField.BackColor = System.Drawing.SystemColors.Window
        Me.CBDateField.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBDateField.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBDateField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBDateField.Location = New System.Drawing.Point(144, 87)
        Me.CBDateField.Name = "CBDateField"
        Me.CBDateField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBDateField.Size = New System.Drawing.Size(185, 22)
        Me.CBDateField.TabIndex = 0
        Me.CBDateField.Tag = "CBGanttOptionalSymbols1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label5.Location = New System.Drawing.Point(7, 230)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(146, 18)
        Me.Label5.TabIndex = 274
        Me.Label5.Text = "Symbol text and notes"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label7.Location = New System.Drawing.Point(7, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(88, 18)
        Me.Label7.TabIndex = 275
        Me.Label7.Text = "Date settings"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(7, 121)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(105, 18)
        Me.Label1.TabIndex = 276
        Me.Label1.Text = "Symbol settings"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Calibri", 15.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label6.Location = New System.Drawing.Point(132, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(172, 24)
        Me.Label6.TabIndex = 277
        Me.Label6.Text = "Customize a symbol"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label8.Location = New System.Drawing.Point(69, 298)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 15)
        Me.Label8.TabIndex = 278
        Me.Label8.Text = "Line 2:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label9.Location = New System.Drawing.Point(69, 332)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 15)
        Me.Label9.TabIndex = 279
        Me.Label9.Text = "Line 3:"
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(263, 404)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZFINISHBUTTON.TabIndex = 290
        Me.WIZFINISHBUTTON.Text = "OK"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(125, 404)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZCANCELBUTTON.TabIndex = 289
        Me.WIZCANCELBUTTON.Text = "CANCEL"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'FormCustomConstructsChooseSymbol
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(478, 445)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CHKshowsymbolnote)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LabelLevel)
        Me.Controls.Add(Me.CBcustomsymbolnote)
        Me.Controls.Add(Me.CHKSetPercentComplete)
        Me.Controls.Add(Me.CBcustomSymbolText3)
        Me.Controls.Add(Me.CHKoverrideLevel)
        Me.Controls.Add(Me.CBcustomSymbolText2)
        Me.Controls.Add(Me.LabelDateField)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.UpDownOverrideLevel)
        Me.Controls.Add(Me.CBcustomSymbolText1)
        Me.Controls.Add(Me.LabelOverride)
        Me.Controls.Add(Me.CBDateField)
        Me.Controls.Add(Me.UpdownCustomSymbolShape)
        Me.Controls.Add(Me.SymbolImage)
        Me.Controls.Add(Me.LabelSymbolType)
        Me.Controls.Add(Me.PictureBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCustomConstructsChooseSymbol"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.UpDownOverrideLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpdownCustomSymbolShape, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SymbolImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CHKshowsymbolnote As Windows.Forms.CheckBox
    Friend WithEvents Label3 As Windows.Forms.Label
    Public WithEvents CBcustomsymbolnote As Windows.Forms.ComboBox
    Public WithEvents CBcustomSymbolText3 As Windows.Forms.ComboBox
    Public WithEvents CBcustomSymbolText2 As Windows.Forms.ComboBox
    Public WithEvents CBcustomSymbolText1 As Windows.Forms.ComboBox
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents LabelLevel As Windows.Forms.Label
    Friend WithEvents CHKoverrideLevel As Windows.Forms.CheckBox
    Friend WithEvents UpDownOverrideLevel As Windows.Forms.NumericUpDown
    Friend WithEvents LabelOverride As Windows.Forms.Label
    Friend WithEvents UpdownCustomSymbolShape As Windows.Forms.NumericUpDown
    Friend WithEvents SymbolImage As Windows.Forms.PictureBox
    Friend WithEvents LabelSymbolType As Windows.Forms.Label
    Friend WithEvents PictureBox3 As Windows.Forms.PictureBox
    Friend WithEvents CHKSetPercentComplete As Windows.Forms.CheckBox
    Friend WithEvents LabelDateField As Windows.Forms.Label
    Public WithEvents CBDateField As Windows.Forms.ComboBox
    Friend WithEvents BindingSource1 As BindingSource
    Public WithEvents Label5 As Label
    Public WithEvents Label7 As Label
    Public WithEvents Label1 As Label
    Public WithEvents Label6 As Label
    Friend WithEvents Label8 As Windows.Forms.Label
    Friend WithEvents Label9 As Windows.Forms.Label
    Friend WithEvents WIZFINISHBUTTON As Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As Windows.Forms.Button
End Class
