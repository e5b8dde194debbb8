<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardCustomTemplate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardCustomTemplate))
        Me.FinishSymbolNoteLabel = New System.Windows.Forms.Label()
        Me.FinishSymbolTextLine3Label = New System.Windows.Forms.Label()
        Me.FinishSymbolTextLine2Label = New System.Windows.Forms.Label()
        Me.FinishSymbolTextLine1Label = New System.Windows.Forms.Label()
        Me.StartSymbolNoteLabel = New System.Windows.Forms.Label()
        Me.StartSymbolTextLine3Label = New System.Windows.Forms.Label()
        Me.StartSymbolTextLine2Label = New System.Windows.Forms.Label()
        Me.StartSymbolTextLine1Label = New System.Windows.Forms.Label()
        Me.CHKResetDateRange = New System.Windows.Forms.CheckBox()
        Me.CBFinishSymbolTextLine3 = New System.Windows.Forms.ComboBox()
        Me.CBFinishSymbolTextLine2 = New System.Windows.Forms.ComboBox()
        Me.CBStartSymbolTextLine3 = New System.Windows.Forms.ComboBox()
        Me.CBStartSymbolTextLine2 = New System.Windows.Forms.ComboBox()
        Me.CBStartSymbolTextLine1 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CBFinishSymbolTextLine1 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.RBMilestonesSummaryBars = New System.Windows.Forms.RadioButton()
        Me.RBProjectSummaryBars = New System.Windows.Forms.RadioButton()
        Me.CBfinishsymbolnote = New System.Windows.Forms.ComboBox()
        Me.CBStartSymbolNote = New System.Windows.Forms.ComboBox()
        Me.CBcustomtemplate = New System.Windows.Forms.ComboBox()
        Me.CHKColorCriticalTasksRed = New System.Windows.Forms.CheckBox()
        Me.Picture2 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'FinishSymbolNoteLabel
        '
        Me.FinishSymbolNoteLabel.BackColor = System.Drawing.Color.Transparent
        Me.FinishSymbolNoteLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FinishSymbolNoteLabel.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.FinishSymbolNoteLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FinishSymbolNoteLabel.Location = New System.Drawing.Point(214, 107)
        Me.FinishSymbolNoteLabel.Name = "FinishSymbolNoteLabel"
        Me.FinishSymbolNoteLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FinishSymbolNoteLabel.Size = New System.Drawing.Size(43, 18)
        Me.FinishSymbolNoteLabel.TabIndex = 139
        Me.FinishSymbolNoteLabel.Text = "Note:"
        Me.FinishSymbolNoteLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FinishSymbolTextLine3Label
        '
        Me.FinishSymbolTextLine3Label.BackColor = System.Drawing.Color.Transparent
        Me.FinishSymbolTextLine3Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.FinishSymbolTextLine3Label.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.FinishSymbolTextLine3Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FinishSymbolTextLine3Label.Location = New System.Drawing.Point(223, 86)
        Me.FinishSymbolTextLine3Label.Name = "FinishSymbolTextLine3Label"
        Me.FinishSymbolTextLine3Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FinishSymbolTextLine3Label.Size = New System.Drawing.Size(34, 18)
        Me.FinishSymbolTextLine3Label.TabIndex = 138
        Me.FinishSymbolTextLine3Label.Text = "3:"
        Me.FinishSymbolTextLine3Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FinishSymbolTextLine2Label
        '
        Me.FinishSymbolTextLine2Label.BackColor = System.Drawing.Color.Transparent
        Me.FinishSymbolTextLine2Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.FinishSymbolTextLine2Label.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.FinishSymbolTextLine2Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FinishSymbolTextLine2Label.Location = New System.Drawing.Point(223, 60)
        Me.FinishSymbolTextLine2Label.Name = "FinishSymbolTextLine2Label"
        Me.FinishSymbolTextLine2Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FinishSymbolTextLine2Label.Size = New System.Drawing.Size(34, 18)
        Me.FinishSymbolTextLine2Label.TabIndex = 137
        Me.FinishSymbolTextLine2Label.Text = "2:"
        Me.FinishSymbolTextLine2Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FinishSymbolTextLine1Label
        '
        Me.FinishSymbolTextLine1Label.BackColor = System.Drawing.Color.Transparent
        Me.FinishSymbolTextLine1Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.FinishSymbolTextLine1Label.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.FinishSymbolTextLine1Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FinishSymbolTextLine1Label.Location = New System.Drawing.Point(214, 38)
        Me.FinishSymbolTextLine1Label.Name = "FinishSymbolTextLine1Label"
        Me.FinishSymbolTextLine1Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FinishSymbolTextLine1Label.Size = New System.Drawing.Size(43, 18)
        Me.FinishSymbolTextLine1Label.TabIndex = 136
        Me.FinishSymbolTextLine1Label.Text = "1:"
        Me.FinishSymbolTextLine1Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'StartSymbolNoteLabel
        '
        Me.StartSymbolNoteLabel.BackColor = System.Drawing.Color.Transparent
        Me.StartSymbolNoteLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StartSymbolNoteLabel.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.StartSymbolNoteLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StartSymbolNoteLabel.Location = New System.Drawing.Point(8, 107)
        Me.StartSymbolNoteLabel.Name = "StartSymbolNoteLabel"
        Me.StartSymbolNoteLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartSymbolNoteLabel.Size = New System.Drawing.Size(47, 18)
        Me.StartSymbolNoteLabel.TabIndex = 135
        Me.StartSymbolNoteLabel.Text = "Note:"
        Me.StartSymbolNoteLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'StartSymbolTextLine3Label
        '
        Me.StartSymbolTextLine3Label.BackColor = System.Drawing.Color.Transparent
        Me.StartSymbolTextLine3Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.StartSymbolTextLine3Label.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.StartSymbolTextLine3Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StartSymbolTextLine3Label.Location = New System.Drawing.Point(11, 83)
        Me.StartSymbolTextLine3Label.Name = "StartSymbolTextLine3Label"
        Me.StartSymbolTextLine3Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartSymbolTextLine3Label.Size = New System.Drawing.Size(39, 18)
        Me.StartSymbolTextLine3Label.TabIndex = 134
        Me.StartSymbolTextLine3Label.Text = "3:"
        Me.StartSymbolTextLine3Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'StartSymbolTextLine2Label
        '
        Me.StartSymbolTextLine2Label.BackColor = System.Drawing.Color.Transparent
        Me.StartSymbolTextLine2Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.StartSymbolTextLine2Label.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.StartSymbolTextLine2Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StartSymbolTextLine2Label.Location = New System.Drawing.Point(8, 60)
        Me.StartSymbolTextLine2Label.Name = "StartSymbolTextLine2Label"
        Me.StartSymbolTextLine2Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartSymbolTextLine2Label.Size = New System.Drawing.Size(42, 18)
        Me.StartSymbolTextLine2Label.TabIndex = 133
        Me.StartSymbolTextLine2Label.Text = "2:"
        Me.StartSymbolTextLine2Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'StartSymbolTextLine1Label
        '
        Me.StartSymbolTextLine1Label.BackColor = System.Drawing.Color.Transparent
        Me.StartSymbolTextLine1Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.StartSymbolTextLine1Label.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.StartSymbolTextLine1Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StartSymbolTextLine1Label.Location = New System.Drawing.Point(14, 35)
        Me.StartSymbolTextLine1Label.Name = "StartSymbolTextLine1Label"
        Me.StartSymbolTextLine1Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartSymbolTextLine1Label.Size = New System.Drawing.Size(36, 18)
        Me.StartSymbolTextLine1Label.TabIndex = 132
        Me.StartSymbolTextLine1Label.Text = "1:"
        Me.StartSymbolTextLine1Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CHKResetDateRange
        '
        Me.CHKResetDateRange.AutoSize = True
        Me.CHKResetDateRange.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKResetDateRange.Location = New System.Drawing.Point(16, 71)
        Me.CHKResetDateRange.Name = "CHKResetDateRange"
        Me.CHKResetDateRange.Size = New System.Drawing.Size(134, 22)
        Me.CHKResetDateRange.TabIndex = 140
        Me.CHKResetDateRange.Text = "Reset date range "
        Me.ToolTip1.SetToolTip(Me.CHKResetDateRange, "Set the date range based on dates in the Microsoft Project schedule.")
        Me.CHKResetDateRange.UseVisualStyleBackColor = True
        '
        'CBFinishSymbolTextLine3
        '
        Me.CBFinishSymbolTextLine3.BackColor = System.Drawing.SystemColors.Window
        Me.CBFinishSymbolTextLine3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBFinishSymbolTextLine3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBFinishSymbolTextLine3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBFinishSymbolTextLine3.Location = New System.Drawing.Point(263, 78)
        Me.CBFinishSymbolTextLine3.Name = "CBFinishSymbolTextLine3"
        Me.CBFinishSymbolTextLine3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBFinishSymbolTextLine3.Size = New System.Drawing.Size(152, 23)
        Me.CBFinishSymbolTextLine3.TabIndex = 131
        Me.CBFinishSymbolTextLine3.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBFinishSymbolTextLine3, "Field to refresh every finish symbol on schedule  (line 3)")
        '
        'CBFinishSymbolTextLine2
        '
        Me.CBFinishSymbolTextLine2.BackColor = System.Drawing.SystemColors.Window
        Me.CBFinishSymbolTextLine2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBFinishSymbolTextLine2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBFinishSymbolTextLine2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBFinishSymbolTextLine2.Location = New System.Drawing.Point(263, 55)
        Me.CBFinishSymbolTextLine2.Name = "CBFinishSymbolTextLine2"
        Me.CBFinishSymbolTextLine2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBFinishSymbolTextLine2.Size = New System.Drawing.Size(152, 23)
        Me.CBFinishSymbolTextLine2.TabIndex = 130
        Me.CBFinishSymbolTextLine2.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBFinishSymbolTextLine2, "Field to refresh every finish symbol on schedule  (line 2)")
        '
        'CBStartSymbolTextLine3
        '
        Me.CBStartSymbolTextLine3.BackColor = System.Drawing.SystemColors.Window
        Me.CBStartSymbolTextLine3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBStartSymbolTextLine3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBStartSymbolTextLine3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBStartSymbolTextLine3.Location = New System.Drawing.Point(56, 78)
        Me.CBStartSymbolTextLine3.Name = "CBStartSymbolTextLine3"
        Me.CBStartSymbolTextLine3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBStartSymbolTextLine3.Size = New System.Drawing.Size(152, 23)
        Me.CBStartSymbolTextLine3.TabIndex = 129
        Me.CBStartSymbolTextLine3.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBStartSymbolTextLine3, "Field to refresh every start symbol on schedule (line 3)")
        '
        'CBStartSymbolTextLine2
        '
        Me.CBStartSymbolTextLine2.BackColor = System.Drawing.SystemColors.Window
        Me.CBStartSymbolTextLine2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBStartSymbolTextLine2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBStartSymbolTextLine2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBStartSymbolTextLine2.Location = New System.Drawing.Point(56, 55)
        Me.CBStartSymbolTextLine2.Name = "CBStartSymbolTextLine2"
        Me.CBStartSymbolTextLine2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBStartSymbolTextLine2.Size = New System.Drawing.Size(152, 23)
        Me.CBStartSymbolTextLine2.TabIndex = 128
        Me.CBStartSymbolTextLine2.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBStartSymbolTextLine2, "Field to refresh every start symbol on schedule (line 2)")
        '
        'CBStartSymbolTextLine1
        '
        Me.CBStartSymbolTextLine1.BackColor = System.Drawing.SystemColors.Window
        Me.CBStartSymbolTextLine1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBStartSymbolTextLine1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBStartSymbolTextLine1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBStartSymbolTextLine1.Location = New System.Drawing.Point(56, 32)
        Me.CBStartSymbolTextLine1.Name = "CBStartSymbolTextLine1"
        Me.CBStartSymbolTextLine1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBStartSymbolTextLine1.Size = New System.Drawing.Size(152, 23)
        Me.CBStartSymbolTextLine1.TabIndex = 124
        Me.CBStartSymbolTextLine1.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBStartSymbolTextLine1, "Field to refresh every start symbol on schedule (line 1)")
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(247, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(168, 18)
        Me.Label6.TabIndex = 127
        Me.Label6.Text = "Finish text"
        '
        'CBFinishSymbolTextLine1
        '
        Me.CBFinishSymbolTextLine1.BackColor = System.Drawing.SystemColors.Window
        Me.CBFinishSymbolTextLine1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBFinishSymbolTextLine1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBFinishSymbolTextLine1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBFinishSymbolTextLine1.Location = New System.Drawing.Point(263, 32)
        Me.CBFinishSymbolTextLine1.Name = "CBFinishSymbolTextLine1"
        Me.CBFinishSymbolTextLine1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBFinishSymbolTextLine1.Size = New System.Drawing.Size(152, 23)
        Me.CBFinishSymbolTextLine1.TabIndex = 125
        Me.CBFinishSymbolTextLine1.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBFinishSymbolTextLine1, "Field to refresh every finish symbol on schedule  (line 1)")
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(31, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(189, 18)
        Me.Label7.TabIndex = 126
        Me.Label7.Text = "Start text"
        '
        'RBMilestonesSummaryBars
        '
        Me.RBMilestonesSummaryBars.AutoSize = True
        Me.RBMilestonesSummaryBars.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBMilestonesSummaryBars.Location = New System.Drawing.Point(16, 18)
        Me.RBMilestonesSummaryBars.Name = "RBMilestonesSummaryBars"
        Me.RBMilestonesSummaryBars.Size = New System.Drawing.Size(184, 22)
        Me.RBMilestonesSummaryBars.TabIndex = 45
        Me.RBMilestonesSummaryBars.TabStop = True
        Me.RBMilestonesSummaryBars.Text = "Milestones summary bars"
        Me.ToolTip1.SetToolTip(Me.RBMilestonesSummaryBars, "Milestones will produce an outlined " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "schedule.  Summary bar symbols " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "will be determined by Mile" & _
        "stones.  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Summary symbols will not be tagged.")
        Me.RBMilestonesSummaryBars.UseVisualStyleBackColor = True
        '
        'RBProjectSummaryBars
        '
        Me.RBProjectSummaryBars.AutoSize = True
        Me.RBProjectSummaryBars.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBProjectSummaryBars.Location = New System.Drawing.Point(16, 43)
        Me.RBProjectSummaryBars.Name = "RBProjectSummaryBars"
        Me.RBProjectSummaryBars.Size = New System.Drawing.Size(159, 22)
        Me.RBProjectSummaryBars.TabIndex = 44
        Me.RBProjectSummaryBars.TabStop = True
        Me.RBProjectSummaryBars.Text = "Project summary bars"
        Me.ToolTip1.SetToolTip(Me.RBProjectSummaryBars, resources.GetString("RBProjectSummaryBars.ToolTip"))
        Me.RBProjectSummaryBars.UseVisualStyleBackColor = True
        '
        'CBfinishsymbolnote
        '
        Me.CBfinishsymbolnote.BackColor = System.Drawing.SystemColors.Window
        Me.CBfinishsymbolnote.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBfinishsymbolnote.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBfinishsymbolnote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBfinishsymbolnote.Location = New System.Drawing.Point(263, 104)
        Me.CBfinishsymbolnote.Name = "CBfinishsymbolnote"
        Me.CBfinishsymbolnote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBfinishsymbolnote.Size = New System.Drawing.Size(152, 23)
        Me.CBfinishsymbolnote.TabIndex = 40
        Me.CBfinishsymbolnote.Tag = "SymbolText2"
        Me.CBfinishsymbolnote.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBfinishsymbolnote, "Choose the Microsoft Project field " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to be shown as a symbol note for the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "finish symbol.")
        '
        'CBStartSymbolNote
        '
        Me.CBStartSymbolNote.BackColor = System.Drawing.SystemColors.Window
        Me.CBStartSymbolNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBStartSymbolNote.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBStartSymbolNote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBStartSymbolNote.Location = New System.Drawing.Point(56, 101)
        Me.CBStartSymbolNote.Name = "CBStartSymbolNote"
        Me.CBStartSymbolNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBStartSymbolNote.Size = New System.Drawing.Size(152, 23)
        Me.CBStartSymbolNote.TabIndex = 39
        Me.CBStartSymbolNote.Tag = "SymbolText1"
        Me.CBStartSymbolNote.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBStartSymbolNote, "Choose the Microsoft Project field " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to be shown as a symbol note for the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "start symbol.")
        '
        'CBcustomtemplate
        '
        Me.CBcustomtemplate.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBcustomtemplate.FormattingEnabled = True
        Me.CBcustomtemplate.Location = New System.Drawing.Point(16, 499)
        Me.CBcustomtemplate.Name = "CBcustomtemplate"
        Me.CBcustomtemplate.Size = New System.Drawing.Size(264, 23)
        Me.CBcustomtemplate.TabIndex = 38
        '
        'CHKColorCriticalTasksRed
        '
        Me.CHKColorCriticalTasksRed.AutoSize = True
        Me.CHKColorCriticalTasksRed.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKColorCriticalTasksRed.Location = New System.Drawing.Point(16, 97)
        Me.CHKColorCriticalTasksRed.Name = "CHKColorCriticalTasksRed"
        Me.CHKColorCriticalTasksRed.Size = New System.Drawing.Size(127, 22)
        Me.CHKColorCriticalTasksRed.TabIndex = 30
        Me.CHKColorCriticalTasksRed.Text = "Critical tasks red"
        Me.ToolTip1.SetToolTip(Me.CHKColorCriticalTasksRed, "Choose to color red those tasks " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "which are marked critical in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Microsoft" & _
        " Project (Critical field" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "is Yes or True)")
        Me.CHKColorCriticalTasksRed.UseVisualStyleBackColor = True
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.Color.White
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.ErrorImage = Nothing
        Me.Picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.InitialImage = Nothing
        Me.Picture2.Location = New System.Drawing.Point(16, 40)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(696, 461)
        Me.Picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture2.TabIndex = 13
        Me.Picture2.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(144, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(440, 23)
        Me.Label1.TabIndex = 148
        Me.Label1.Text = "Project to Milestones Wizard - Custom template options"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(622, 670)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZFINISHBUTTON.TabIndex = 258
        Me.WIZFINISHBUTTON.Text = "finish"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(319, 670)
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
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(12, 671)
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZBACKBUTTON.TabIndex = 259
        Me.WIZBACKBUTTON.Text = "<< back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CHKResetDateRange)
        Me.GroupBox1.Controls.Add(Me.CHKColorCriticalTasksRed)
        Me.GroupBox1.Controls.Add(Me.RBProjectSummaryBars)
        Me.GroupBox1.Controls.Add(Me.RBMilestonesSummaryBars)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 528)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(224, 137)
        Me.GroupBox1.TabIndex = 260
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CBFinishSymbolTextLine3)
        Me.GroupBox2.Controls.Add(Me.CBFinishSymbolTextLine2)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.FinishSymbolNoteLabel)
        Me.GroupBox2.Controls.Add(Me.CBFinishSymbolTextLine1)
        Me.GroupBox2.Controls.Add(Me.CBfinishsymbolnote)
        Me.GroupBox2.Controls.Add(Me.CBStartSymbolTextLine3)
        Me.GroupBox2.Controls.Add(Me.FinishSymbolTextLine3Label)
        Me.GroupBox2.Controls.Add(Me.CBStartSymbolTextLine1)
        Me.GroupBox2.Controls.Add(Me.StartSymbolNoteLabel)
        Me.GroupBox2.Controls.Add(Me.FinishSymbolTextLine2Label)
        Me.GroupBox2.Controls.Add(Me.StartSymbolTextLine2Label)
        Me.GroupBox2.Controls.Add(Me.CBStartSymbolTextLine2)
        Me.GroupBox2.Controls.Add(Me.FinishSymbolTextLine1Label)
        Me.GroupBox2.Controls.Add(Me.CBStartSymbolNote)
        Me.GroupBox2.Controls.Add(Me.StartSymbolTextLine3Label)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.StartSymbolTextLine1Label)
        Me.GroupBox2.Location = New System.Drawing.Point(278, 528)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(434, 137)
        Me.GroupBox2.TabIndex = 261
        Me.GroupBox2.TabStop = False
        '
        'FormWizardCustomTemplate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(728, 706)
        Me.ControlBox = False
        Me.Controls.Add(Me.CBcustomtemplate)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Picture2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormWizardCustomTemplate"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents FinishSymbolNoteLabel As System.Windows.Forms.Label
    Public WithEvents FinishSymbolTextLine3Label As System.Windows.Forms.Label
    Public WithEvents FinishSymbolTextLine2Label As System.Windows.Forms.Label
    Public WithEvents FinishSymbolTextLine1Label As System.Windows.Forms.Label
    Public WithEvents StartSymbolNoteLabel As System.Windows.Forms.Label
    Public WithEvents StartSymbolTextLine3Label As System.Windows.Forms.Label
    Public WithEvents StartSymbolTextLine2Label As System.Windows.Forms.Label
    Public WithEvents StartSymbolTextLine1Label As System.Windows.Forms.Label
    Friend WithEvents CHKResetDateRange As System.Windows.Forms.CheckBox
    Public WithEvents CBFinishSymbolTextLine3 As System.Windows.Forms.ComboBox
    Public WithEvents CBFinishSymbolTextLine2 As System.Windows.Forms.ComboBox
    Public WithEvents CBStartSymbolTextLine3 As System.Windows.Forms.ComboBox
    Public WithEvents CBStartSymbolTextLine2 As System.Windows.Forms.ComboBox
    Public WithEvents CBStartSymbolTextLine1 As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents CBFinishSymbolTextLine1 As System.Windows.Forms.ComboBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents RBMilestonesSummaryBars As System.Windows.Forms.RadioButton
    Friend WithEvents RBProjectSummaryBars As System.Windows.Forms.RadioButton
    Public WithEvents CBfinishsymbolnote As System.Windows.Forms.ComboBox
    Public WithEvents CBStartSymbolNote As System.Windows.Forms.ComboBox
    Friend WithEvents CBcustomtemplate As System.Windows.Forms.ComboBox
    Friend WithEvents CHKColorCriticalTasksRed As System.Windows.Forms.CheckBox
    Public WithEvents Picture2 As System.Windows.Forms.PictureBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZBACKBUTTON As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
