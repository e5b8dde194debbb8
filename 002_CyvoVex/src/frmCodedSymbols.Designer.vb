<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCodedSymbols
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
	Public WithEvents chkcodedsymbolsShowBar As System.Windows.Forms.CheckBox
	Public WithEvents tbcodedsymbolscolumnheading As System.Windows.Forms.TextBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Picture5 As System.Windows.Forms.Panel
	Public WithEvents cbSymbolSize As System.Windows.Forms.ComboBox
	Public WithEvents cbSymbolDatePlacement As System.Windows.Forms.ComboBox
	Public WithEvents cbSymbolTextPlacement As System.Windows.Forms.ComboBox
	Public WithEvents cbSymbolColor As System.Windows.Forms.ComboBox
	Public WithEvents cbToolboxSymbolType As System.Windows.Forms.ComboBox
	Public WithEvents cbMilestoneLevel As System.Windows.Forms.ComboBox
    Public WithEvents btnMainMenu As System.Windows.Forms.Button
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents btnBack As System.Windows.Forms.Button
    Public WithEvents btnNext As System.Windows.Forms.Button
    Public WithEvents btnFinish As System.Windows.Forms.Button
    Public WithEvents Picture4 As System.Windows.Forms.Panel
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Public WithEvents btnHelp As System.Windows.Forms.Button
    Public WithEvents picture1 As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCodedSymbols))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnMainMenu = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnFinish = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.chkcodedsymbolsShowBar = New System.Windows.Forms.CheckBox()
        Me.tbcodedsymbolscolumnheading = New System.Windows.Forms.TextBox()
        Me.cbSymbolSize = New System.Windows.Forms.ComboBox()
        Me.cbSymbolDatePlacement = New System.Windows.Forms.ComboBox()
        Me.cbSymbolTextPlacement = New System.Windows.Forms.ComboBox()
        Me.cbSymbolColor = New System.Windows.Forms.ComboBox()
        Me.cbToolboxSymbolType = New System.Windows.Forms.ComboBox()
        Me.cbMilestoneLevel = New System.Windows.Forms.ComboBox()
        Me.Picture5 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Picture4 = New System.Windows.Forms.Panel()
        Me.picture1 = New System.Windows.Forms.PictureBox()
        Me.Picture5.SuspendLayout()
        Me.Picture4.SuspendLayout()
        CType(Me.picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'btnMainMenu
        '
        Me.btnMainMenu.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnMainMenu.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnMainMenu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnMainMenu.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnMainMenu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMainMenu.Location = New System.Drawing.Point(351, 14)
        Me.btnMainMenu.Name = "btnMainMenu"
        Me.btnMainMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMainMenu.Size = New System.Drawing.Size(64, 22)
        Me.btnMainMenu.TabIndex = 13
        Me.btnMainMenu.Text = "| <<"
        Me.ToolTip1.SetToolTip(Me.btnMainMenu, "Start over")
        Me.btnMainMenu.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(287, 14)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(64, 22)
        Me.btnCancel.TabIndex = 14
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
        Me.btnBack.Location = New System.Drawing.Point(415, 14)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBack.Size = New System.Drawing.Size(64, 22)
        Me.btnBack.TabIndex = 15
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
        Me.btnNext.Location = New System.Drawing.Point(479, 14)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnNext.Size = New System.Drawing.Size(64, 22)
        Me.btnNext.TabIndex = 16
        Me.btnNext.Text = "Next >"
        Me.ToolTip1.SetToolTip(Me.btnNext, "Next screen")
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnFinish
        '
        Me.btnFinish.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnFinish.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnFinish.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnFinish.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnFinish.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnFinish.Location = New System.Drawing.Point(543, 14)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnFinish.Size = New System.Drawing.Size(64, 22)
        Me.btnFinish.TabIndex = 17
        Me.btnFinish.Text = "Finish"
        Me.ToolTip1.SetToolTip(Me.btnFinish, "Finish - Make the presentation schedule")
        Me.btnFinish.UseVisualStyleBackColor = False
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnHelp.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnHelp.Location = New System.Drawing.Point(57, 14)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnHelp.Size = New System.Drawing.Size(64, 22)
        Me.btnHelp.TabIndex = 18
        Me.btnHelp.Text = "Help"
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Get help for this wizard panel.")
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'chkcodedsymbolsShowBar
        '
        Me.chkcodedsymbolsShowBar.BackColor = System.Drawing.Color.Transparent
        Me.chkcodedsymbolsShowBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkcodedsymbolsShowBar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkcodedsymbolsShowBar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcodedsymbolsShowBar.Location = New System.Drawing.Point(14, 53)
        Me.chkcodedsymbolsShowBar.Name = "chkcodedsymbolsShowBar"
        Me.chkcodedsymbolsShowBar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkcodedsymbolsShowBar.Size = New System.Drawing.Size(136, 22)
        Me.chkcodedsymbolsShowBar.TabIndex = 23
        Me.chkcodedsymbolsShowBar.Text = "Show Bar"
        Me.ToolTip1.SetToolTip(Me.chkcodedsymbolsShowBar, "Show a bar which spans the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "date range of symbols added.")
        Me.chkcodedsymbolsShowBar.UseVisualStyleBackColor = False
        '
        'tbcodedsymbolscolumnheading
        '
        Me.tbcodedsymbolscolumnheading.AcceptsReturn = True
        Me.tbcodedsymbolscolumnheading.BackColor = System.Drawing.SystemColors.HighlightText
        Me.tbcodedsymbolscolumnheading.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbcodedsymbolscolumnheading.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tbcodedsymbolscolumnheading.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbcodedsymbolscolumnheading.Location = New System.Drawing.Point(14, 24)
        Me.tbcodedsymbolscolumnheading.MaxLength = 0
        Me.tbcodedsymbolscolumnheading.Name = "tbcodedsymbolscolumnheading"
        Me.tbcodedsymbolscolumnheading.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbcodedsymbolscolumnheading.Size = New System.Drawing.Size(228, 23)
        Me.tbcodedsymbolscolumnheading.TabIndex = 21
        Me.tbcodedsymbolscolumnheading.Text = " "
        Me.ToolTip1.SetToolTip(Me.tbcodedsymbolscolumnheading, "Column Heading")
        '
        'cbSymbolSize
        '
        Me.cbSymbolSize.BackColor = System.Drawing.SystemColors.HighlightText
        Me.cbSymbolSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbSymbolSize.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbSymbolSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbSymbolSize.Location = New System.Drawing.Point(470, 73)
        Me.cbSymbolSize.Name = "cbSymbolSize"
        Me.cbSymbolSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbSymbolSize.Size = New System.Drawing.Size(157, 23)
        Me.cbSymbolSize.TabIndex = 3
        Me.cbSymbolSize.Tag = "CodedSummaryDropDown5"
        Me.cbSymbolSize.Text = "Number 4"
        Me.ToolTip1.SetToolTip(Me.cbSymbolSize, "Microsoft Project field to be used " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to control symbol size.")
        '
        'cbSymbolDatePlacement
        '
        Me.cbSymbolDatePlacement.BackColor = System.Drawing.SystemColors.HighlightText
        Me.cbSymbolDatePlacement.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbSymbolDatePlacement.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbSymbolDatePlacement.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbSymbolDatePlacement.Location = New System.Drawing.Point(470, 96)
        Me.cbSymbolDatePlacement.Name = "cbSymbolDatePlacement"
        Me.cbSymbolDatePlacement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbSymbolDatePlacement.Size = New System.Drawing.Size(157, 23)
        Me.cbSymbolDatePlacement.TabIndex = 4
        Me.cbSymbolDatePlacement.Tag = "CodedSummaryDropDown6"
        Me.cbSymbolDatePlacement.Text = "Number 5"
        Me.ToolTip1.SetToolTip(Me.cbSymbolDatePlacement, "Microsoft Project field to be used to " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "control symbol date placement")
        '
        'cbSymbolTextPlacement
        '
        Me.cbSymbolTextPlacement.BackColor = System.Drawing.SystemColors.HighlightText
        Me.cbSymbolTextPlacement.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbSymbolTextPlacement.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbSymbolTextPlacement.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbSymbolTextPlacement.Location = New System.Drawing.Point(470, 119)
        Me.cbSymbolTextPlacement.Name = "cbSymbolTextPlacement"
        Me.cbSymbolTextPlacement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbSymbolTextPlacement.Size = New System.Drawing.Size(157, 23)
        Me.cbSymbolTextPlacement.TabIndex = 5
        Me.cbSymbolTextPlacement.Tag = "CodedSummaryDropDown7"
        Me.cbSymbolTextPlacement.Text = "Number 6"
        Me.ToolTip1.SetToolTip(Me.cbSymbolTextPlacement, "Microsoft Project field to be used to " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "control symbol text placement")
        '
        'cbSymbolColor
        '
        Me.cbSymbolColor.BackColor = System.Drawing.SystemColors.HighlightText
        Me.cbSymbolColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbSymbolColor.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbSymbolColor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbSymbolColor.Location = New System.Drawing.Point(470, 50)
        Me.cbSymbolColor.Name = "cbSymbolColor"
        Me.cbSymbolColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbSymbolColor.Size = New System.Drawing.Size(157, 23)
        Me.cbSymbolColor.TabIndex = 2
        Me.cbSymbolColor.Tag = "CodedSummaryDropDown4"
        Me.cbSymbolColor.Text = "Number 3"
        Me.ToolTip1.SetToolTip(Me.cbSymbolColor, "Microsoft Project field to be " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "used to control symbol color")
        '
        'cbToolboxSymbolType
        '
        Me.cbToolboxSymbolType.BackColor = System.Drawing.SystemColors.HighlightText
        Me.cbToolboxSymbolType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbToolboxSymbolType.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbToolboxSymbolType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbToolboxSymbolType.Location = New System.Drawing.Point(470, 27)
        Me.cbToolboxSymbolType.Name = "cbToolboxSymbolType"
        Me.cbToolboxSymbolType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbToolboxSymbolType.Size = New System.Drawing.Size(157, 23)
        Me.cbToolboxSymbolType.TabIndex = 1
        Me.cbToolboxSymbolType.Tag = "CodedSummaryDropDown3"
        Me.cbToolboxSymbolType.Text = "Number 2"
        Me.ToolTip1.SetToolTip(Me.cbToolboxSymbolType, "Microsoft Project field to be " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "used to control symbol type")
        '
        'cbMilestoneLevel
        '
        Me.cbMilestoneLevel.BackColor = System.Drawing.SystemColors.HighlightText
        Me.cbMilestoneLevel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbMilestoneLevel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbMilestoneLevel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbMilestoneLevel.Location = New System.Drawing.Point(470, 4)
        Me.cbMilestoneLevel.Name = "cbMilestoneLevel"
        Me.cbMilestoneLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbMilestoneLevel.Size = New System.Drawing.Size(157, 23)
        Me.cbMilestoneLevel.TabIndex = 0
        Me.cbMilestoneLevel.Tag = "CodedSummaryDropDown2"
        Me.cbMilestoneLevel.Text = "Number 1"
        Me.ToolTip1.SetToolTip(Me.cbMilestoneLevel, "Microsoft Project field to be " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "used to control symbol " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "vertical level.")
        '
        'Picture5
        '
        Me.Picture5.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Picture5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture5.Controls.Add(Me.cbMilestoneLevel)
        Me.Picture5.Controls.Add(Me.chkcodedsymbolsShowBar)
        Me.Picture5.Controls.Add(Me.Label1)
        Me.Picture5.Controls.Add(Me.tbcodedsymbolscolumnheading)
        Me.Picture5.Controls.Add(Me.cbSymbolSize)
        Me.Picture5.Controls.Add(Me.Label7)
        Me.Picture5.Controls.Add(Me.Label2)
        Me.Picture5.Controls.Add(Me.cbSymbolTextPlacement)
        Me.Picture5.Controls.Add(Me.cbSymbolDatePlacement)
        Me.Picture5.Controls.Add(Me.Label6)
        Me.Picture5.Controls.Add(Me.Label3)
        Me.Picture5.Controls.Add(Me.Label5)
        Me.Picture5.Controls.Add(Me.cbSymbolColor)
        Me.Picture5.Controls.Add(Me.cbToolboxSymbolType)
        Me.Picture5.Controls.Add(Me.Label4)
        Me.Picture5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture5.Location = New System.Drawing.Point(-1, 0)
        Me.Picture5.Name = "Picture5"
        Me.Picture5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture5.Size = New System.Drawing.Size(656, 152)
        Me.Picture5.TabIndex = 12
        Me.Picture5.TabStop = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(287, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(177, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Milestone Level ( -5 to +5)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(11, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(152, 18)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Column Heading"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(280, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(184, 14)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Toolbox Symbol Type (1-64)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(244, 119)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(220, 14)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Symbol Text Placement (1 - 13)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(318, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(146, 14)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Symbol Color (1-18)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(260, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(204, 14)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Symbol Date Placement (1 - 13)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(303, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(161, 14)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Symbol Size (0.25 - 5.0)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Picture4
        '
        Me.Picture4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Picture4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture4.Controls.Add(Me.btnHelp)
        Me.Picture4.Controls.Add(Me.btnFinish)
        Me.Picture4.Controls.Add(Me.btnNext)
        Me.Picture4.Controls.Add(Me.btnBack)
        Me.Picture4.Controls.Add(Me.btnCancel)
        Me.Picture4.Controls.Add(Me.btnMainMenu)
        Me.Picture4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture4.Location = New System.Drawing.Point(0, 581)
        Me.Picture4.Name = "Picture4"
        Me.Picture4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture4.Size = New System.Drawing.Size(653, 42)
        Me.Picture4.TabIndex = 18
        Me.Picture4.TabStop = True
        '
        'picture1
        '
        Me.picture1.BackColor = System.Drawing.Color.White
        Me.picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.picture1.ErrorImage = Nothing
        Me.picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picture1.Location = New System.Drawing.Point(40, 158)
        Me.picture1.Name = "picture1"
        Me.picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picture1.Size = New System.Drawing.Size(570, 417)
        Me.picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picture1.TabIndex = 19
        Me.picture1.TabStop = False
        '
        'frmCodedSymbols
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(651, 622)
        Me.Controls.Add(Me.picture1)
        Me.Controls.Add(Me.Picture5)
        Me.Controls.Add(Me.Picture4)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MaximizeBox = False
        Me.Name = "frmCodedSymbols"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Project to Milestones Wizard - Coded symbols"
        Me.ToolTip1.SetToolTip(Me, "Cancel - Do not create presentation schedule.")
        Me.TopMost = True
        Me.Picture5.ResumeLayout(False)
        Me.Picture5.PerformLayout()
        Me.Picture4.ResumeLayout(False)
        CType(Me.picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
