<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCustom1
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCustom1))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.chkColorCriticalTasksRed = New System.Windows.Forms.CheckBox()
		Me.btnFinish = New System.Windows.Forms.Button()
		Me.btnNext = New System.Windows.Forms.Button()
		Me.btnBack = New System.Windows.Forms.Button()
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.btnMainMenu = New System.Windows.Forms.Button()
		Me.cbfinishsymbolnote = New System.Windows.Forms.ComboBox()
		Me.cbStartSymbolNote = New System.Windows.Forms.ComboBox()
		Me.btnHelp = New System.Windows.Forms.Button()
		Me.rbMilestonesSummaryBars = New System.Windows.Forms.RadioButton()
		Me.rbProjectSummaryBars = New System.Windows.Forms.RadioButton()
		Me.cbFinishSymbolTextLine3 = New System.Windows.Forms.ComboBox()
		Me.cbFinishSymbolTextLine2 = New System.Windows.Forms.ComboBox()
		Me.cbStartSymbolTextLine3 = New System.Windows.Forms.ComboBox()
		Me.cbStartSymbolTextLine2 = New System.Windows.Forms.ComboBox()
		Me.cbStartSymbolTextLine1 = New System.Windows.Forms.ComboBox()
		Me.cbFinishSymbolTextLine1 = New System.Windows.Forms.ComboBox()
		Me.chkResetDateRange = New System.Windows.Forms.CheckBox()
		Me.Picture3 = New System.Windows.Forms.Panel()
		Me.FinishSymbolNoteLabel = New System.Windows.Forms.Label()
		Me.FinishSymbolTextLine3Label = New System.Windows.Forms.Label()
		Me.FinishSymbolTextLine2Label = New System.Windows.Forms.Label()
		Me.FinishSymbolTextLine1Label = New System.Windows.Forms.Label()
		Me.StartSymbolNoteLabel = New System.Windows.Forms.Label()
		Me.StartSymbolTextLine3Label = New System.Windows.Forms.Label()
		Me.StartSymbolTextLine2Label = New System.Windows.Forms.Label()
		Me.StartSymbolTextLine1Label = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.cbcustomtemplate = New System.Windows.Forms.ComboBox()
		Me.picture2 = New System.Windows.Forms.PictureBox()
		Me.Picture4 = New System.Windows.Forms.Panel()
		Me.Picture3.SuspendLayout()
		CType(Me.picture2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture4.SuspendLayout()
		Me.SuspendLayout()
		'
		'ToolTip1
		'
		Me.ToolTip1.IsBalloon = True
		'
		'chkColorCriticalTasksRed
		'
		Me.chkColorCriticalTasksRed.AutoSize = True
		Me.chkColorCriticalTasksRed.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.chkColorCriticalTasksRed.Location = New System.Drawing.Point(479, 126)
		Me.chkColorCriticalTasksRed.Name = "chkColorCriticalTasksRed"
		Me.chkColorCriticalTasksRed.Size = New System.Drawing.Size(149, 19)
		Me.chkColorCriticalTasksRed.TabIndex = 30
		Me.chkColorCriticalTasksRed.Text = "Color Critical Tasks Red"
		Me.ToolTip1.SetToolTip(Me.chkColorCriticalTasksRed, "Choose to color red those tasks " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "which are marked critical in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Microsoft Project (Critical field" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "is Yes or True)")
		Me.chkColorCriticalTasksRed.UseVisualStyleBackColor = True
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
		Me.btnFinish.TabIndex = 6
		Me.btnFinish.Text = "Finish"
		Me.ToolTip1.SetToolTip(Me.btnFinish, "Finish - Make the presentation schedule")
		Me.btnFinish.UseVisualStyleBackColor = False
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
		Me.btnNext.TabIndex = 5
		Me.btnNext.Text = "Next >"
		Me.ToolTip1.SetToolTip(Me.btnNext, "Next Screen")
		Me.btnNext.UseVisualStyleBackColor = False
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
		Me.btnBack.TabIndex = 4
		Me.btnBack.Text = "< Back"
		Me.ToolTip1.SetToolTip(Me.btnBack, "Previous Screen")
		Me.btnBack.UseVisualStyleBackColor = False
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
		Me.btnCancel.TabIndex = 2
		Me.btnCancel.Text = "Cancel"
		Me.ToolTip1.SetToolTip(Me.btnCancel, "Cancel - Do not create presentation schedule.")
		Me.btnCancel.UseVisualStyleBackColor = False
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
		Me.btnMainMenu.TabIndex = 3
		Me.btnMainMenu.Text = "| <<"
		Me.ToolTip1.SetToolTip(Me.btnMainMenu, "Start Over")
		Me.btnMainMenu.UseVisualStyleBackColor = False
		'
		'cbfinishsymbolnote
		'
		Me.cbfinishsymbolnote.BackColor = System.Drawing.SystemColors.Window
		Me.cbfinishsymbolnote.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbfinishsymbolnote.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.cbfinishsymbolnote.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cbfinishsymbolnote.Location = New System.Drawing.Point(323, 124)
		Me.cbfinishsymbolnote.Name = "cbfinishsymbolnote"
		Me.cbfinishsymbolnote.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbfinishsymbolnote.Size = New System.Drawing.Size(131, 23)
		Me.cbfinishsymbolnote.TabIndex = 40
		Me.cbfinishsymbolnote.Tag = "symboltext2"
		Me.cbfinishsymbolnote.Text = "none"
		Me.ToolTip1.SetToolTip(Me.cbfinishsymbolnote, "Choose the Microsoft Project field " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to be shown as a symbol note for the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "finish symbol.")
		'
		'cbStartSymbolNote
		'
		Me.cbStartSymbolNote.BackColor = System.Drawing.SystemColors.Window
		Me.cbStartSymbolNote.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbStartSymbolNote.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.cbStartSymbolNote.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cbStartSymbolNote.Location = New System.Drawing.Point(97, 124)
		Me.cbStartSymbolNote.Name = "cbStartSymbolNote"
		Me.cbStartSymbolNote.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbStartSymbolNote.Size = New System.Drawing.Size(131, 23)
		Me.cbStartSymbolNote.TabIndex = 39
		Me.cbStartSymbolNote.Tag = "symboltext1"
		Me.cbStartSymbolNote.Text = "none"
		Me.ToolTip1.SetToolTip(Me.cbStartSymbolNote, "Choose the Microsoft Project field " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to be shown as a symbol note for the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "start symbol.")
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
		Me.btnHelp.TabIndex = 7
		Me.btnHelp.Text = "Help"
		Me.ToolTip1.SetToolTip(Me.btnHelp, "Learn about custom templates")
		Me.btnHelp.UseVisualStyleBackColor = False
		'
		'rbMilestonesSummaryBars
		'
		Me.rbMilestonesSummaryBars.AutoSize = True
		Me.rbMilestonesSummaryBars.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.rbMilestonesSummaryBars.Location = New System.Drawing.Point(477, 74)
		Me.rbMilestonesSummaryBars.Name = "rbMilestonesSummaryBars"
		Me.rbMilestonesSummaryBars.Size = New System.Drawing.Size(160, 19)
		Me.rbMilestonesSummaryBars.TabIndex = 45
		Me.rbMilestonesSummaryBars.TabStop = True
		Me.rbMilestonesSummaryBars.Text = "Milestones summary bars"
		Me.ToolTip1.SetToolTip(Me.rbMilestonesSummaryBars, "Milestones will produce an outlined " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "schedule.  Summary bar symbols " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "will be determined by Milestones.  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Summary symbols will not be tagged.")
		Me.rbMilestonesSummaryBars.UseVisualStyleBackColor = True
		'
		'rbProjectSummaryBars
		'
		Me.rbProjectSummaryBars.AutoSize = True
		Me.rbProjectSummaryBars.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.rbProjectSummaryBars.Location = New System.Drawing.Point(477, 50)
		Me.rbProjectSummaryBars.Name = "rbProjectSummaryBars"
		Me.rbProjectSummaryBars.Size = New System.Drawing.Size(140, 19)
		Me.rbProjectSummaryBars.TabIndex = 44
		Me.rbProjectSummaryBars.TabStop = True
		Me.rbProjectSummaryBars.Text = "Project summary bars"
		Me.ToolTip1.SetToolTip(Me.rbProjectSummaryBars, resources.GetString("rbProjectSummaryBars.ToolTip"))
		Me.rbProjectSummaryBars.UseVisualStyleBackColor = True
		'
		'cbFinishSymbolTextLine3
		'
		Me.cbFinishSymbolTextLine3.BackColor = System.Drawing.SystemColors.Window
		Me.cbFinishSymbolTextLine3.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbFinishSymbolTextLine3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.cbFinishSymbolTextLine3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cbFinishSymbolTextLine3.Location = New System.Drawing.Point(323, 100)
		Me.cbFinishSymbolTextLine3.Name = "cbFinishSymbolTextLine3"
		Me.cbFinishSymbolTextLine3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbFinishSymbolTextLine3.Size = New System.Drawing.Size(131, 23)
		Me.cbFinishSymbolTextLine3.TabIndex = 131
		Me.cbFinishSymbolTextLine3.Text = "none"
		Me.ToolTip1.SetToolTip(Me.cbFinishSymbolTextLine3, "Field to refresh every finish symbol on schedule  (line 3)")
		'
		'cbFinishSymbolTextLine2
		'
		Me.cbFinishSymbolTextLine2.BackColor = System.Drawing.SystemColors.Window
		Me.cbFinishSymbolTextLine2.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbFinishSymbolTextLine2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.cbFinishSymbolTextLine2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cbFinishSymbolTextLine2.Location = New System.Drawing.Point(323, 76)
		Me.cbFinishSymbolTextLine2.Name = "cbFinishSymbolTextLine2"
		Me.cbFinishSymbolTextLine2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbFinishSymbolTextLine2.Size = New System.Drawing.Size(131, 23)
		Me.cbFinishSymbolTextLine2.TabIndex = 130
		Me.cbFinishSymbolTextLine2.Text = "none"
		Me.ToolTip1.SetToolTip(Me.cbFinishSymbolTextLine2, "Field to refresh every finish symbol on schedule  (line 2)")
		'
		'cbStartSymbolTextLine3
		'
		Me.cbStartSymbolTextLine3.BackColor = System.Drawing.SystemColors.Window
		Me.cbStartSymbolTextLine3.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbStartSymbolTextLine3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.cbStartSymbolTextLine3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cbStartSymbolTextLine3.Location = New System.Drawing.Point(97, 100)
		Me.cbStartSymbolTextLine3.Name = "cbStartSymbolTextLine3"
		Me.cbStartSymbolTextLine3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbStartSymbolTextLine3.Size = New System.Drawing.Size(131, 23)
		Me.cbStartSymbolTextLine3.TabIndex = 129
		Me.cbStartSymbolTextLine3.Text = "none"
		Me.ToolTip1.SetToolTip(Me.cbStartSymbolTextLine3, "Field to refresh every start symbol on schedule (line 3)")
		'
		'cbStartSymbolTextLine2
		'
		Me.cbStartSymbolTextLine2.BackColor = System.Drawing.SystemColors.Window
		Me.cbStartSymbolTextLine2.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbStartSymbolTextLine2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.cbStartSymbolTextLine2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cbStartSymbolTextLine2.Location = New System.Drawing.Point(97, 76)
		Me.cbStartSymbolTextLine2.Name = "cbStartSymbolTextLine2"
		Me.cbStartSymbolTextLine2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbStartSymbolTextLine2.Size = New System.Drawing.Size(131, 23)
		Me.cbStartSymbolTextLine2.TabIndex = 128
		Me.cbStartSymbolTextLine2.Text = "none"
		Me.ToolTip1.SetToolTip(Me.cbStartSymbolTextLine2, "Field to refresh every start symbol on schedule (line 2)")
		'
		'cbStartSymbolTextLine1
		'
		Me.cbStartSymbolTextLine1.BackColor = System.Drawing.SystemColors.Window
		Me.cbStartSymbolTextLine1.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbStartSymbolTextLine1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.cbStartSymbolTextLine1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cbStartSymbolTextLine1.Location = New System.Drawing.Point(97, 52)
		Me.cbStartSymbolTextLine1.Name = "cbStartSymbolTextLine1"
		Me.cbStartSymbolTextLine1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbStartSymbolTextLine1.Size = New System.Drawing.Size(131, 23)
		Me.cbStartSymbolTextLine1.TabIndex = 124
		Me.cbStartSymbolTextLine1.Text = "none"
		Me.ToolTip1.SetToolTip(Me.cbStartSymbolTextLine1, "Field to refresh every start symbol on schedule (line 1)")
		'
		'cbFinishSymbolTextLine1
		'
		Me.cbFinishSymbolTextLine1.BackColor = System.Drawing.SystemColors.Window
		Me.cbFinishSymbolTextLine1.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbFinishSymbolTextLine1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.cbFinishSymbolTextLine1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cbFinishSymbolTextLine1.Location = New System.Drawing.Point(323, 52)
		Me.cbFinishSymbolTextLine1.Name = "cbFinishSymbolTextLine1"
		Me.cbFinishSymbolTextLine1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbFinishSymbolTextLine1.Size = New System.Drawing.Size(131, 23)
		Me.cbFinishSymbolTextLine1.TabIndex = 125
		Me.cbFinishSymbolTextLine1.Text = "none"
		Me.ToolTip1.SetToolTip(Me.cbFinishSymbolTextLine1, "Field to refresh every finish symbol on schedule  (line 1)")
		'
		'chkResetDateRange
		'
		Me.chkResetDateRange.AutoSize = True
		Me.chkResetDateRange.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.chkResetDateRange.Location = New System.Drawing.Point(479, 99)
		Me.chkResetDateRange.Name = "chkResetDateRange"
		Me.chkResetDateRange.Size = New System.Drawing.Size(120, 19)
		Me.chkResetDateRange.TabIndex = 140
		Me.chkResetDateRange.Text = "Reset Date Range "
		Me.ToolTip1.SetToolTip(Me.chkResetDateRange, "Set the date range based on dates in the Microsoft Project schedule.")
		Me.chkResetDateRange.UseVisualStyleBackColor = True
		'
		'Picture3
		'
		Me.Picture3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(253, Byte), Integer))
		Me.Picture3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Picture3.Controls.Add(Me.chkResetDateRange)
		Me.Picture3.Controls.Add(Me.FinishSymbolNoteLabel)
		Me.Picture3.Controls.Add(Me.FinishSymbolTextLine3Label)
		Me.Picture3.Controls.Add(Me.FinishSymbolTextLine2Label)
		Me.Picture3.Controls.Add(Me.FinishSymbolTextLine1Label)
		Me.Picture3.Controls.Add(Me.StartSymbolNoteLabel)
		Me.Picture3.Controls.Add(Me.StartSymbolTextLine3Label)
		Me.Picture3.Controls.Add(Me.StartSymbolTextLine2Label)
		Me.Picture3.Controls.Add(Me.StartSymbolTextLine1Label)
		Me.Picture3.Controls.Add(Me.cbFinishSymbolTextLine3)
		Me.Picture3.Controls.Add(Me.cbFinishSymbolTextLine2)
		Me.Picture3.Controls.Add(Me.cbStartSymbolTextLine3)
		Me.Picture3.Controls.Add(Me.cbStartSymbolTextLine2)
		Me.Picture3.Controls.Add(Me.cbStartSymbolTextLine1)
		Me.Picture3.Controls.Add(Me.Label6)
		Me.Picture3.Controls.Add(Me.cbFinishSymbolTextLine1)
		Me.Picture3.Controls.Add(Me.Label7)
		Me.Picture3.Controls.Add(Me.rbMilestonesSummaryBars)
		Me.Picture3.Controls.Add(Me.rbProjectSummaryBars)
		Me.Picture3.Controls.Add(Me.cbfinishsymbolnote)
		Me.Picture3.Controls.Add(Me.cbStartSymbolNote)
		Me.Picture3.Controls.Add(Me.cbcustomtemplate)
		Me.Picture3.Controls.Add(Me.chkColorCriticalTasksRed)
		Me.Picture3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture3.Location = New System.Drawing.Point(0, 0)
		Me.Picture3.Name = "Picture3"
		Me.Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture3.Size = New System.Drawing.Size(656, 152)
		Me.Picture3.TabIndex = 9
		'
		'FinishSymbolNoteLabel
		'
		Me.FinishSymbolNoteLabel.BackColor = System.Drawing.Color.Transparent
		Me.FinishSymbolNoteLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.FinishSymbolNoteLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.FinishSymbolNoteLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FinishSymbolNoteLabel.Location = New System.Drawing.Point(231, 127)
		Me.FinishSymbolNoteLabel.Name = "FinishSymbolNoteLabel"
		Me.FinishSymbolNoteLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FinishSymbolNoteLabel.Size = New System.Drawing.Size(86, 17)
		Me.FinishSymbolNoteLabel.TabIndex = 139
		Me.FinishSymbolNoteLabel.Text = "Note:"
		Me.FinishSymbolNoteLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'FinishSymbolTextLine3Label
		'
		Me.FinishSymbolTextLine3Label.BackColor = System.Drawing.Color.Transparent
		Me.FinishSymbolTextLine3Label.Cursor = System.Windows.Forms.Cursors.Default
		Me.FinishSymbolTextLine3Label.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.FinishSymbolTextLine3Label.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FinishSymbolTextLine3Label.Location = New System.Drawing.Point(231, 102)
		Me.FinishSymbolTextLine3Label.Name = "FinishSymbolTextLine3Label"
		Me.FinishSymbolTextLine3Label.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FinishSymbolTextLine3Label.Size = New System.Drawing.Size(86, 17)
		Me.FinishSymbolTextLine3Label.TabIndex = 138
		Me.FinishSymbolTextLine3Label.Text = "Text Line 3:"
		Me.FinishSymbolTextLine3Label.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'FinishSymbolTextLine2Label
		'
		Me.FinishSymbolTextLine2Label.BackColor = System.Drawing.Color.Transparent
		Me.FinishSymbolTextLine2Label.Cursor = System.Windows.Forms.Cursors.Default
		Me.FinishSymbolTextLine2Label.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.FinishSymbolTextLine2Label.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FinishSymbolTextLine2Label.Location = New System.Drawing.Point(231, 77)
		Me.FinishSymbolTextLine2Label.Name = "FinishSymbolTextLine2Label"
		Me.FinishSymbolTextLine2Label.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FinishSymbolTextLine2Label.Size = New System.Drawing.Size(86, 17)
		Me.FinishSymbolTextLine2Label.TabIndex = 137
		Me.FinishSymbolTextLine2Label.Text = "Text Line 2:"
		Me.FinishSymbolTextLine2Label.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'FinishSymbolTextLine1Label
		'
		Me.FinishSymbolTextLine1Label.BackColor = System.Drawing.Color.Transparent
		Me.FinishSymbolTextLine1Label.Cursor = System.Windows.Forms.Cursors.Default
		Me.FinishSymbolTextLine1Label.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.FinishSymbolTextLine1Label.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FinishSymbolTextLine1Label.Location = New System.Drawing.Point(231, 54)
		Me.FinishSymbolTextLine1Label.Name = "FinishSymbolTextLine1Label"
		Me.FinishSymbolTextLine1Label.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FinishSymbolTextLine1Label.Size = New System.Drawing.Size(86, 17)
		Me.FinishSymbolTextLine1Label.TabIndex = 136
		Me.FinishSymbolTextLine1Label.Text = "Text Line 1:"
		Me.FinishSymbolTextLine1Label.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'StartSymbolNoteLabel
		'
		Me.StartSymbolNoteLabel.BackColor = System.Drawing.Color.Transparent
		Me.StartSymbolNoteLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.StartSymbolNoteLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.StartSymbolNoteLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.StartSymbolNoteLabel.Location = New System.Drawing.Point(5, 127)
		Me.StartSymbolNoteLabel.Name = "StartSymbolNoteLabel"
		Me.StartSymbolNoteLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartSymbolNoteLabel.Size = New System.Drawing.Size(86, 17)
		Me.StartSymbolNoteLabel.TabIndex = 135
		Me.StartSymbolNoteLabel.Text = "Note:"
		Me.StartSymbolNoteLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'StartSymbolTextLine3Label
		'
		Me.StartSymbolTextLine3Label.BackColor = System.Drawing.Color.Transparent
		Me.StartSymbolTextLine3Label.Cursor = System.Windows.Forms.Cursors.Default
		Me.StartSymbolTextLine3Label.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.StartSymbolTextLine3Label.ForeColor = System.Drawing.SystemColors.ControlText
		Me.StartSymbolTextLine3Label.Location = New System.Drawing.Point(5, 102)
		Me.StartSymbolTextLine3Label.Name = "StartSymbolTextLine3Label"
		Me.StartSymbolTextLine3Label.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartSymbolTextLine3Label.Size = New System.Drawing.Size(86, 17)
		Me.StartSymbolTextLine3Label.TabIndex = 134
		Me.StartSymbolTextLine3Label.Text = "Text Line 3:"
		Me.StartSymbolTextLine3Label.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'StartSymbolTextLine2Label
		'
		Me.StartSymbolTextLine2Label.BackColor = System.Drawing.Color.Transparent
		Me.StartSymbolTextLine2Label.Cursor = System.Windows.Forms.Cursors.Default
		Me.StartSymbolTextLine2Label.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.StartSymbolTextLine2Label.ForeColor = System.Drawing.SystemColors.ControlText
		Me.StartSymbolTextLine2Label.Location = New System.Drawing.Point(5, 77)
		Me.StartSymbolTextLine2Label.Name = "StartSymbolTextLine2Label"
		Me.StartSymbolTextLine2Label.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartSymbolTextLine2Label.Size = New System.Drawing.Size(86, 17)
		Me.StartSymbolTextLine2Label.TabIndex = 133
		Me.StartSymbolTextLine2Label.Text = "Text Line 2:"
		Me.StartSymbolTextLine2Label.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'StartSymbolTextLine1Label
		'
		Me.StartSymbolTextLine1Label.BackColor = System.Drawing.Color.Transparent
		Me.StartSymbolTextLine1Label.Cursor = System.Windows.Forms.Cursors.Default
		Me.StartSymbolTextLine1Label.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.StartSymbolTextLine1Label.ForeColor = System.Drawing.SystemColors.ControlText
		Me.StartSymbolTextLine1Label.Location = New System.Drawing.Point(4, 54)
		Me.StartSymbolTextLine1Label.Name = "StartSymbolTextLine1Label"
		Me.StartSymbolTextLine1Label.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartSymbolTextLine1Label.Size = New System.Drawing.Size(86, 17)
		Me.StartSymbolTextLine1Label.TabIndex = 132
		Me.StartSymbolTextLine1Label.Text = "Text Line 1:"
		Me.StartSymbolTextLine1Label.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(324, 32)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(61, 17)
		Me.Label6.TabIndex = 127
		Me.Label6.Text = "Finish:"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(94, 32)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(61, 17)
		Me.Label7.TabIndex = 126
		Me.Label7.Text = "Start:"
		'
		'cbcustomtemplate
		'
		Me.cbcustomtemplate.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.cbcustomtemplate.FormattingEnabled = True
		Me.cbcustomtemplate.Location = New System.Drawing.Point(11, 7)
		Me.cbcustomtemplate.Name = "cbcustomtemplate"
		Me.cbcustomtemplate.Size = New System.Drawing.Size(443, 23)
		Me.cbcustomtemplate.TabIndex = 38
		'
		'picture2
		'
		Me.picture2.BackColor = System.Drawing.Color.White
		Me.picture2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picture2.Cursor = System.Windows.Forms.Cursors.Default
		Me.picture2.ErrorImage = Nothing
		Me.picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picture2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picture2.InitialImage = Nothing
		Me.picture2.Location = New System.Drawing.Point(40, 158)
		Me.picture2.Name = "picture2"
		Me.picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picture2.Size = New System.Drawing.Size(570, 417)
		Me.picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.picture2.TabIndex = 10
		Me.picture2.TabStop = False
		'
		'Picture4
		'
		Me.Picture4.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me.Picture4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Picture4.Controls.Add(Me.btnHelp)
		Me.Picture4.Controls.Add(Me.btnCancel)
		Me.Picture4.Controls.Add(Me.btnFinish)
		Me.Picture4.Controls.Add(Me.btnMainMenu)
		Me.Picture4.Controls.Add(Me.btnNext)
		Me.Picture4.Controls.Add(Me.btnBack)
		Me.Picture4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture4.Location = New System.Drawing.Point(0, 581)
		Me.Picture4.Name = "Picture4"
		Me.Picture4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture4.Size = New System.Drawing.Size(653, 42)
		Me.Picture4.TabIndex = 11
		'
		'FrmCustom1
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(253, Byte), Integer))
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.ClientSize = New System.Drawing.Size(651, 622)
		Me.Controls.Add(Me.Picture3)
		Me.Controls.Add(Me.picture2)
		Me.Controls.Add(Me.Picture4)
		Me.Font = New System.Drawing.Font("Arial", 8.0!)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.Name = "frmCustom1"
		Me.Text = "Project to Milestones Wizard - Custom template options"
		Me.TopMost = True
		Me.Picture3.ResumeLayout(False)
		Me.Picture3.PerformLayout()
		CType(Me.picture2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture4.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkColorCriticalTasksRed As System.Windows.Forms.CheckBox
    Public WithEvents btnFinish As System.Windows.Forms.Button
    Public WithEvents btnNext As System.Windows.Forms.Button
    Public WithEvents btnBack As System.Windows.Forms.Button
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents btnMainMenu As System.Windows.Forms.Button
    Public WithEvents Picture3 As System.Windows.Forms.Panel
    Public WithEvents picture2 As System.Windows.Forms.PictureBox
    Public WithEvents Picture4 As System.Windows.Forms.Panel
    Friend WithEvents cbcustomtemplate As System.Windows.Forms.ComboBox
    Public WithEvents cbfinishsymbolnote As System.Windows.Forms.ComboBox
    Public WithEvents cbStartSymbolNote As System.Windows.Forms.ComboBox
    Friend WithEvents rbMilestonesSummaryBars As System.Windows.Forms.RadioButton
    Friend WithEvents rbProjectSummaryBars As System.Windows.Forms.RadioButton
    Public WithEvents btnHelp As System.Windows.Forms.Button
    Public WithEvents FinishSymbolNoteLabel As System.Windows.Forms.Label
    Public WithEvents FinishSymbolTextLine3Label As System.Windows.Forms.Label
    Public WithEvents FinishSymbolTextLine2Label As System.Windows.Forms.Label
    Public WithEvents FinishSymbolTextLine1Label As System.Windows.Forms.Label
    Public WithEvents StartSymbolNoteLabel As System.Windows.Forms.Label
    Public WithEvents StartSymbolTextLine3Label As System.Windows.Forms.Label
    Public WithEvents StartSymbolTextLine2Label As System.Windows.Forms.Label
    Public WithEvents StartSymbolTextLine1Label As System.Windows.Forms.Label
    Public WithEvents cbFinishSymbolTextLine3 As System.Windows.Forms.ComboBox
    Public WithEvents cbFinishSymbolTextLine2 As System.Windows.Forms.ComboBox
    Public WithEvents cbStartSymbolTextLine3 As System.Windows.Forms.ComboBox
    Public WithEvents cbStartSymbolTextLine2 As System.Windows.Forms.ComboBox
    Public WithEvents cbStartSymbolTextLine1 As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents cbFinishSymbolTextLine1 As System.Windows.Forms.ComboBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkResetDateRange As System.Windows.Forms.CheckBox
End Class
