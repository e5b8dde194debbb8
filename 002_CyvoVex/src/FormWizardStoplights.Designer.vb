<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardStoplights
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardStoplights))
        Me.PICStatusfield = New System.Windows.Forms.PictureBox()
        Me.Picture2 = New System.Windows.Forms.PictureBox()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.Picture6 = New System.Windows.Forms.PictureBox()
        Me.RBBasedonstatus = New System.Windows.Forms.RadioButton()
        Me.CBstoplightA = New System.Windows.Forms.ComboBox()
        Me.CBstoplightB = New System.Windows.Forms.ComboBox()
        Me.RBSingleNumber = New System.Windows.Forms.RadioButton()
        Me.RBCompareTwoNumberColumns = New System.Windows.Forms.RadioButton()
        Me.RBCompareTwoDateColumns = New System.Windows.Forms.RadioButton()
        Me.TBColumnHeading = New System.Windows.Forms.TextBox()
        Me.CHKAddStoplightColumn = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.WIZNEXTBUTTON = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        CType(Me.PICStatusfield, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PICStatusfield
        '
        Me.PICStatusfield.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PICStatusfield.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PICStatusfield.Cursor = System.Windows.Forms.Cursors.Default
        Me.PICStatusfield.ErrorImage = Nothing
        Me.PICStatusfield.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PICStatusfield.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PICStatusfield.Image = CType(resources.GetObject("PICStatusfield.Image"), System.Drawing.Image)
        Me.PICStatusfield.Location = New System.Drawing.Point(214, 20)
        Me.PICStatusfield.Name = "PICStatusfield"
        Me.PICStatusfield.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PICStatusfield.Size = New System.Drawing.Size(121, 112)
        Me.PICStatusfield.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PICStatusfield.TabIndex = 23
        Me.PICStatusfield.TabStop = False
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Picture2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture2.Image = CType(resources.GetObject("Picture2.Image"), System.Drawing.Image)
        Me.Picture2.Location = New System.Drawing.Point(214, 20)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(121, 112)
        Me.Picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture2.TabIndex = 20
        Me.Picture2.TabStop = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Image)
        Me.Picture1.Location = New System.Drawing.Point(214, 20)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(121, 112)
        Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture1.TabIndex = 19
        Me.Picture1.TabStop = False
        '
        'Picture6
        '
        Me.Picture6.BackColor = System.Drawing.Color.White
        Me.Picture6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture6.Location = New System.Drawing.Point(16, 40)
        Me.Picture6.Name = "Picture6"
        Me.Picture6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture6.Size = New System.Drawing.Size(696, 461)
        Me.Picture6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture6.TabIndex = 19
        Me.Picture6.TabStop = False
        '
        'RBBasedonstatus
        '
        Me.RBBasedonstatus.BackColor = System.Drawing.Color.Transparent
        Me.RBBasedonstatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.RBBasedonstatus.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBBasedonstatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RBBasedonstatus.Location = New System.Drawing.Point(44, 110)
        Me.RBBasedonstatus.Name = "RBBasedonstatus"
        Me.RBBasedonstatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RBBasedonstatus.Size = New System.Drawing.Size(151, 22)
        Me.RBBasedonstatus.TabIndex = 21
        Me.RBBasedonstatus.TabStop = True
        Me.RBBasedonstatus.Tag = "stoplighttype"
        Me.RBBasedonstatus.Text = "Project status field"
        Me.ToolTip1.SetToolTip(Me.RBBasedonstatus, "The stoplight column will consider " & Global.Microsoft.VisualBasic.ChrW(13) & "the Microsoft Project status field.")
        Me.RBBasedonstatus.UseVisualStyleBackColor = False
        '
        'CBstoplightA
        '
        Me.CBstoplightA.BackColor = System.Drawing.SystemColors.Window
        Me.CBstoplightA.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBstoplightA.Enabled = False
        Me.CBstoplightA.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBstoplightA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBstoplightA.Location = New System.Drawing.Point(55, 31)
        Me.CBstoplightA.Name = "CBstoplightA"
        Me.CBstoplightA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBstoplightA.Size = New System.Drawing.Size(240, 23)
        Me.CBstoplightA.TabIndex = 8
        Me.CBstoplightA.Tag = "stoplight2"
        Me.ToolTip1.SetToolTip(Me.CBstoplightA, "Field A")
        '
        'CBstoplightB
        '
        Me.CBstoplightB.BackColor = System.Drawing.SystemColors.Window
        Me.CBstoplightB.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBstoplightB.Enabled = False
        Me.CBstoplightB.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBstoplightB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBstoplightB.Location = New System.Drawing.Point(55, 63)
        Me.CBstoplightB.Name = "CBstoplightB"
        Me.CBstoplightB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBstoplightB.Size = New System.Drawing.Size(240, 23)
        Me.CBstoplightB.TabIndex = 7
        Me.CBstoplightB.Tag = "stoplight3"
        Me.ToolTip1.SetToolTip(Me.CBstoplightB, "Field B")
        '
        'RBSingleNumber
        '
        Me.RBSingleNumber.BackColor = System.Drawing.Color.Transparent
        Me.RBSingleNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.RBSingleNumber.Enabled = False
        Me.RBSingleNumber.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBSingleNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RBSingleNumber.Location = New System.Drawing.Point(44, 44)
        Me.RBSingleNumber.Name = "RBSingleNumber"
        Me.RBSingleNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RBSingleNumber.Size = New System.Drawing.Size(192, 22)
        Me.RBSingleNumber.TabIndex = 6
        Me.RBSingleNumber.TabStop = True
        Me.RBSingleNumber.Tag = "stoplighttype"
        Me.RBSingleNumber.Text = "1 number column"
        Me.ToolTip1.SetToolTip(Me.RBSingleNumber, "The stoplight column " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "will only consider one field.")
        Me.RBSingleNumber.UseVisualStyleBackColor = False
        '
        'RBCompareTwoNumberColumns
        '
        Me.RBCompareTwoNumberColumns.BackColor = System.Drawing.Color.Transparent
        Me.RBCompareTwoNumberColumns.Cursor = System.Windows.Forms.Cursors.Default
        Me.RBCompareTwoNumberColumns.Enabled = False
        Me.RBCompareTwoNumberColumns.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBCompareTwoNumberColumns.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RBCompareTwoNumberColumns.Location = New System.Drawing.Point(44, 66)
        Me.RBCompareTwoNumberColumns.Name = "RBCompareTwoNumberColumns"
        Me.RBCompareTwoNumberColumns.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RBCompareTwoNumberColumns.Size = New System.Drawing.Size(192, 22)
        Me.RBCompareTwoNumberColumns.TabIndex = 5
        Me.RBCompareTwoNumberColumns.TabStop = True
        Me.RBCompareTwoNumberColumns.Tag = "stoplighttype"
        Me.RBCompareTwoNumberColumns.Text = "2 number columns"
        Me.ToolTip1.SetToolTip(Me.RBCompareTwoNumberColumns, "The stoplight column will consider " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "two Microsoft Project number" & _
                " fields.")
        Me.RBCompareTwoNumberColumns.UseVisualStyleBackColor = False
        '
        'RBCompareTwoDateColumns
        '
        Me.RBCompareTwoDateColumns.BackColor = System.Drawing.Color.Transparent
        Me.RBCompareTwoDateColumns.Cursor = System.Windows.Forms.Cursors.Default
        Me.RBCompareTwoDateColumns.Enabled = False
        Me.RBCompareTwoDateColumns.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBCompareTwoDateColumns.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RBCompareTwoDateColumns.Location = New System.Drawing.Point(44, 88)
        Me.RBCompareTwoDateColumns.Name = "RBCompareTwoDateColumns"
        Me.RBCompareTwoDateColumns.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RBCompareTwoDateColumns.Size = New System.Drawing.Size(192, 22)
        Me.RBCompareTwoDateColumns.TabIndex = 4
        Me.RBCompareTwoDateColumns.TabStop = True
        Me.RBCompareTwoDateColumns.Tag = "stoplighttype"
        Me.RBCompareTwoDateColumns.Text = "2 date columns"
        Me.ToolTip1.SetToolTip(Me.RBCompareTwoDateColumns, "The stoplight column will consider " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "two Microsoft Project date co" & _
                "lumns")
        Me.RBCompareTwoDateColumns.UseVisualStyleBackColor = False
        '
        'TBColumnHeading
        '
        Me.TBColumnHeading.AcceptsReturn = True
        Me.TBColumnHeading.BackColor = System.Drawing.SystemColors.Window
        Me.TBColumnHeading.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBColumnHeading.Enabled = False
        Me.TBColumnHeading.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBColumnHeading.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBColumnHeading.Location = New System.Drawing.Point(55, 95)
        Me.TBColumnHeading.MaxLength = 0
        Me.TBColumnHeading.Name = "TBColumnHeading"
        Me.TBColumnHeading.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBColumnHeading.Size = New System.Drawing.Size(240, 23)
        Me.TBColumnHeading.TabIndex = 2
        Me.TBColumnHeading.Tag = "ganttstoplighttitle"
        Me.ToolTip1.SetToolTip(Me.TBColumnHeading, "The title, or heading for the stoplight column")
        '
        'CHKAddStoplightColumn
        '
        Me.CHKAddStoplightColumn.BackColor = System.Drawing.Color.Transparent
        Me.CHKAddStoplightColumn.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKAddStoplightColumn.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKAddStoplightColumn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKAddStoplightColumn.Location = New System.Drawing.Point(19, 19)
        Me.CHKAddStoplightColumn.Name = "CHKAddStoplightColumn"
        Me.CHKAddStoplightColumn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKAddStoplightColumn.Size = New System.Drawing.Size(217, 27)
        Me.CHKAddStoplightColumn.TabIndex = 1
        Me.CHKAddStoplightColumn.Tag = "CHKAddStoplightColumn"
        Me.CHKAddStoplightColumn.Text = "Add Stoplight Column"
        Me.ToolTip1.SetToolTip(Me.CHKAddStoplightColumn, "Choose to add a stoplight column " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to the presentation schedule.")
        Me.CHKAddStoplightColumn.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(421, 567)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(31, 23)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "B:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(426, 538)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(26, 23)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "A:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(411, 599)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(41, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Title:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label4.Location = New System.Drawing.Point(153, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(422, 23)
        Me.Label4.TabIndex = 179
        Me.Label4.Text = "Project to Milestones Wizard - Add a stoplight column"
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Picture1)
        Me.GroupBox1.Controls.Add(Me.Picture2)
        Me.GroupBox1.Controls.Add(Me.PICStatusfield)
        Me.GroupBox1.Controls.Add(Me.RBBasedonstatus)
        Me.GroupBox1.Controls.Add(Me.RBCompareTwoNumberColumns)
        Me.GroupBox1.Controls.Add(Me.RBSingleNumber)
        Me.GroupBox1.Controls.Add(Me.CHKAddStoplightColumn)
        Me.GroupBox1.Controls.Add(Me.RBCompareTwoDateColumns)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 499)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(360, 149)
        Me.GroupBox1.TabIndex = 261
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CBstoplightB)
        Me.GroupBox2.Controls.Add(Me.CBstoplightA)
        Me.GroupBox2.Controls.Add(Me.TBColumnHeading)
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.GroupBox2.Location = New System.Drawing.Point(404, 507)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(307, 140)
        Me.GroupBox2.TabIndex = 262
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Fields"
        '
        'FormWizardStoplights
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(728, 706)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.WIZNEXTBUTTON)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Picture6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormWizardStoplights"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.PICStatusfield, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ToolTip1 As ToolTip
    Public WithEvents PICStatusfield As PictureBox
    Public WithEvents Picture2 As PictureBox
    Public WithEvents Picture1 As PictureBox
    Public WithEvents Picture6 As PictureBox
    Public WithEvents RBBasedonstatus As RadioButton
    Public WithEvents CBstoplightA As ComboBox
    Public WithEvents CBstoplightB As ComboBox
    Public WithEvents RBSingleNumber As RadioButton
    Public WithEvents RBCompareTwoNumberColumns As RadioButton
    Public WithEvents RBCompareTwoDateColumns As RadioButton
    Public WithEvents TBColumnHeading As TextBox
    Public WithEvents CHKAddStoplightColumn As CheckBox
    Public WithEvents Label1 As Label
    Public WithEvents Label6 As Label
    Public WithEvents Label2 As Label
    Public WithEvents Label4 As Label
    Friend WithEvents WIZFINISHBUTTON As Button
    Friend WithEvents WIZCANCELBUTTON As Button
    Friend WithEvents WIZBACKBUTTON As Button
    Friend WithEvents WIZNEXTBUTTON As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
End Class
