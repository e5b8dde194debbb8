<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardChooseColumns
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardChooseColumns))
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CBcolumnright1 = New System.Windows.Forms.ComboBox()
        Me.CBcolumnright5 = New System.Windows.Forms.ComboBox()
        Me.CBcolumnright4 = New System.Windows.Forms.ComboBox()
        Me.CBcolumnright3 = New System.Windows.Forms.ComboBox()
        Me.CBcolumnright2 = New System.Windows.Forms.ComboBox()
        Me.CBcolumnleft5 = New System.Windows.Forms.ComboBox()
        Me.CBcolumnleft4 = New System.Windows.Forms.ComboBox()
        Me.CBcolumnleft3 = New System.Windows.Forms.ComboBox()
        Me.CBcolumnleft2 = New System.Windows.Forms.ComboBox()
        Me.CBcolumnleft1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.WIZNEXTBUTTON = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ErrorImage = Nothing
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(16, 40)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(696, 461)
        Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1.TabIndex = 19
        Me.Picture1.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'CBcolumnright1
        '
        Me.CBcolumnright1.BackColor = System.Drawing.SystemColors.Window
        Me.CBcolumnright1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcolumnright1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBcolumnright1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBcolumnright1.Location = New System.Drawing.Point(11, 25)
        Me.CBcolumnright1.Name = "CBcolumnright1"
        Me.CBcolumnright1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcolumnright1.Size = New System.Drawing.Size(296, 21)
        Me.CBcolumnright1.TabIndex = 6
        Me.CBcolumnright1.Tag = "columntype6"
        Me.CBcolumnright1.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBcolumnright1, "Choose a field.  If grayed out, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the column is reserved.")
        '
        'CBcolumnright5
        '
        Me.CBcolumnright5.BackColor = System.Drawing.SystemColors.Window
        Me.CBcolumnright5.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcolumnright5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBcolumnright5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBcolumnright5.Location = New System.Drawing.Point(11, 116)
        Me.CBcolumnright5.Name = "CBcolumnright5"
        Me.CBcolumnright5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcolumnright5.Size = New System.Drawing.Size(296, 21)
        Me.CBcolumnright5.TabIndex = 10
        Me.CBcolumnright5.Tag = "cbcolumntype10"
        Me.CBcolumnright5.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBcolumnright5, "Choose a field.  If grayed out, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the column is reserved.")
        '
        'CBcolumnright4
        '
        Me.CBcolumnright4.BackColor = System.Drawing.SystemColors.Window
        Me.CBcolumnright4.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcolumnright4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBcolumnright4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBcolumnright4.Location = New System.Drawing.Point(11, 93)
        Me.CBcolumnright4.Name = "CBcolumnright4"
        Me.CBcolumnright4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcolumnright4.Size = New System.Drawing.Size(296, 21)
        Me.CBcolumnright4.TabIndex = 9
        Me.CBcolumnright4.Tag = "columntype9"
        Me.CBcolumnright4.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBcolumnright4, "Choose a field.  If grayed out, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the column is reserved.")
        '
        'CBcolumnright3
        '
        Me.CBcolumnright3.BackColor = System.Drawing.SystemColors.Window
        Me.CBcolumnright3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcolumnright3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBcolumnright3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBcolumnright3.Location = New System.Drawing.Point(11, 70)
        Me.CBcolumnright3.Name = "CBcolumnright3"
        Me.CBcolumnright3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcolumnright3.Size = New System.Drawing.Size(296, 21)
        Me.CBcolumnright3.TabIndex = 8
        Me.CBcolumnright3.Tag = "columntype8"
        Me.CBcolumnright3.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBcolumnright3, "Choose a field.  If grayed out, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the column is reserved.")
        '
        'CBcolumnright2
        '
        Me.CBcolumnright2.BackColor = System.Drawing.SystemColors.Window
        Me.CBcolumnright2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcolumnright2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBcolumnright2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBcolumnright2.Location = New System.Drawing.Point(11, 47)
        Me.CBcolumnright2.Name = "CBcolumnright2"
        Me.CBcolumnright2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcolumnright2.Size = New System.Drawing.Size(296, 21)
        Me.CBcolumnright2.TabIndex = 7
        Me.CBcolumnright2.Tag = "columntype7"
        Me.CBcolumnright2.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBcolumnright2, "Choose a field.  If grayed out, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the column is reserved.")
        '
        'CBcolumnleft5
        '
        Me.CBcolumnleft5.BackColor = System.Drawing.SystemColors.Window
        Me.CBcolumnleft5.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcolumnleft5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBcolumnleft5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBcolumnleft5.Location = New System.Drawing.Point(15, 116)
        Me.CBcolumnleft5.Name = "CBcolumnleft5"
        Me.CBcolumnleft5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcolumnleft5.Size = New System.Drawing.Size(296, 21)
        Me.CBcolumnleft5.TabIndex = 5
        Me.CBcolumnleft5.Tag = "columntype5"
        Me.CBcolumnleft5.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBcolumnleft5, "Choose a field.  If grayed out, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the column is reserved.")
        '
        'CBcolumnleft4
        '
        Me.CBcolumnleft4.BackColor = System.Drawing.SystemColors.Window
        Me.CBcolumnleft4.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcolumnleft4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBcolumnleft4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBcolumnleft4.Location = New System.Drawing.Point(15, 93)
        Me.CBcolumnleft4.Name = "CBcolumnleft4"
        Me.CBcolumnleft4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcolumnleft4.Size = New System.Drawing.Size(296, 21)
        Me.CBcolumnleft4.TabIndex = 4
        Me.CBcolumnleft4.Tag = "columntype4"
        Me.CBcolumnleft4.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBcolumnleft4, "Choose a field.  If grayed out, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the column is reserved.")
        '
        'CBcolumnleft3
        '
        Me.CBcolumnleft3.BackColor = System.Drawing.SystemColors.Window
        Me.CBcolumnleft3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcolumnleft3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBcolumnleft3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBcolumnleft3.Location = New System.Drawing.Point(15, 70)
        Me.CBcolumnleft3.Name = "CBcolumnleft3"
        Me.CBcolumnleft3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcolumnleft3.Size = New System.Drawing.Size(296, 21)
        Me.CBcolumnleft3.TabIndex = 3
        Me.CBcolumnleft3.Tag = "columntype3"
        Me.CBcolumnleft3.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBcolumnleft3, "Choose a field.  If grayed out, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the column is reserved.")
        '
        'CBcolumnleft2
        '
        Me.CBcolumnleft2.BackColor = System.Drawing.SystemColors.Window
        Me.CBcolumnleft2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcolumnleft2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBcolumnleft2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBcolumnleft2.Location = New System.Drawing.Point(15, 47)
        Me.CBcolumnleft2.Name = "CBcolumnleft2"
        Me.CBcolumnleft2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcolumnleft2.Size = New System.Drawing.Size(296, 21)
        Me.CBcolumnleft2.TabIndex = 2
        Me.CBcolumnleft2.Tag = "columntype2"
        Me.CBcolumnleft2.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBcolumnleft2, "Choose a field.  If grayed out, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the column is reserved.")
        '
        'CBcolumnleft1
        '
        Me.CBcolumnleft1.BackColor = System.Drawing.SystemColors.Window
        Me.CBcolumnleft1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcolumnleft1.Enabled = False
        Me.CBcolumnleft1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBcolumnleft1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBcolumnleft1.Location = New System.Drawing.Point(15, 25)
        Me.CBcolumnleft1.Name = "CBcolumnleft1"
        Me.CBcolumnleft1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcolumnleft1.Size = New System.Drawing.Size(296, 21)
        Me.CBcolumnleft1.TabIndex = 1
        Me.CBcolumnleft1.Tag = "columntype1"
        Me.CBcolumnleft1.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBcolumnleft1, "Choose a field.  If grayed out, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the column is reserved.")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label3.Location = New System.Drawing.Point(183, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(363, 23)
        Me.Label3.TabIndex = 162
        Me.Label3.Text = "Project to Milestones Wizard - Set up columns"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZFINISHBUTTON.ForeColor = System.Drawing.Color.Black
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(420, 670)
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
        Me.WIZCANCELBUTTON.ForeColor = System.Drawing.Color.Black
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(218, 670)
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
        Me.WIZBACKBUTTON.ForeColor = System.Drawing.Color.Black
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(16, 670)
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZBACKBUTTON.TabIndex = 262
        Me.WIZBACKBUTTON.Text = "<< back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'WIZNEXTBUTTON
        '
        Me.WIZNEXTBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZNEXTBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZNEXTBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZNEXTBUTTON.ForeColor = System.Drawing.Color.Black
        Me.WIZNEXTBUTTON.Location = New System.Drawing.Point(622, 670)
        Me.WIZNEXTBUTTON.Name = "WIZNEXTBUTTON"
        Me.WIZNEXTBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZNEXTBUTTON.TabIndex = 261
        Me.WIZNEXTBUTTON.Text = "next >>"
        Me.WIZNEXTBUTTON.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CBcolumnleft5)
        Me.GroupBox1.Controls.Add(Me.CBcolumnleft4)
        Me.GroupBox1.Controls.Add(Me.CBcolumnleft3)
        Me.GroupBox1.Controls.Add(Me.CBcolumnleft2)
        Me.GroupBox1.Controls.Add(Me.CBcolumnleft1)
        Me.GroupBox1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.GroupBox1.Location = New System.Drawing.Point(22, 500)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(322, 161)
        Me.GroupBox1.TabIndex = 268
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Left side"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CBcolumnright1)
        Me.GroupBox2.Controls.Add(Me.CBcolumnright5)
        Me.GroupBox2.Controls.Add(Me.CBcolumnright4)
        Me.GroupBox2.Controls.Add(Me.CBcolumnright3)
        Me.GroupBox2.Controls.Add(Me.CBcolumnright2)
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.GroupBox2.Location = New System.Drawing.Point(389, 503)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(322, 161)
        Me.GroupBox2.TabIndex = 269
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Right side"
        '
        'FormWizardChooseColumns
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
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Picture1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormWizardChooseColumns"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZBACKBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZNEXTBUTTON As System.Windows.Forms.Button
    Public WithEvents CBcolumnright1 As System.Windows.Forms.ComboBox
    Public WithEvents CBcolumnright5 As System.Windows.Forms.ComboBox
    Public WithEvents CBcolumnright4 As System.Windows.Forms.ComboBox
    Public WithEvents CBcolumnright3 As System.Windows.Forms.ComboBox
    Public WithEvents CBcolumnright2 As System.Windows.Forms.ComboBox
    Public WithEvents CBcolumnleft5 As System.Windows.Forms.ComboBox
    Public WithEvents CBcolumnleft4 As System.Windows.Forms.ComboBox
    Public WithEvents CBcolumnleft3 As System.Windows.Forms.ComboBox
    Public WithEvents CBcolumnleft2 As System.Windows.Forms.ComboBox
    Public WithEvents CBcolumnleft1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
#End Region
End Class
