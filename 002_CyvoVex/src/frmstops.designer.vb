<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmstops
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents picture6 As System.Windows.Forms.PictureBox
	Public WithEvents Picture1 As System.Windows.Forms.PictureBox
	Public WithEvents cbstoplightA As System.Windows.Forms.ComboBox
	Public WithEvents cbstoplightB As System.Windows.Forms.ComboBox
	Public WithEvents rbSingleNumber As System.Windows.Forms.RadioButton
	Public WithEvents rbCompareTwoNumberColumns As System.Windows.Forms.RadioButton
	Public WithEvents rbCompareTwoDateColumns As System.Windows.Forms.RadioButton
	Public WithEvents tbColumnHeading As System.Windows.Forms.TextBox
	Public WithEvents Stoplight As System.Windows.Forms.CheckBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Picture5 As System.Windows.Forms.Panel
	Public WithEvents btnMainMenu As System.Windows.Forms.Button
	Public WithEvents btnCancel As System.Windows.Forms.Button
	Public WithEvents btnBack As System.Windows.Forms.Button
	Public WithEvents btnNext As System.Windows.Forms.Button
	Public WithEvents btnFinish As System.Windows.Forms.Button
	Public WithEvents Picture4 As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmstops))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnFinish = New System.Windows.Forms.Button()
        Me.btnMainMenu = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.cbstoplightA = New System.Windows.Forms.ComboBox()
        Me.cbstoplightB = New System.Windows.Forms.ComboBox()
        Me.rbSingleNumber = New System.Windows.Forms.RadioButton()
        Me.rbCompareTwoNumberColumns = New System.Windows.Forms.RadioButton()
        Me.rbCompareTwoDateColumns = New System.Windows.Forms.RadioButton()
        Me.tbColumnHeading = New System.Windows.Forms.TextBox()
        Me.Stoplight = New System.Windows.Forms.CheckBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.rbBasedonstatus = New System.Windows.Forms.RadioButton()
        Me.picture6 = New System.Windows.Forms.PictureBox()
        Me.Picture5 = New System.Windows.Forms.Panel()
        Me.Statusfieldpicture = New System.Windows.Forms.PictureBox()
        Me.Picture2 = New System.Windows.Forms.PictureBox()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Picture4 = New System.Windows.Forms.Panel()
        CType(Me.picture6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture5.SuspendLayout()
        CType(Me.Statusfieldpicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'btnFinish
        '
        Me.btnFinish.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnFinish.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnFinish.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnFinish.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnFinish.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnFinish.Location = New System.Drawing.Point(543, 10)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnFinish.Size = New System.Drawing.Size(64, 22)
        Me.btnFinish.TabIndex = 16
        Me.btnFinish.Text = "Finish"
        Me.ToolTip1.SetToolTip(Me.btnFinish, "Finish - Make the presentation schedule")
        Me.btnFinish.UseVisualStyleBackColor = False
        '
        'btnMainMenu
        '
        Me.btnMainMenu.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnMainMenu.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnMainMenu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnMainMenu.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnMainMenu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMainMenu.Location = New System.Drawing.Point(351, 10)
        Me.btnMainMenu.Name = "btnMainMenu"
        Me.btnMainMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMainMenu.Size = New System.Drawing.Size(64, 22)
        Me.btnMainMenu.TabIndex = 12
        Me.btnMainMenu.Text = "| <<"
        Me.ToolTip1.SetToolTip(Me.btnMainMenu, "Start Over")
        Me.btnMainMenu.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(287, 10)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(64, 22)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.btnCancel, "Cancel - Do not create presentation schedule.")
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBack.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBack.Location = New System.Drawing.Point(415, 10)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBack.Size = New System.Drawing.Size(64, 22)
        Me.btnBack.TabIndex = 14
        Me.btnBack.Text = "< Back"
        Me.ToolTip1.SetToolTip(Me.btnBack, "Previous screen")
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnNext.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNext.Location = New System.Drawing.Point(479, 10)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnNext.Size = New System.Drawing.Size(64, 22)
        Me.btnNext.TabIndex = 15
        Me.btnNext.Text = "Next >"
        Me.ToolTip1.SetToolTip(Me.btnNext, "Next screen")
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'cbstoplightA
        '
        Me.cbstoplightA.BackColor = System.Drawing.SystemColors.Window
        Me.cbstoplightA.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbstoplightA.Enabled = False
        Me.cbstoplightA.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbstoplightA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbstoplightA.Location = New System.Drawing.Point(461, 58)
        Me.cbstoplightA.Name = "cbstoplightA"
        Me.cbstoplightA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbstoplightA.Size = New System.Drawing.Size(172, 23)
        Me.cbstoplightA.TabIndex = 8
        Me.cbstoplightA.Tag = "stoplight2"
        Me.ToolTip1.SetToolTip(Me.cbstoplightA, "Field A")
        '
        'cbstoplightB
        '
        Me.cbstoplightB.BackColor = System.Drawing.SystemColors.Window
        Me.cbstoplightB.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbstoplightB.Enabled = False
        Me.cbstoplightB.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbstoplightB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbstoplightB.Location = New System.Drawing.Point(461, 88)
        Me.cbstoplightB.Name = "cbstoplightB"
        Me.cbstoplightB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbstoplightB.Size = New System.Drawing.Size(172, 23)
        Me.cbstoplightB.TabIndex = 7
        Me.cbstoplightB.Tag = "stoplight3"
        Me.ToolTip1.SetToolTip(Me.cbstoplightB, "Field B")
        '
        'rbSingleNumber
        '
        Me.rbSingleNumber.BackColor = System.Drawing.Color.Transparent
        Me.rbSingleNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbSingleNumber.Enabled = False
        Me.rbSingleNumber.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rbSingleNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbSingleNumber.Location = New System.Drawing.Point(26, 29)
        Me.rbSingleNumber.Name = "rbSingleNumber"
        Me.rbSingleNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbSingleNumber.Size = New System.Drawing.Size(192, 22)
        Me.rbSingleNumber.TabIndex = 6
        Me.rbSingleNumber.TabStop = True
        Me.rbSingleNumber.Tag = "stoplighttype"
        Me.rbSingleNumber.Text = "One number column"
        Me.ToolTip1.SetToolTip(Me.rbSingleNumber, "The stoplight column " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "will only consider one field.")
        Me.rbSingleNumber.UseVisualStyleBackColor = False
        '
        'rbCompareTwoNumberColumns
        '
        Me.rbCompareTwoNumberColumns.BackColor = System.Drawing.Color.Transparent
        Me.rbCompareTwoNumberColumns.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbCompareTwoNumberColumns.Enabled = False
        Me.rbCompareTwoNumberColumns.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rbCompareTwoNumberColumns.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbCompareTwoNumberColumns.Location = New System.Drawing.Point(26, 52)
        Me.rbCompareTwoNumberColumns.Name = "rbCompareTwoNumberColumns"
        Me.rbCompareTwoNumberColumns.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbCompareTwoNumberColumns.Size = New System.Drawing.Size(192, 22)
        Me.rbCompareTwoNumberColumns.TabIndex = 5
        Me.rbCompareTwoNumberColumns.TabStop = True
        Me.rbCompareTwoNumberColumns.Tag = "stoplighttype"
        Me.rbCompareTwoNumberColumns.Text = "Two number columns"
        Me.ToolTip1.SetToolTip(Me.rbCompareTwoNumberColumns, "The stoplight column will consider " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "two Microsoft Project number fi" & _
        "elds.")
        Me.rbCompareTwoNumberColumns.UseVisualStyleBackColor = False
        '
        'rbCompareTwoDateColumns
        '
        Me.rbCompareTwoDateColumns.BackColor = System.Drawing.Color.Transparent
        Me.rbCompareTwoDateColumns.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbCompareTwoDateColumns.Enabled = False
        Me.rbCompareTwoDateColumns.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rbCompareTwoDateColumns.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbCompareTwoDateColumns.Location = New System.Drawing.Point(26, 75)
        Me.rbCompareTwoDateColumns.Name = "rbCompareTwoDateColumns"
        Me.rbCompareTwoDateColumns.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbCompareTwoDateColumns.Size = New System.Drawing.Size(192, 22)
        Me.rbCompareTwoDateColumns.TabIndex = 4
        Me.rbCompareTwoDateColumns.TabStop = True
        Me.rbCompareTwoDateColumns.Tag = "stoplighttype"
        Me.rbCompareTwoDateColumns.Text = "Two date columns"
        Me.ToolTip1.SetToolTip(Me.rbCompareTwoDateColumns, "The stoplight column will consider " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "two Microsoft Proj" & _
        "ect date columns")
        Me.rbCompareTwoDateColumns.UseVisualStyleBackColor = False
        '
        'tbColumnHeading
        '
        Me.tbColumnHeading.AcceptsReturn = True
        Me.tbColumnHeading.BackColor = System.Drawing.SystemColors.Window
        Me.tbColumnHeading.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbColumnHeading.Enabled = False
        Me.tbColumnHeading.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tbColumnHeading.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbColumnHeading.Location = New System.Drawing.Point(409, 28)
        Me.tbColumnHeading.MaxLength = 0
        Me.tbColumnHeading.Name = "tbColumnHeading"
        Me.tbColumnHeading.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbColumnHeading.Size = New System.Drawing.Size(224, 23)
        Me.tbColumnHeading.TabIndex = 2
        Me.tbColumnHeading.Tag = "ganttstoplighttitle"
        Me.ToolTip1.SetToolTip(Me.tbColumnHeading, "The title, or heading for the stoplight column")
        '
        'Stoplight
        '
        Me.Stoplight.BackColor = System.Drawing.Color.Transparent
        Me.Stoplight.Cursor = System.Windows.Forms.Cursors.Default
        Me.Stoplight.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Stoplight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Stoplight.Location = New System.Drawing.Point(11, 7)
        Me.Stoplight.Name = "Stoplight"
        Me.Stoplight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Stoplight.Size = New System.Drawing.Size(156, 19)
        Me.Stoplight.TabIndex = 1
        Me.Stoplight.Tag = "chkAddStoplightColumn"
        Me.Stoplight.Text = "Add Stoplight Column"
        Me.ToolTip1.SetToolTip(Me.Stoplight, "Choose to add a stoplight column " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to the presentation schedule.")
        Me.Stoplight.UseVisualStyleBackColor = False
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnHelp.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnHelp.Location = New System.Drawing.Point(39, 10)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnHelp.Size = New System.Drawing.Size(64, 22)
        Me.btnHelp.TabIndex = 17
        Me.btnHelp.Text = "Help"
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Get help for this wizard panel.")
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'rbBasedonstatus
        '
        Me.rbBasedonstatus.BackColor = System.Drawing.Color.Transparent
        Me.rbBasedonstatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbBasedonstatus.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rbBasedonstatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbBasedonstatus.Location = New System.Drawing.Point(26, 98)
        Me.rbBasedonstatus.Name = "rbBasedonstatus"
        Me.rbBasedonstatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbBasedonstatus.Size = New System.Drawing.Size(192, 22)
        Me.rbBasedonstatus.TabIndex = 21
        Me.rbBasedonstatus.TabStop = True
        Me.rbBasedonstatus.Tag = "stoplighttype"
        Me.rbBasedonstatus.Text = "Project status field"
        Me.ToolTip1.SetToolTip(Me.rbBasedonstatus, "The stoplight column will consider " & Global.Microsoft.VisualBasic.ChrW(13) & "the Microsoft Project status field.")
        Me.rbBasedonstatus.UseVisualStyleBackColor = False
        '
        'picture6
        '
        Me.picture6.BackColor = System.Drawing.Color.White
        Me.picture6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picture6.Cursor = System.Windows.Forms.Cursors.Default
        Me.picture6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picture6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picture6.Location = New System.Drawing.Point(40, 158)
        Me.picture6.Name = "picture6"
        Me.picture6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picture6.Size = New System.Drawing.Size(570, 417)
        Me.picture6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picture6.TabIndex = 11
        Me.picture6.TabStop = False
        '
        'Picture5
        '
        Me.Picture5.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Picture5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture5.Controls.Add(Me.Statusfieldpicture)
        Me.Picture5.Controls.Add(Me.rbBasedonstatus)
        Me.Picture5.Controls.Add(Me.Picture2)
        Me.Picture5.Controls.Add(Me.Picture1)
        Me.Picture5.Controls.Add(Me.cbstoplightA)
        Me.Picture5.Controls.Add(Me.cbstoplightB)
        Me.Picture5.Controls.Add(Me.rbSingleNumber)
        Me.Picture5.Controls.Add(Me.rbCompareTwoNumberColumns)
        Me.Picture5.Controls.Add(Me.rbCompareTwoDateColumns)
        Me.Picture5.Controls.Add(Me.tbColumnHeading)
        Me.Picture5.Controls.Add(Me.Stoplight)
        Me.Picture5.Controls.Add(Me.Label1)
        Me.Picture5.Controls.Add(Me.Label6)
        Me.Picture5.Controls.Add(Me.Label2)
        Me.Picture5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture5.Location = New System.Drawing.Point(0, 0)
        Me.Picture5.Name = "Picture5"
        Me.Picture5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture5.Size = New System.Drawing.Size(653, 152)
        Me.Picture5.TabIndex = 0
        Me.Picture5.TabStop = True
        '
        'Statusfieldpicture
        '
        Me.Statusfieldpicture.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Statusfieldpicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Statusfieldpicture.Cursor = System.Windows.Forms.Cursors.Default
        Me.Statusfieldpicture.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Statusfieldpicture.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Statusfieldpicture.Image = CType(resources.GetObject("Statusfieldpicture.Image"), System.Drawing.Image)
        Me.Statusfieldpicture.Location = New System.Drawing.Point(248, 14)
        Me.Statusfieldpicture.Name = "Statusfieldpicture"
        Me.Statusfieldpicture.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Statusfieldpicture.Size = New System.Drawing.Size(121, 112)
        Me.Statusfieldpicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Statusfieldpicture.TabIndex = 23
        Me.Statusfieldpicture.TabStop = False
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Picture2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture2.Image = CType(resources.GetObject("Picture2.Image"), System.Drawing.Image)
        Me.Picture2.Location = New System.Drawing.Point(248, 14)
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
        Me.Picture1.Location = New System.Drawing.Point(248, 14)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(121, 112)
        Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture1.TabIndex = 19
        Me.Picture1.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(376, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(71, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Field B"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(376, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(71, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Field A"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(406, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(139, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Column Title:"
        '
        'Picture4
        '
        Me.Picture4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Picture4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture4.Controls.Add(Me.btnHelp)
        Me.Picture4.Controls.Add(Me.btnFinish)
        Me.Picture4.Controls.Add(Me.btnNext)
        Me.Picture4.Controls.Add(Me.btnBack)
        Me.Picture4.Controls.Add(Me.btnMainMenu)
        Me.Picture4.Controls.Add(Me.btnCancel)
        Me.Picture4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture4.Location = New System.Drawing.Point(0, 581)
        Me.Picture4.Name = "Picture4"
        Me.Picture4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture4.Size = New System.Drawing.Size(653, 42)
        Me.Picture4.TabIndex = 17
        Me.Picture4.TabStop = True
        '
        'frmstops
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(651, 622)
        Me.Controls.Add(Me.picture6)
        Me.Controls.Add(Me.Picture5)
        Me.Controls.Add(Me.Picture4)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MaximizeBox = False
        Me.Name = "frmstops"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Project to Milestones Wizard - Stoplight column"
        Me.ToolTip1.SetToolTip(Me, "Cancel - Do not create presentation schedule.")
        Me.TopMost = True
        CType(Me.picture6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture5.ResumeLayout(False)
        Me.Picture5.PerformLayout()
        CType(Me.Statusfieldpicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Public WithEvents btnHelp As System.Windows.Forms.Button
	Public WithEvents Statusfieldpicture As System.Windows.Forms.PictureBox
	Public WithEvents rbBasedonstatus As System.Windows.Forms.RadioButton
    Public WithEvents Picture2 As System.Windows.Forms.PictureBox
#End Region
End Class
