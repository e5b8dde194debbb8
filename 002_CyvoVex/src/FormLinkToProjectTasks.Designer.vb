<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormLinkToProjectTasks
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
        Me.LBLTitle = New System.Windows.Forms.Label()
        Me.LBLMilestonesRow = New System.Windows.Forms.Label()
        Me.GRPRows = New System.Windows.Forms.GroupBox()
        Me.RBInsertNewTasks = New System.Windows.Forms.RadioButton()
        Me.RBLinkToSelectedRow = New System.Windows.Forms.RadioButton()
        Me.CHKTagTaskRows = New System.Windows.Forms.CheckBox()
        Me.CHKOutlineTasks = New System.Windows.Forms.CheckBox()
        Me.GRPID = New System.Windows.Forms.GroupBox()
        Me.LBLTaskIDField = New System.Windows.Forms.Label()
        Me.CBTaskIDField = New System.Windows.Forms.ComboBox()
        Me.CHKUseKeyedUniqueID = New System.Windows.Forms.CheckBox()
        Me.TBKeyedUniqueID = New System.Windows.Forms.TextBox()
        Me.LBLNickname = New System.Windows.Forms.Label()
        Me.TBNickname = New System.Windows.Forms.TextBox()
        Me.GRPSymbols = New System.Windows.Forms.GroupBox()
        Me.CHKAddSymbology = New System.Windows.Forms.CheckBox()
        Me.RBStandardSymbology = New System.Windows.Forms.RadioButton()
        Me.RBCustomSymbology = New System.Windows.Forms.RadioButton()
        Me.BTNCustomize = New System.Windows.Forms.Button()
        Me.LBLSymbologyType = New System.Windows.Forms.Label()
        Me.UPDOWNSymbologyType = New System.Windows.Forms.NumericUpDown()
        Me.LBLToolboxRow = New System.Windows.Forms.Label()
        Me.UPDOWNToolboxRow = New System.Windows.Forms.NumericUpDown()
        Me.CHKOptimizeSymbology = New System.Windows.Forms.CheckBox()
        Me.LBLStatusField = New System.Windows.Forms.Label()
        Me.CBStatusField = New System.Windows.Forms.ComboBox()
        Me.LBLDateField = New System.Windows.Forms.Label()
        Me.CBDateField = New System.Windows.Forms.ComboBox()
        Me.CHKIgnoreTimes = New System.Windows.Forms.CheckBox()
        Me.GRPText = New System.Windows.Forms.GroupBox()
        Me.LBLStartSymbolTextLine1 = New System.Windows.Forms.Label()
        Me.CBStartSymbolTextLine1 = New System.Windows.Forms.ComboBox()
        Me.LBLStartSymbolTextLine2 = New System.Windows.Forms.Label()
        Me.CBStartSymbolTextLine2 = New System.Windows.Forms.ComboBox()
        Me.LBLStartSymbolTextLine3 = New System.Windows.Forms.Label()
        Me.CBStartSymbolTextLine3 = New System.Windows.Forms.ComboBox()
        Me.LBLStartSymbolNote = New System.Windows.Forms.Label()
        Me.CBStartSymbolNote = New System.Windows.Forms.ComboBox()
        Me.LBLFinishSymbolTextLine1 = New System.Windows.Forms.Label()
        Me.CBFinishSymbolTextLine1 = New System.Windows.Forms.ComboBox()
        Me.LBLFinishSymbolTextLine2 = New System.Windows.Forms.Label()
        Me.CBFinishSymbolTextLine2 = New System.Windows.Forms.ComboBox()
        Me.LBLFinishSymbolTextLine3 = New System.Windows.Forms.Label()
        Me.CBFinishSymbolTextLine3 = New System.Windows.Forms.ComboBox()
        Me.LBLFinishSymbolNote = New System.Windows.Forms.Label()
        Me.CBFinishSymbolNote = New System.Windows.Forms.ComboBox()
        Me.CHKTagSymbolTextAndNotes = New System.Windows.Forms.CheckBox()
        Me.WIZHELPBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZOKBUTTON = New System.Windows.Forms.Button()
        CType(Me.UPDOWNSymbologyType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolboxRow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GRPRows.SuspendLayout()
        Me.GRPID.SuspendLayout()
        Me.GRPSymbols.SuspendLayout()
        Me.GRPText.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBLTitle
        '
        Me.LBLTitle.AutoSize = True
        Me.LBLTitle.Font = New System.Drawing.Font("Calibri", 15.75!)
        Me.LBLTitle.Location = New System.Drawing.Point(12, 9)
        Me.LBLTitle.Size = New System.Drawing.Size(300, 26)
        Me.LBLTitle.TabIndex = 0
        Me.LBLTitle.Text = "Link Project tasks to Milestones rows"
        Me.LBLTitle.Name = "LBLTitle"
        '
        'LBLMilestonesRow
        '
        Me.LBLMilestonesRow.AutoSize = True
        Me.LBLMilestonesRow.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LBLMilestonesRow.Location = New System.Drawing.Point(460, 17)
        Me.LBLMilestonesRow.Size = New System.Drawing.Size(120, 15)
        Me.LBLMilestonesRow.TabIndex = 1
        Me.LBLMilestonesRow.Text = "Milestones row:"
        Me.LBLMilestonesRow.Name = "LBLMilestonesRow"
        '
        'GRPRows
        '
        Me.GRPRows.Controls.Add(Me.RBInsertNewTasks)
        Me.GRPRows.Controls.Add(Me.RBLinkToSelectedRow)
        Me.GRPRows.Controls.Add(Me.CHKTagTaskRows)
        Me.GRPRows.Controls.Add(Me.CHKOutlineTasks)
        Me.GRPRows.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GRPRows.Location = New System.Drawing.Point(12, 45)
        Me.GRPRows.Size = New System.Drawing.Size(340, 130)
        Me.GRPRows.TabIndex = 2
        Me.GRPRows.TabStop = False
        Me.GRPRows.Text = "Selected Project tasks"
        Me.GRPRows.Name = "GRPRows"
        '
        'RBInsertNewTasks
        '
        Me.RBInsertNewTasks.AutoSize = True
        Me.RBInsertNewTasks.Location = New System.Drawing.Point(10, 22)
        Me.RBInsertNewTasks.Size = New System.Drawing.Size(200, 19)
        Me.RBInsertNewTasks.TabIndex = 10
        Me.RBInsertNewTasks.TabStop = True
        Me.RBInsertNewTasks.Text = "Insert them as new rows at the Milestones row"
        Me.RBInsertNewTasks.UseVisualStyleBackColor = True
        Me.RBInsertNewTasks.Name = "RBInsertNewTasks"
        '
        'RBLinkToSelectedRow
        '
        Me.RBLinkToSelectedRow.AutoSize = True
        Me.RBLinkToSelectedRow.Location = New System.Drawing.Point(10, 47)
        Me.RBLinkToSelectedRow.Size = New System.Drawing.Size(200, 19)
        Me.RBLinkToSelectedRow.TabIndex = 11
        Me.RBLinkToSelectedRow.TabStop = True
        Me.RBLinkToSelectedRow.Text = "Link them to the Milestones row"
        Me.RBLinkToSelectedRow.UseVisualStyleBackColor = True
        Me.RBLinkToSelectedRow.Name = "RBLinkToSelectedRow"
        '
        'CHKTagTaskRows
        '
        Me.CHKTagTaskRows.AutoSize = True
        Me.CHKTagTaskRows.Location = New System.Drawing.Point(10, 75)
        Me.CHKTagTaskRows.Size = New System.Drawing.Size(200, 19)
        Me.CHKTagTaskRows.TabIndex = 12
        Me.CHKTagTaskRows.Text = "Tag the rows with the task identifier"
        Me.CHKTagTaskRows.UseVisualStyleBackColor = True
        Me.CHKTagTaskRows.Name = "CHKTagTaskRows"
        '
        'CHKOutlineTasks
        '
        Me.CHKOutlineTasks.AutoSize = True
        Me.CHKOutlineTasks.Location = New System.Drawing.Point(10, 100)
        Me.CHKOutlineTasks.Size = New System.Drawing.Size(200, 19)
        Me.CHKOutlineTasks.TabIndex = 13
        Me.CHKOutlineTasks.Text = "Set row outline levels from Project"
        Me.CHKOutlineTasks.UseVisualStyleBackColor = True
        Me.CHKOutlineTasks.Name = "CHKOutlineTasks"
        '
        'GRPID
        '
        Me.GRPID.Controls.Add(Me.LBLTaskIDField)
        Me.GRPID.Controls.Add(Me.CBTaskIDField)
        Me.GRPID.Controls.Add(Me.CHKUseKeyedUniqueID)
        Me.GRPID.Controls.Add(Me.TBKeyedUniqueID)
        Me.GRPID.Controls.Add(Me.LBLNickname)
        Me.GRPID.Controls.Add(Me.TBNickname)
        Me.GRPID.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GRPID.Location = New System.Drawing.Point(364, 45)
        Me.GRPID.Size = New System.Drawing.Size(340, 130)
        Me.GRPID.TabIndex = 3
        Me.GRPID.TabStop = False
        Me.GRPID.Text = "Task identifier"
        Me.GRPID.Name = "GRPID"
        '
        'LBLTaskIDField
        '
        Me.LBLTaskIDField.AutoSize = True
        Me.LBLTaskIDField.Location = New System.Drawing.Point(10, 25)
        Me.LBLTaskIDField.Size = New System.Drawing.Size(100, 15)
        Me.LBLTaskIDField.TabIndex = 20
        Me.LBLTaskIDField.Text = "Identify tasks by:"
        Me.LBLTaskIDField.Name = "LBLTaskIDField"
        '
        'CBTaskIDField
        '
        Me.CBTaskIDField.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBTaskIDField.FormattingEnabled = True
        Me.CBTaskIDField.Items.AddRange(New Object() {"UniqueID", "Text1", "Text2", "Text3", "Text4", "Text5", "Text6", "Text7", "Text8", "Text9", "Text10", "Text11", "Text12", "Text13", "Text14", "Text15", "Text16", "Text17", "Text18", "Text19", "Text20", "Text21", "Text22", "Text23", "Text24", "Text25", "Text26", "Text27", "Text28", "Text29", "Text30", "GUID", "WBS", "Number1", "Number2", "Number3", "Number4", "Number5", "Number6", "Number7", "Number8", "Number9", "Number10", "Number11", "Number12", "Number13", "Number14", "Number15", "Number16", "Number17", "Number18", "Number19", "Number20"})
        Me.CBTaskIDField.Location = New System.Drawing.Point(150, 22)
        Me.CBTaskIDField.Size = New System.Drawing.Size(175, 23)
        Me.CBTaskIDField.TabIndex = 21
        Me.CBTaskIDField.Name = "CBTaskIDField"
        '
        'CHKUseKeyedUniqueID
        '
        Me.CHKUseKeyedUniqueID.AutoSize = True
        Me.CHKUseKeyedUniqueID.Location = New System.Drawing.Point(10, 52)
        Me.CHKUseKeyedUniqueID.Size = New System.Drawing.Size(200, 19)
        Me.CHKUseKeyedUniqueID.TabIndex = 22
        Me.CHKUseKeyedUniqueID.Text = "Use this keyed unique ID:"
        Me.CHKUseKeyedUniqueID.UseVisualStyleBackColor = True
        Me.CHKUseKeyedUniqueID.Name = "CHKUseKeyedUniqueID"
        '
        'TBKeyedUniqueID
        '
        Me.TBKeyedUniqueID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBKeyedUniqueID.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBKeyedUniqueID.Location = New System.Drawing.Point(190, 50)
        Me.TBKeyedUniqueID.Size = New System.Drawing.Size(135, 23)
        Me.TBKeyedUniqueID.TabIndex = 23
        Me.TBKeyedUniqueID.Name = "TBKeyedUniqueID"
        '
        'LBLNickname
        '
        Me.LBLNickname.AutoSize = True
        Me.LBLNickname.Location = New System.Drawing.Point(10, 92)
        Me.LBLNickname.Size = New System.Drawing.Size(100, 15)
        Me.LBLNickname.TabIndex = 24
        Me.LBLNickname.Text = "Project nickname:"
        Me.LBLNickname.Name = "LBLNickname"
        '
        'TBNickname
        '
        Me.TBNickname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBNickname.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBNickname.Location = New System.Drawing.Point(150, 89)
        Me.TBNickname.Size = New System.Drawing.Size(175, 23)
        Me.TBNickname.TabIndex = 25
        Me.TBNickname.Name = "TBNickname"
        '
        'GRPSymbols
        '
        Me.GRPSymbols.Controls.Add(Me.CHKAddSymbology)
        Me.GRPSymbols.Controls.Add(Me.RBStandardSymbology)
        Me.GRPSymbols.Controls.Add(Me.RBCustomSymbology)
        Me.GRPSymbols.Controls.Add(Me.BTNCustomize)
        Me.GRPSymbols.Controls.Add(Me.LBLSymbologyType)
        Me.GRPSymbols.Controls.Add(Me.UPDOWNSymbologyType)
        Me.GRPSymbols.Controls.Add(Me.LBLToolboxRow)
        Me.GRPSymbols.Controls.Add(Me.UPDOWNToolboxRow)
        Me.GRPSymbols.Controls.Add(Me.CHKOptimizeSymbology)
        Me.GRPSymbols.Controls.Add(Me.LBLStatusField)
        Me.GRPSymbols.Controls.Add(Me.CBStatusField)
        Me.GRPSymbols.Controls.Add(Me.LBLDateField)
        Me.GRPSymbols.Controls.Add(Me.CBDateField)
        Me.GRPSymbols.Controls.Add(Me.CHKIgnoreTimes)
        Me.GRPSymbols.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GRPSymbols.Location = New System.Drawing.Point(12, 185)
        Me.GRPSymbols.Size = New System.Drawing.Size(340, 270)
        Me.GRPSymbols.TabIndex = 4
        Me.GRPSymbols.TabStop = False
        Me.GRPSymbols.Text = "Symbols"
        Me.GRPSymbols.Name = "GRPSymbols"
        '
        'CHKAddSymbology
        '
        Me.CHKAddSymbology.AutoSize = True
        Me.CHKAddSymbology.Location = New System.Drawing.Point(10, 22)
        Me.CHKAddSymbology.Size = New System.Drawing.Size(200, 19)
        Me.CHKAddSymbology.TabIndex = 30
        Me.CHKAddSymbology.Text = "Add symbols for the tasks"
        Me.CHKAddSymbology.UseVisualStyleBackColor = True
        Me.CHKAddSymbology.Name = "CHKAddSymbology"
        '
        'RBStandardSymbology
        '
        Me.RBStandardSymbology.AutoSize = True
        Me.RBStandardSymbology.Location = New System.Drawing.Point(25, 47)
        Me.RBStandardSymbology.Size = New System.Drawing.Size(200, 19)
        Me.RBStandardSymbology.TabIndex = 31
        Me.RBStandardSymbology.TabStop = True
        Me.RBStandardSymbology.Text = "Standard symbology"
        Me.RBStandardSymbology.UseVisualStyleBackColor = True
        Me.RBStandardSymbology.Name = "RBStandardSymbology"
        '
        'RBCustomSymbology
        '
        Me.RBCustomSymbology.AutoSize = True
        Me.RBCustomSymbology.Location = New System.Drawing.Point(25, 72)
        Me.RBCustomSymbology.Size = New System.Drawing.Size(200, 19)
        Me.RBCustomSymbology.TabIndex = 32
        Me.RBCustomSymbology.TabStop = True
        Me.RBCustomSymbology.Text = "Custom symbology"
        Me.RBCustomSymbology.UseVisualStyleBackColor = True
        Me.RBCustomSymbology.Name = "RBCustomSymbology"
        '
        'BTNCustomize
        '
        Me.BTNCustomize.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNCustomize.Location = New System.Drawing.Point(190, 69)
        Me.BTNCustomize.Size = New System.Drawing.Size(135, 25)
        Me.BTNCustomize.TabIndex = 33
        Me.BTNCustomize.Text = "Customize..."
        Me.BTNCustomize.UseVisualStyleBackColor = True
        Me.BTNCustomize.Name = "BTNCustomize"
        '
        'LBLSymbologyType
        '
        Me.LBLSymbologyType.AutoSize = True
        Me.LBLSymbologyType.Location = New System.Drawing.Point(25, 106)
        Me.LBLSymbologyType.Size = New System.Drawing.Size(100, 15)
        Me.LBLSymbologyType.TabIndex = 34
        Me.LBLSymbologyType.Text = "Symbology type:"
        Me.LBLSymbologyType.Name = "LBLSymbologyType"
        '
        'UPDOWNSymbologyType
        '
        Me.UPDOWNSymbologyType.Location = New System.Drawing.Point(150, 103)
        Me.UPDOWNSymbologyType.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.UPDOWNSymbologyType.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNSymbologyType.Size = New System.Drawing.Size(55, 23)
        Me.UPDOWNSymbologyType.TabIndex = 35
        Me.UPDOWNSymbologyType.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNSymbologyType.Name = "UPDOWNSymbologyType"
        '
        'LBLToolboxRow
        '
        Me.LBLToolboxRow.AutoSize = True
        Me.LBLToolboxRow.Location = New System.Drawing.Point(25, 135)
        Me.LBLToolboxRow.Size = New System.Drawing.Size(100, 15)
        Me.LBLToolboxRow.TabIndex = 36
        Me.LBLToolboxRow.Text = "Toolbox row:"
        Me.LBLToolboxRow.Name = "LBLToolboxRow"
        '
        'UPDOWNToolboxRow
        '
        Me.UPDOWNToolboxRow.Location = New System.Drawing.Point(150, 132)
        Me.UPDOWNToolboxRow.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolboxRow.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolboxRow.Size = New System.Drawing.Size(55, 23)
        Me.UPDOWNToolboxRow.TabIndex = 37
        Me.UPDOWNToolboxRow.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolboxRow.Name = "UPDOWNToolboxRow"
        '
        'CHKOptimizeSymbology
        '
        Me.CHKOptimizeSymbology.AutoSize = True
        Me.CHKOptimizeSymbology.Location = New System.Drawing.Point(25, 160)
        Me.CHKOptimizeSymbology.Size = New System.Drawing.Size(200, 19)
        Me.CHKOptimizeSymbology.TabIndex = 38
        Me.CHKOptimizeSymbology.Text = "Optimize toolbox symbology"
        Me.CHKOptimizeSymbology.UseVisualStyleBackColor = True
        Me.CHKOptimizeSymbology.Name = "CHKOptimizeSymbology"
        '
        'LBLStatusField
        '
        Me.LBLStatusField.AutoSize = True
        Me.LBLStatusField.Location = New System.Drawing.Point(10, 191)
        Me.LBLStatusField.Size = New System.Drawing.Size(100, 15)
        Me.LBLStatusField.TabIndex = 39
        Me.LBLStatusField.Text = "Status field:"
        Me.LBLStatusField.Name = "LBLStatusField"
        '
        'CBStatusField
        '
        Me.CBStatusField.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBStatusField.FormattingEnabled = True
        Me.CBStatusField.Items.AddRange(New Object() {"% Complete", "% Work Complete", "Physical % Complete", "Number 1", "Number 2", "Number 3", "Number 4", "Number 5", "Number 6", "Number 7", "Number 8", "Number 9", "Number 10", "Number 11", "Number 12", "Number 13", "Number 14", "Number 15", "Number 16", "Number 17", "Number 18", "Number 19", "Number 20"})
        Me.CBStatusField.Location = New System.Drawing.Point(150, 188)
        Me.CBStatusField.Size = New System.Drawing.Size(175, 23)
        Me.CBStatusField.TabIndex = 40
        Me.CBStatusField.Name = "CBStatusField"
        '
        'LBLDateField
        '
        Me.LBLDateField.AutoSize = True
        Me.LBLDateField.Location = New System.Drawing.Point(10, 220)
        Me.LBLDateField.Size = New System.Drawing.Size(100, 15)
        Me.LBLDateField.TabIndex = 41
        Me.LBLDateField.Text = "Date field for tags:"
        Me.LBLDateField.Name = "LBLDateField"
        '
        'CBDateField
        '
        Me.CBDateField.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBDateField.FormattingEnabled = True
        Me.CBDateField.Location = New System.Drawing.Point(150, 217)
        Me.CBDateField.Size = New System.Drawing.Size(175, 23)
        Me.CBDateField.TabIndex = 42
        Me.CBDateField.Name = "CBDateField"
        '
        'CHKIgnoreTimes
        '
        Me.CHKIgnoreTimes.AutoSize = True
        Me.CHKIgnoreTimes.Location = New System.Drawing.Point(10, 245)
        Me.CHKIgnoreTimes.Size = New System.Drawing.Size(200, 19)
        Me.CHKIgnoreTimes.TabIndex = 43
        Me.CHKIgnoreTimes.Text = "Ignore times"
        Me.CHKIgnoreTimes.UseVisualStyleBackColor = True
        Me.CHKIgnoreTimes.Name = "CHKIgnoreTimes"
        '
        'GRPText
        '
        Me.GRPText.Controls.Add(Me.LBLStartSymbolTextLine1)
        Me.GRPText.Controls.Add(Me.CBStartSymbolTextLine1)
        Me.GRPText.Controls.Add(Me.LBLStartSymbolTextLine2)
        Me.GRPText.Controls.Add(Me.CBStartSymbolTextLine2)
        Me.GRPText.Controls.Add(Me.LBLStartSymbolTextLine3)
        Me.GRPText.Controls.Add(Me.CBStartSymbolTextLine3)
        Me.GRPText.Controls.Add(Me.LBLStartSymbolNote)
        Me.GRPText.Controls.Add(Me.CBStartSymbolNote)
        Me.GRPText.Controls.Add(Me.LBLFinishSymbolTextLine1)
        Me.GRPText.Controls.Add(Me.CBFinishSymbolTextLine1)
        Me.GRPText.Controls.Add(Me.LBLFinishSymbolTextLine2)
        Me.GRPText.Controls.Add(Me.CBFinishSymbolTextLine2)
        Me.GRPText.Controls.Add(Me.LBLFinishSymbolTextLine3)
        Me.GRPText.Controls.Add(Me.CBFinishSymbolTextLine3)
        Me.GRPText.Controls.Add(Me.LBLFinishSymbolNote)
        Me.GRPText.Controls.Add(Me.CBFinishSymbolNote)
        Me.GRPText.Controls.Add(Me.CHKTagSymbolTextAndNotes)
        Me.GRPText.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GRPText.Location = New System.Drawing.Point(364, 185)
        Me.GRPText.Size = New System.Drawing.Size(340, 270)
        Me.GRPText.TabIndex = 5
        Me.GRPText.TabStop = False
        Me.GRPText.Text = "Symbol text and notes"
        Me.GRPText.Name = "GRPText"
        '
        'LBLStartSymbolTextLine1
        '
        Me.LBLStartSymbolTextLine1.AutoSize = True
        Me.LBLStartSymbolTextLine1.Location = New System.Drawing.Point(10, 25)
        Me.LBLStartSymbolTextLine1.Size = New System.Drawing.Size(100, 15)
        Me.LBLStartSymbolTextLine1.TabIndex = 50
        Me.LBLStartSymbolTextLine1.Text = "Start line 1:"
        Me.LBLStartSymbolTextLine1.Name = "LBLStartSymbolTextLine1"
        '
        'CBStartSymbolTextLine1
        '
        Me.CBStartSymbolTextLine1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBStartSymbolTextLine1.FormattingEnabled = True
        Me.CBStartSymbolTextLine1.Location = New System.Drawing.Point(110, 22)
        Me.CBStartSymbolTextLine1.Size = New System.Drawing.Size(190, 23)
        Me.CBStartSymbolTextLine1.TabIndex = 51
        Me.CBStartSymbolTextLine1.Name = "CBStartSymbolTextLine1"
        '
        'LBLStartSymbolTextLine2
        '
        Me.LBLStartSymbolTextLine2.AutoSize = True
        Me.LBLStartSymbolTextLine2.Location = New System.Drawing.Point(10, 53)
        Me.LBLStartSymbolTextLine2.Size = New System.Drawing.Size(100, 15)
        Me.LBLStartSymbolTextLine2.TabIndex = 52
        Me.LBLStartSymbolTextLine2.Text = "Start line 2:"
        Me.LBLStartSymbolTextLine2.Name = "LBLStartSymbolTextLine2"
        '
        'CBStartSymbolTextLine2
        '
        Me.CBStartSymbolTextLine2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBStartSymbolTextLine2.FormattingEnabled = True
        Me.CBStartSymbolTextLine2.Location = New System.Drawing.Point(110, 50)
        Me.CBStartSymbolTextLine2.Size = New System.Drawing.Size(190, 23)
        Me.CBStartSymbolTextLine2.TabIndex = 53
        Me.CBStartSymbolTextLine2.Name = "CBStartSymbolTextLine2"
        '
        'LBLStartSymbolTextLine3
        '
        Me.LBLStartSymbolTextLine3.AutoSize = True
        Me.LBLStartSymbolTextLine3.Location = New System.Drawing.Point(10, 81)
        Me.LBLStartSymbolTextLine3.Size = New System.Drawing.Size(100, 15)
        Me.LBLStartSymbolTextLine3.TabIndex = 54
        Me.LBLStartSymbolTextLine3.Text = "Start line 3:"
        Me.LBLStartSymbolTextLine3.Name = "LBLStartSymbolTextLine3"
        '
        'CBStartSymbolTextLine3
        '
        Me.CBStartSymbolTextLine3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBStartSymbolTextLine3.FormattingEnabled = True
        Me.CBStartSymbolTextLine3.Location = New System.Drawing.Point(110, 78)
        Me.CBStartSymbolTextLine3.Size = New System.Drawing.Size(190, 23)
        Me.CBStartSymbolTextLine3.TabIndex = 55
        Me.CBStartSymbolTextLine3.Name = "CBStartSymbolTextLine3"
        '
        'LBLStartSymbolNote
        '
        Me.LBLStartSymbolNote.AutoSize = True
        Me.LBLStartSymbolNote.Location = New System.Drawing.Point(10, 109)
        Me.LBLStartSymbolNote.Size = New System.Drawing.Size(100, 15)
        Me.LBLStartSymbolNote.TabIndex = 56
        Me.LBLStartSymbolNote.Text = "Start note:"
        Me.LBLStartSymbolNote.Name = "LBLStartSymbolNote"
        '
        'CBStartSymbolNote
        '
        Me.CBStartSymbolNote.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBStartSymbolNote.FormattingEnabled = True
        Me.CBStartSymbolNote.Location = New System.Drawing.Point(110, 106)
        Me.CBStartSymbolNote.Size = New System.Drawing.Size(190, 23)
        Me.CBStartSymbolNote.TabIndex = 57
        Me.CBStartSymbolNote.Name = "CBStartSymbolNote"
        '
        'LBLFinishSymbolTextLine1
        '
        Me.LBLFinishSymbolTextLine1.AutoSize = True
        Me.LBLFinishSymbolTextLine1.Location = New System.Drawing.Point(10, 137)
        Me.LBLFinishSymbolTextLine1.Size = New System.Drawing.Size(100, 15)
        Me.LBLFinishSymbolTextLine1.TabIndex = 58
        Me.LBLFinishSymbolTextLine1.Text = "Finish line 1:"
        Me.LBLFinishSymbolTextLine1.Name = "LBLFinishSymbolTextLine1"
        '
        'CBFinishSymbolTextLine1
        '
        Me.CBFinishSymbolTextLine1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBFinishSymbolTextLine1.FormattingEnabled = True
        Me.CBFinishSymbolTextLine1.Location = New System.Drawing.Point(110, 134)
        Me.CBFinishSymbolTextLine1.Size = New System.Drawing.Size(190, 23)
        Me.CBFinishSymbolTextLine1.TabIndex = 59
        Me.CBFinishSymbolTextLine1.Name = "CBFinishSymbolTextLine1"
        '
        'LBLFinishSymbolTextLine2
        '
        Me.LBLFinishSymbolTextLine2.AutoSize = True
        Me.LBLFinishSymbolTextLine2.Location = New System.Drawing.Point(10, 165)
        Me.LBLFinishSymbolTextLine2.Size = New System.Drawing.Size(100, 15)
        Me.LBLFinishSymbolTextLine2.TabIndex = 60
        Me.LBLFinishSymbolTextLine2.Text = "Finish line 2:"
        Me.LBLFinishSymbolTextLine2.Name = "LBLFinishSymbolTextLine2"
        '
        'CBFinishSymbolTextLine2
        '
        Me.CBFinishSymbolTextLine2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBFinishSymbolTextLine2.FormattingEnabled = True
        Me.CBFinishSymbolTextLine2.Location = New System.Drawing.Point(110, 162)
        Me.CBFinishSymbolTextLine2.Size = New System.Drawing.Size(190, 23)
        Me.CBFinishSymbolTextLine2.TabIndex = 61
        Me.CBFinishSymbolTextLine2.Name = "CBFinishSymbolTextLine2"
        '
        'LBLFinishSymbolTextLine3
        '
        Me.LBLFinishSymbolTextLine3.AutoSize = True
        Me.LBLFinishSymbolTextLine3.Location = New System.Drawing.Point(10, 193)
        Me.LBLFinishSymbolTextLine3.Size = New System.Drawing.Size(100, 15)
        Me.LBLFinishSymbolTextLine3.TabIndex = 62
        Me.LBLFinishSymbolTextLine3.Text = "Finish line 3:"
        Me.LBLFinishSymbolTextLine3.Name = "LBLFinishSymbolTextLine3"
        '
        'CBFinishSymbolTextLine3
        '
        Me.CBFinishSymbolTextLine3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBFinishSymbolTextLine3.FormattingEnabled = True
        Me.CBFinishSymbolTextLine3.Location = New System.Drawing.Point(110, 190)
        Me.CBFinishSymbolTextLine3.Size = New System.Drawing.Size(190, 23)
        Me.CBFinishSymbolTextLine3.TabIndex = 63
        Me.CBFinishSymbolTextLine3.Name = "CBFinishSymbolTextLine3"
        '
        'LBLFinishSymbolNote
        '
        Me.LBLFinishSymbolNote.AutoSize = True
        Me.LBLFinishSymbolNote.Location = New System.Drawing.Point(10, 221)
        Me.LBLFinishSymbolNote.Size = New System.Drawing.Size(100, 15)
        Me.LBLFinishSymbolNote.TabIndex = 64
        Me.LBLFinishSymbolNote.Text = "Finish note:"
        Me.LBLFinishSymbolNote.Name = "LBLFinishSymbolNote"
        '
        'CBFinishSymbolNote
        '
        Me.CBFinishSymbolNote.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBFinishSymbolNote.FormattingEnabled = True
        Me.CBFinishSymbolNote.Location = New System.Drawing.Point(110, 218)
        Me.CBFinishSymbolNote.Size = New System.Drawing.Size(190, 23)
        Me.CBFinishSymbolNote.TabIndex = 65
        Me.CBFinishSymbolNote.Name = "CBFinishSymbolNote"
        '
        'CHKTagSymbolTextAndNotes
        '
        Me.CHKTagSymbolTextAndNotes.AutoSize = True
        Me.CHKTagSymbolTextAndNotes.Location = New System.Drawing.Point(10, 246)
        Me.CHKTagSymbolTextAndNotes.Size = New System.Drawing.Size(200, 19)
        Me.CHKTagSymbolTextAndNotes.TabIndex = 70
        Me.CHKTagSymbolTextAndNotes.Text = "Tag symbols with these text and note fields"
        Me.CHKTagSymbolTextAndNotes.UseVisualStyleBackColor = True
        Me.CHKTagSymbolTextAndNotes.Name = "CHKTagSymbolTextAndNotes"
        '
        'WIZHELPBUTTON
        '
        Me.WIZHELPBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZHELPBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZHELPBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZHELPBUTTON.Location = New System.Drawing.Point(12, 468)
        Me.WIZHELPBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZHELPBUTTON.TabIndex = 90
        Me.WIZHELPBUTTON.Text = "help"
        Me.WIZHELPBUTTON.UseVisualStyleBackColor = True
        Me.WIZHELPBUTTON.Name = "WIZHELPBUTTON"
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(506, 468)
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZCANCELBUTTON.TabIndex = 91
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        '
        'WIZOKBUTTON
        '
        Me.WIZOKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZOKBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZOKBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZOKBUTTON.Location = New System.Drawing.Point(608, 468)
        Me.WIZOKBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZOKBUTTON.TabIndex = 92
        Me.WIZOKBUTTON.Text = "ok"
        Me.WIZOKBUTTON.UseVisualStyleBackColor = True
        Me.WIZOKBUTTON.Name = "WIZOKBUTTON"
        '
        'FormLinkToProjectTasks
        '
        Me.AcceptButton = Me.WIZOKBUTTON
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.WIZCANCELBUTTON
        Me.ClientSize = New System.Drawing.Size(716, 508)
        Me.ControlBox = False
        Me.Controls.Add(Me.LBLTitle)
        Me.Controls.Add(Me.LBLMilestonesRow)
        Me.Controls.Add(Me.GRPRows)
        Me.Controls.Add(Me.GRPID)
        Me.Controls.Add(Me.GRPSymbols)
        Me.Controls.Add(Me.GRPText)
        Me.Controls.Add(Me.WIZHELPBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZOKBUTTON)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormLinkToProjectTasks"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Link Project tasks"
        Me.TopMost = True
        CType(Me.UPDOWNSymbologyType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolboxRow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GRPRows.ResumeLayout(False)
        Me.GRPRows.PerformLayout()
        Me.GRPID.ResumeLayout(False)
        Me.GRPID.PerformLayout()
        Me.GRPSymbols.ResumeLayout(False)
        Me.GRPSymbols.PerformLayout()
        Me.GRPText.ResumeLayout(False)
        Me.GRPText.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBLTitle As System.Windows.Forms.Label
    Friend WithEvents LBLMilestonesRow As System.Windows.Forms.Label
    Friend WithEvents GRPRows As System.Windows.Forms.GroupBox
    Friend WithEvents RBInsertNewTasks As System.Windows.Forms.RadioButton
    Friend WithEvents RBLinkToSelectedRow As System.Windows.Forms.RadioButton
    Friend WithEvents CHKTagTaskRows As System.Windows.Forms.CheckBox
    Friend WithEvents CHKOutlineTasks As System.Windows.Forms.CheckBox
    Friend WithEvents GRPID As System.Windows.Forms.GroupBox
    Friend WithEvents LBLTaskIDField As System.Windows.Forms.Label
    Friend WithEvents CBTaskIDField As System.Windows.Forms.ComboBox
    Friend WithEvents CHKUseKeyedUniqueID As System.Windows.Forms.CheckBox
    Friend WithEvents TBKeyedUniqueID As System.Windows.Forms.TextBox
    Friend WithEvents LBLNickname As System.Windows.Forms.Label
    Friend WithEvents TBNickname As System.Windows.Forms.TextBox
    Friend WithEvents GRPSymbols As System.Windows.Forms.GroupBox
    Friend WithEvents CHKAddSymbology As System.Windows.Forms.CheckBox
    Friend WithEvents RBStandardSymbology As System.Windows.Forms.RadioButton
    Friend WithEvents RBCustomSymbology As System.Windows.Forms.RadioButton
    Friend WithEvents BTNCustomize As System.Windows.Forms.Button
    Friend WithEvents LBLSymbologyType As System.Windows.Forms.Label
    Friend WithEvents UPDOWNSymbologyType As System.Windows.Forms.NumericUpDown
    Friend WithEvents LBLToolboxRow As System.Windows.Forms.Label
    Friend WithEvents UPDOWNToolboxRow As System.Windows.Forms.NumericUpDown
    Friend WithEvents CHKOptimizeSymbology As System.Windows.Forms.CheckBox
    Friend WithEvents LBLStatusField As System.Windows.Forms.Label
    Friend WithEvents CBStatusField As System.Windows.Forms.ComboBox
    Friend WithEvents LBLDateField As System.Windows.Forms.Label
    Friend WithEvents CBDateField As System.Windows.Forms.ComboBox
    Friend WithEvents CHKIgnoreTimes As System.Windows.Forms.CheckBox
    Friend WithEvents GRPText As System.Windows.Forms.GroupBox
    Friend WithEvents LBLStartSymbolTextLine1 As System.Windows.Forms.Label
    Friend WithEvents CBStartSymbolTextLine1 As System.Windows.Forms.ComboBox
    Friend WithEvents LBLStartSymbolTextLine2 As System.Windows.Forms.Label
    Friend WithEvents CBStartSymbolTextLine2 As System.Windows.Forms.ComboBox
    Friend WithEvents LBLStartSymbolTextLine3 As System.Windows.Forms.Label
    Friend WithEvents CBStartSymbolTextLine3 As System.Windows.Forms.ComboBox
    Friend WithEvents LBLStartSymbolNote As System.Windows.Forms.Label
    Friend WithEvents CBStartSymbolNote As System.Windows.Forms.ComboBox
    Friend WithEvents LBLFinishSymbolTextLine1 As System.Windows.Forms.Label
    Friend WithEvents CBFinishSymbolTextLine1 As System.Windows.Forms.ComboBox
    Friend WithEvents LBLFinishSymbolTextLine2 As System.Windows.Forms.Label
    Friend WithEvents CBFinishSymbolTextLine2 As System.Windows.Forms.ComboBox
    Friend WithEvents LBLFinishSymbolTextLine3 As System.Windows.Forms.Label
    Friend WithEvents CBFinishSymbolTextLine3 As System.Windows.Forms.ComboBox
    Friend WithEvents LBLFinishSymbolNote As System.Windows.Forms.Label
    Friend WithEvents CBFinishSymbolNote As System.Windows.Forms.ComboBox
    Friend WithEvents CHKTagSymbolTextAndNotes As System.Windows.Forms.CheckBox
    Friend WithEvents WIZHELPBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZOKBUTTON As System.Windows.Forms.Button
End Class
