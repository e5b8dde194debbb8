<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardCodedMain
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
        Me.TXTNext = New System.Windows.Forms.Label()
        Me.TXTBack = New System.Windows.Forms.Label()
        Me.TXTHelp = New System.Windows.Forms.Label()
        Me.TXTFinish = New System.Windows.Forms.Label()
        Me.TXTCancel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CHKShowNotesOnSchedule = New System.Windows.Forms.CheckBox()
        Me.LabelSymbolNote = New System.Windows.Forms.Label()
        Me.CBSymbolNote = New System.Windows.Forms.ComboBox()
        Me.CBTitleField = New System.Windows.Forms.ComboBox()
        Me.CBMilestonesRow = New System.Windows.Forms.ComboBox()
        Me.TitleFieldLabel = New System.Windows.Forms.Label()
        Me.BTNGetTemplate = New System.Windows.Forms.Button()
        Me.CBCodeField = New System.Windows.Forms.ComboBox()
        Me.Updownlength = New System.Windows.Forms.NumericUpDown()
        Me.CodeFieldLabel = New System.Windows.Forms.Label()
        Me.CHKMatchingColors = New System.Windows.Forms.CheckBox()
        Me.CustomTypeLabel = New System.Windows.Forms.Label()
        Me.CHKUseCustomTemplate = New System.Windows.Forms.CheckBox()
        Me.CBcodedtype = New System.Windows.Forms.ComboBox()
        Me.FinishTextLabel = New System.Windows.Forms.Label()
        Me.Lengthlabel = New System.Windows.Forms.Label()
        Me.CBfinishSymbolText = New System.Windows.Forms.ComboBox()
        Me.BTNSetColors = New System.Windows.Forms.Button()
        Me.CHKbaseline = New System.Windows.Forms.CheckBox()
        Me.CHKShowSummary = New System.Windows.Forms.CheckBox()
        Me.CBsymbologyfield = New System.Windows.Forms.ComboBox()
        Me.CBToolboxrow = New System.Windows.Forms.ComboBox()
        Me.MilestonesRowLabel = New System.Windows.Forms.Label()
        Me.CHKSetIndBar = New System.Windows.Forms.CheckBox()
        Me.Symbologylabel = New System.Windows.Forms.Label()
        Me.StatusDateFieldLabel = New System.Windows.Forms.Label()
        Me.ToolboxRowLabel = New System.Windows.Forms.Label()
        Me.CBStatusDateField = New System.Windows.Forms.ComboBox()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        CType(Me.Updownlength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TXTNext
        '
        Me.TXTNext.AutoSize = True
        Me.TXTNext.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.TXTNext.ForeColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.TXTNext.Location = New System.Drawing.Point(792, 270)
        Me.TXTNext.Name = "TXTNext"
        Me.TXTNext.Size = New System.Drawing.Size(63, 23)
        Me.TXTNext.TabIndex = 285
        Me.TXTNext.Text = "NEXT >"
        '
        'TXTBack
        '
        Me.TXTBack.AutoSize = True
        Me.TXTBack.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.TXTBack.ForeColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.TXTBack.Location = New System.Drawing.Point(5, 270)
        Me.TXTBack.Name = "TXTBack"
        Me.TXTBack.Size = New System.Drawing.Size(64, 23)
        Me.TXTBack.TabIndex = 284
        Me.TXTBack.Text = "< BACK"
        '
        'TXTHelp
        '
        Me.TXTHelp.AutoSize = True
        Me.TXTHelp.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.TXTHelp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.TXTHelp.Location = New System.Drawing.Point(10, 568)
        Me.TXTHelp.Name = "TXTHelp"
        Me.TXTHelp.Size = New System.Drawing.Size(49, 23)
        Me.TXTHelp.TabIndex = 283
        Me.TXTHelp.Text = "HELP"
        '
        'TXTFinish
        '
        Me.TXTFinish.AutoSize = True
        Me.TXTFinish.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.TXTFinish.ForeColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.TXTFinish.Location = New System.Drawing.Point(789, 568)
        Me.TXTFinish.Name = "TXTFinish"
        Me.TXTFinish.Size = New System.Drawing.Size(64, 23)
        Me.TXTFinish.TabIndex = 282
        Me.TXTFinish.Text = "FINISH"
        '
        'TXTCancel
        '
        Me.TXTCancel.AutoSize = True
        Me.TXTCancel.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.TXTCancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.TXTCancel.Location = New System.Drawing.Point(370, 568)
        Me.TXTCancel.Name = "TXTCancel"
        Me.TXTCancel.Size = New System.Drawing.Size(70, 23)
        Me.TXTCancel.TabIndex = 281
        Me.TXTCancel.Text = "CANCEL"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label4.Location = New System.Drawing.Point(186, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(222, 23)
        Me.Label4.TabIndex = 280
        Me.Label4.Text = "Create a swimlane schedule"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label3.Location = New System.Drawing.Point(83, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(437, 26)
        Me.Label3.TabIndex = 279
        Me.Label3.Text = "Create a presentation report for Microsoft Project"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CHKShowNotesOnSchedule
        '
        Me.CHKShowNotesOnSchedule.AutoSize = True
        Me.CHKShowNotesOnSchedule.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKShowNotesOnSchedule.Location = New System.Drawing.Point(565, 467)
        Me.CHKShowNotesOnSchedule.Name = "CHKShowNotesOnSchedule"
        Me.CHKShowNotesOnSchedule.Size = New System.Drawing.Size(149, 19)
        Me.CHKShowNotesOnSchedule.TabIndex = 278
        Me.CHKShowNotesOnSchedule.Text = "Show note on schedule"
        Me.CHKShowNotesOnSchedule.UseVisualStyleBackColor = True
        Me.CHKShowNotesOnSchedule.Visible = False
        '
        'LabelSymbolNote
        '
        Me.LabelSymbolNote.BackColor = System.Drawing.Color.Transparent
        Me.LabelSymbolNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSymbolNote.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelSymbolNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSymbolNote.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelSymbolNote.Location = New System.Drawing.Point(546, 125)
        Me.LabelSymbolNote.Name = "LabelSymbolNote"
        Me.LabelSymbolNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSymbolNote.Size = New System.Drawing.Size(90, 18)
        Me.LabelSymbolNote.TabIndex = 277
        Me.LabelSymbolNote.Text = "Symbol Note"
        Me.LabelSymbolNote.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBSymbolNote
        '
        Me.CBSymbolNote.BackColor = System.Drawing.SystemColors.Window
        Me.CBSymbolNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBSymbolNote.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBSymbolNote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBSymbolNote.Location = New System.Drawing.Point(646, 123)
        Me.CBSymbolNote.Name = "CBSymbolNote"
        Me.CBSymbolNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBSymbolNote.Size = New System.Drawing.Size(176, 23)
        Me.CBSymbolNote.TabIndex = 276
        Me.CBSymbolNote.Text = "none"
        '
        'CBTitleField
        '
        Me.CBTitleField.BackColor = System.Drawing.SystemColors.Window
        Me.CBTitleField.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBTitleField.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBTitleField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBTitleField.Location = New System.Drawing.Point(646, 65)
        Me.CBTitleField.Name = "CBTitleField"
        Me.CBTitleField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBTitleField.Size = New System.Drawing.Size(176, 23)
        Me.CBTitleField.TabIndex = 251
        Me.CBTitleField.Text = "none"
        '
        'CBMilestonesRow
        '
        Me.CBMilestonesRow.BackColor = System.Drawing.SystemColors.Window
        Me.CBMilestonesRow.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBMilestonesRow.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBMilestonesRow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBMilestonesRow.Items.AddRange(New Object() {"Number 1", "Number 2", "Number 3", "Number 4", "Number 5", "Number 6", "Number 7", "Number 8", "Number 9", "Number 10", "Number 11", "Number 12", "Number 13", "Number 14", "Number 15", "Number 16", "Number 17", "Number 18", "Number 19", "Number 20", "Outline Code 1", "Outline Code 2", "Outline Code 3", "Outline Code 4", "Outline Code 5", "Outline Code 6", "Outline Code 7", "Outline Code 8", "Outline Code 9", "Outline Code 10", "Text 1", "Text 2", "Text 3", "Text 4", "Text 5", "Text 6", "Text 7", "Text 8", "Text 9", "Text 10", "Text 11", "Text 12", "Text 13", "Text 14", "Text 15", "Text 16", "Text 17", "Text 18", "Text 19", "Text 20", "Text 21", "Text 22", "Text 23", "Text 24", "Text 25", "Text 26", "Text 27", "Text 28", "Text 29", "Text 30"})
        Me.CBMilestonesRow.Location = New System.Drawing.Point(672, 213)
        Me.CBMilestonesRow.Name = "CBMilestonesRow"
        Me.CBMilestonesRow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBMilestonesRow.Size = New System.Drawing.Size(109, 23)
        Me.CBMilestonesRow.TabIndex = 257
        Me.CBMilestonesRow.Text = "Number 1"
        '
        'TitleFieldLabel
        '
        Me.TitleFieldLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleFieldLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleFieldLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TitleFieldLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TitleFieldLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TitleFieldLabel.Location = New System.Drawing.Point(562, 65)
        Me.TitleFieldLabel.Name = "TitleFieldLabel"
        Me.TitleFieldLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleFieldLabel.Size = New System.Drawing.Size(77, 22)
        Me.TitleFieldLabel.TabIndex = 275
        Me.TitleFieldLabel.Text = "Title Field"
        Me.TitleFieldLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BTNGetTemplate
        '
        Me.BTNGetTemplate.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.BTNGetTemplate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNGetTemplate.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNGetTemplate.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.BTNGetTemplate.Location = New System.Drawing.Point(278, 478)
        Me.BTNGetTemplate.Name = "BTNGetTemplate"
        Me.BTNGetTemplate.Size = New System.Drawing.Size(105, 25)
        Me.BTNGetTemplate.TabIndex = 256
        Me.BTNGetTemplate.Text = "Get Template"
        Me.BTNGetTemplate.UseVisualStyleBackColor = False
        Me.BTNGetTemplate.Visible = False
        '
        'CBCodeField
        '
        Me.CBCodeField.BackColor = System.Drawing.SystemColors.Window
        Me.CBCodeField.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBCodeField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBCodeField.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodeField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBCodeField.Location = New System.Drawing.Point(646, 9)
        Me.CBCodeField.Name = "CBCodeField"
        Me.CBCodeField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBCodeField.Size = New System.Drawing.Size(176, 23)
        Me.CBCodeField.TabIndex = 273
        '
        'Updownlength
        '
        Me.Updownlength.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Updownlength.Location = New System.Drawing.Point(566, 172)
        Me.Updownlength.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.Updownlength.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.Updownlength.Name = "Updownlength"
        Me.Updownlength.Size = New System.Drawing.Size(65, 23)
        Me.Updownlength.TabIndex = 254
        Me.Updownlength.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'CodeFieldLabel
        '
        Me.CodeFieldLabel.BackColor = System.Drawing.Color.Transparent
        Me.CodeFieldLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CodeFieldLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CodeFieldLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CodeFieldLabel.Location = New System.Drawing.Point(550, 12)
        Me.CodeFieldLabel.Name = "CodeFieldLabel"
        Me.CodeFieldLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CodeFieldLabel.Size = New System.Drawing.Size(86, 18)
        Me.CodeFieldLabel.TabIndex = 274
        Me.CodeFieldLabel.Text = "Code Field"
        Me.CodeFieldLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CHKMatchingColors
        '
        Me.CHKMatchingColors.BackColor = System.Drawing.Color.Transparent
        Me.CHKMatchingColors.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKMatchingColors.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKMatchingColors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKMatchingColors.Location = New System.Drawing.Point(631, 322)
        Me.CHKMatchingColors.Name = "CHKMatchingColors"
        Me.CHKMatchingColors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKMatchingColors.Size = New System.Drawing.Size(150, 18)
        Me.CHKMatchingColors.TabIndex = 253
        Me.CHKMatchingColors.Text = "Use Matching Colors"
        Me.CHKMatchingColors.UseVisualStyleBackColor = False
        '
        'CustomTypeLabel
        '
        Me.CustomTypeLabel.AutoSize = True
        Me.CustomTypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CustomTypeLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CustomTypeLabel.Location = New System.Drawing.Point(575, 40)
        Me.CustomTypeLabel.Name = "CustomTypeLabel"
        Me.CustomTypeLabel.Size = New System.Drawing.Size(64, 15)
        Me.CustomTypeLabel.TabIndex = 266
        Me.CustomTypeLabel.Text = "Pick a type"
        '
        'CHKUseCustomTemplate
        '
        Me.CHKUseCustomTemplate.AutoSize = True
        Me.CHKUseCustomTemplate.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKUseCustomTemplate.Location = New System.Drawing.Point(588, 362)
        Me.CHKUseCustomTemplate.Name = "CHKUseCustomTemplate"
        Me.CHKUseCustomTemplate.Size = New System.Drawing.Size(138, 19)
        Me.CHKUseCustomTemplate.TabIndex = 255
        Me.CHKUseCustomTemplate.Text = "Use custom template"
        Me.CHKUseCustomTemplate.UseVisualStyleBackColor = True
        Me.CHKUseCustomTemplate.Visible = False
        '
        'CBcodedtype
        '
        Me.CBcodedtype.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBcodedtype.FormattingEnabled = True
        Me.CBcodedtype.Items.AddRange(New Object() {"Birds on the Wire", "Coded Finish Dates", "Coded Gantt Bars", "Coded Gantt Chart", "Dynamic Rollup", "Coded Presentation Timeline", "Coded Symbols", "Coded Symbols and Bars", "Coded Symbols With Slips", "Coded Symbols and Bars 2", "Coded Outlined"})
        Me.CBcodedtype.Location = New System.Drawing.Point(645, 40)
        Me.CBcodedtype.Name = "CBcodedtype"
        Me.CBcodedtype.Size = New System.Drawing.Size(176, 23)
        Me.CBcodedtype.TabIndex = 250
        Me.CBcodedtype.Text = "Birds on the Wire"
        '
        'FinishTextLabel
        '
        Me.FinishTextLabel.BackColor = System.Drawing.Color.Transparent
        Me.FinishTextLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FinishTextLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FinishTextLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FinishTextLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.FinishTextLabel.Location = New System.Drawing.Point(549, 96)
        Me.FinishTextLabel.Name = "FinishTextLabel"
        Me.FinishTextLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FinishTextLabel.Size = New System.Drawing.Size(90, 18)
        Me.FinishTextLabel.TabIndex = 265
        Me.FinishTextLabel.Text = "Symbol Text"
        Me.FinishTextLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lengthlabel
        '
        Me.Lengthlabel.BackColor = System.Drawing.Color.Transparent
        Me.Lengthlabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lengthlabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lengthlabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lengthlabel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Lengthlabel.Location = New System.Drawing.Point(553, 151)
        Me.Lengthlabel.Name = "Lengthlabel"
        Me.Lengthlabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lengthlabel.Size = New System.Drawing.Size(78, 18)
        Me.Lengthlabel.TabIndex = 272
        Me.Lengthlabel.Text = "Field length"
        Me.Lengthlabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBfinishSymbolText
        '
        Me.CBfinishSymbolText.BackColor = System.Drawing.SystemColors.Window
        Me.CBfinishSymbolText.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBfinishSymbolText.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBfinishSymbolText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBfinishSymbolText.Location = New System.Drawing.Point(646, 94)
        Me.CBfinishSymbolText.Name = "CBfinishSymbolText"
        Me.CBfinishSymbolText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBfinishSymbolText.Size = New System.Drawing.Size(176, 23)
        Me.CBfinishSymbolText.TabIndex = 252
        Me.CBfinishSymbolText.Text = "none"
        '
        'BTNSetColors
        '
        Me.BTNSetColors.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.BTNSetColors.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTNSetColors.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNSetColors.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNSetColors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTNSetColors.Location = New System.Drawing.Point(648, 161)
        Me.BTNSetColors.Name = "BTNSetColors"
        Me.BTNSetColors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTNSetColors.Size = New System.Drawing.Size(174, 46)
        Me.BTNSetColors.TabIndex = 258
        Me.BTNSetColors.Text = "Set Code Names and Colors"
        Me.BTNSetColors.UseVisualStyleBackColor = False
        '
        'CHKbaseline
        '
        Me.CHKbaseline.BackColor = System.Drawing.Color.Transparent
        Me.CHKbaseline.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKbaseline.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKbaseline.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKbaseline.Location = New System.Drawing.Point(631, 294)
        Me.CHKbaseline.Name = "CHKbaseline"
        Me.CHKbaseline.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKbaseline.Size = New System.Drawing.Size(112, 18)
        Me.CHKbaseline.TabIndex = 262
        Me.CHKbaseline.Text = "Show Baseline"
        Me.CHKbaseline.UseVisualStyleBackColor = False
        '
        'CHKShowSummary
        '
        Me.CHKShowSummary.AutoSize = True
        Me.CHKShowSummary.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKShowSummary.Location = New System.Drawing.Point(631, 320)
        Me.CHKShowSummary.Name = "CHKShowSummary"
        Me.CHKShowSummary.Size = New System.Drawing.Size(109, 19)
        Me.CHKShowSummary.TabIndex = 267
        Me.CHKShowSummary.Text = "Show Summary"
        Me.CHKShowSummary.UseVisualStyleBackColor = True
        '
        'CBsymbologyfield
        '
        Me.CBsymbologyfield.BackColor = System.Drawing.SystemColors.Window
        Me.CBsymbologyfield.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBsymbologyfield.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBsymbologyfield.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBsymbologyfield.Items.AddRange(New Object() {"Number 1", "Number 2", "Number 3", "Number 4", "Number 5", "Number 6", "Number 7", "Number 8", "Number 9", "Number 10", "Number 11", "Number 12", "Number 13", "Number 14", "Number 15", "Number 16", "Number 17", "Number 18", "Number 19", "Number 20", "Outline Code 1", "Outline Code 2", "Outline Code 3", "Outline Code 4", "Outline Code 5", "Outline Code 6", "Outline Code 7", "Outline Code 8", "Outline Code 9", "Outline Code 10", "Text 1", "Text 2", "Text 3", "Text 4", "Text 5", "Text 6", "Text 7", "Text 8", "Text 9", "Text 10", "Text 11", "Text 12", "Text 13", "Text 14", "Text 15", "Text 16", "Text 17", "Text 18", "Text 19", "Text 20", "Text 21", "Text 22", "Text 23", "Text 24", "Text 25", "Text 26", "Text 27", "Text 28", "Text 29", "Text 30"})
        Me.CBsymbologyfield.Location = New System.Drawing.Point(672, 248)
        Me.CBsymbologyfield.Name = "CBsymbologyfield"
        Me.CBsymbologyfield.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBsymbologyfield.Size = New System.Drawing.Size(109, 23)
        Me.CBsymbologyfield.TabIndex = 259
        Me.CBsymbologyfield.Text = "Number 2"
        '
        'CBToolboxrow
        '
        Me.CBToolboxrow.BackColor = System.Drawing.SystemColors.Window
        Me.CBToolboxrow.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBToolboxrow.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBToolboxrow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBToolboxrow.Items.AddRange(New Object() {"Number 1", "Number 2", "Number 3", "Number 4", "Number 5", "Number 6", "Number 7", "Number 8", "Number 9", "Number 10", "Number 11", "Number 12", "Number 13", "Number 14", "Number 15", "Number 16", "Number 17", "Number 18", "Number 19", "Number 20", "Outline Code 1", "Outline Code 2", "Outline Code 3", "Outline Code 4", "Outline Code 5", "Outline Code 6", "Outline Code 7", "Outline Code 8", "Outline Code 9", "Outline Code 10", "Text 1", "Text 2", "Text 3", "Text 4", "Text 5", "Text 6", "Text 7", "Text 8", "Text 9", "Text 10", "Text 11", "Text 12", "Text 13", "Text 14", "Text 15", "Text 16", "Text 17", "Text 18", "Text 19", "Text 20", "Text 21", "Text 22", "Text 23", "Text 24", "Text 25", "Text 26", "Text 27", "Text 28", "Text 29", "Text 30"})
        Me.CBToolboxrow.Location = New System.Drawing.Point(672, 284)
        Me.CBToolboxrow.Name = "CBToolboxrow"
        Me.CBToolboxrow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBToolboxrow.Size = New System.Drawing.Size(109, 23)
        Me.CBToolboxrow.TabIndex = 261
        Me.CBToolboxrow.Text = "Number 3"
        '
        'MilestonesRowLabel
        '
        Me.MilestonesRowLabel.BackColor = System.Drawing.Color.Transparent
        Me.MilestonesRowLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.MilestonesRowLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MilestonesRowLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MilestonesRowLabel.Location = New System.Drawing.Point(575, 216)
        Me.MilestonesRowLabel.Name = "MilestonesRowLabel"
        Me.MilestonesRowLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MilestonesRowLabel.Size = New System.Drawing.Size(87, 18)
        Me.MilestonesRowLabel.TabIndex = 268
        Me.MilestonesRowLabel.Text = "Milestones row"
        Me.MilestonesRowLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CHKSetIndBar
        '
        Me.CHKSetIndBar.AutoSize = True
        Me.CHKSetIndBar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKSetIndBar.Location = New System.Drawing.Point(631, 265)
        Me.CHKSetIndBar.Name = "CHKSetIndBar"
        Me.CHKSetIndBar.Size = New System.Drawing.Size(130, 19)
        Me.CHKSetIndBar.TabIndex = 260
        Me.CHKSetIndBar.Text = "Set % for indiv. bars"
        Me.CHKSetIndBar.UseVisualStyleBackColor = True
        '
        'Symbologylabel
        '
        Me.Symbologylabel.BackColor = System.Drawing.Color.Transparent
        Me.Symbologylabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Symbologylabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Symbologylabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Symbologylabel.Location = New System.Drawing.Point(572, 250)
        Me.Symbologylabel.Name = "Symbologylabel"
        Me.Symbologylabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Symbologylabel.Size = New System.Drawing.Size(90, 18)
        Me.Symbologylabel.TabIndex = 269
        Me.Symbologylabel.Text = "Symbology"
        Me.Symbologylabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'StatusDateFieldLabel
        '
        Me.StatusDateFieldLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusDateFieldLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusDateFieldLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StatusDateFieldLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StatusDateFieldLabel.Location = New System.Drawing.Point(585, 320)
        Me.StatusDateFieldLabel.Name = "StatusDateFieldLabel"
        Me.StatusDateFieldLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusDateFieldLabel.Size = New System.Drawing.Size(77, 18)
        Me.StatusDateFieldLabel.TabIndex = 271
        Me.StatusDateFieldLabel.Text = "Status Field"
        Me.StatusDateFieldLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ToolboxRowLabel
        '
        Me.ToolboxRowLabel.BackColor = System.Drawing.Color.Transparent
        Me.ToolboxRowLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ToolboxRowLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolboxRowLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolboxRowLabel.Location = New System.Drawing.Point(572, 285)
        Me.ToolboxRowLabel.Name = "ToolboxRowLabel"
        Me.ToolboxRowLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolboxRowLabel.Size = New System.Drawing.Size(90, 18)
        Me.ToolboxRowLabel.TabIndex = 270
        Me.ToolboxRowLabel.Text = "Toolbox row"
        Me.ToolboxRowLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBStatusDateField
        '
        Me.CBStatusDateField.BackColor = System.Drawing.SystemColors.Window
        Me.CBStatusDateField.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBStatusDateField.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBStatusDateField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBStatusDateField.Items.AddRange(New Object() {"None", "% Complete", "% Work Complete", "Physical % Complete", "Number 1", "Number 2", "Number 3", "Number 4", "Number 5", "Number 6", "Number 7", "Number 8", "Number 9", "Number 10", "Number 11", "Number 12", "Number 13", "Number 14", "Number 15", "Number 16", "Number 17", "Number 18", "Number 19", "Number 20", "Date 1", "Date 2", "Date 3", "Date 4", "Date 5", "Date 6", "Date 7", "Date 8", "Date 9", "Date 10", "Finish 1", "Finish 2", "Finish 3", "Finish 4", "Finish 5", "Finish 6", "Finish 7", "Finish 8", "Finish 9", "Finish 10"})
        Me.CBStatusDateField.Location = New System.Drawing.Point(672, 319)
        Me.CBStatusDateField.Name = "CBStatusDateField"
        Me.CBStatusDateField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBStatusDateField.Size = New System.Drawing.Size(109, 23)
        Me.CBStatusDateField.TabIndex = 263
        Me.CBStatusDateField.Text = "% Complete"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ErrorImage = Nothing
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(83, 115)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(458, 357)
        Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1.TabIndex = 264
        Me.Picture1.TabStop = False
        '
        'FormWizardCodedMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(861, 600)
        Me.Controls.Add(Me.TXTNext)
        Me.Controls.Add(Me.TXTBack)
        Me.Controls.Add(Me.TXTHelp)
        Me.Controls.Add(Me.TXTFinish)
        Me.Controls.Add(Me.TXTCancel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CHKShowNotesOnSchedule)
        Me.Controls.Add(Me.LabelSymbolNote)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.CBSymbolNote)
        Me.Controls.Add(Me.CBTitleField)
        Me.Controls.Add(Me.CBMilestonesRow)
        Me.Controls.Add(Me.TitleFieldLabel)
        Me.Controls.Add(Me.BTNGetTemplate)
        Me.Controls.Add(Me.CBCodeField)
        Me.Controls.Add(Me.Updownlength)
        Me.Controls.Add(Me.CodeFieldLabel)
        Me.Controls.Add(Me.CHKMatchingColors)
        Me.Controls.Add(Me.CustomTypeLabel)
        Me.Controls.Add(Me.CHKUseCustomTemplate)
        Me.Controls.Add(Me.CBcodedtype)
        Me.Controls.Add(Me.FinishTextLabel)
        Me.Controls.Add(Me.Lengthlabel)
        Me.Controls.Add(Me.CBfinishSymbolText)
        Me.Controls.Add(Me.BTNSetColors)
        Me.Controls.Add(Me.CHKbaseline)
        Me.Controls.Add(Me.CHKShowSummary)
        Me.Controls.Add(Me.CBsymbologyfield)
        Me.Controls.Add(Me.CBToolboxrow)
        Me.Controls.Add(Me.MilestonesRowLabel)
        Me.Controls.Add(Me.CHKSetIndBar)
        Me.Controls.Add(Me.Symbologylabel)
        Me.Controls.Add(Me.StatusDateFieldLabel)
        Me.Controls.Add(Me.ToolboxRowLabel)
        Me.Controls.Add(Me.CBStatusDateField)
        Me.Name = "FormWizardCodedMain"
        Me.Text = "FormWizardCodedMain"
        CType(Me.Updownlength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TXTNext As Label
    Friend WithEvents TXTBack As Label
    Friend WithEvents TXTHelp As Label
    Friend WithEvents TXTFinish As Label
    Friend WithEvents TXTCancel As Label
    Public WithEvents Label4 As Label
    Public WithEvents Label3 As Label
    Friend WithEvents CHKShowNotesOnSchedule As CheckBox
    Public WithEvents LabelSymbolNote As Label
    Public WithEvents Picture1 As PictureBox
    Public WithEvents CBSymbolNote As ComboBox
    Public WithEvents CBTitleField As ComboBox
    Public WithEvents CBMilestonesRow As ComboBox
    Public WithEvents TitleFieldLabel As Label
    Friend WithEvents BTNGetTemplate As Button
    Public WithEvents CBCodeField As ComboBox
    Friend WithEvents Updownlength As NumericUpDown
    Public WithEvents CodeFieldLabel As Label
    Public WithEvents CHKMatchingColors As CheckBox
    Friend WithEvents CustomTypeLabel As Label
    Friend WithEvents CHKUseCustomTemplate As CheckBox
    Friend WithEvents CBcodedtype As ComboBox
    Public WithEvents FinishTextLabel As Label
    Public WithEvents Lengthlabel As Label
    Public WithEvents CBfinishSymbolText As ComboBox
    Public WithEvents BTNSetColors As Button
    Public WithEvents CHKbaseline As CheckBox
    Friend WithEvents CHKShowSummary As CheckBox
    Public WithEvents CBsymbologyfield As ComboBox
    Public WithEvents CBToolboxrow As ComboBox
    Public WithEvents MilestonesRowLabel As Label
    Friend WithEvents CHKSetIndBar As CheckBox
    Public WithEvents Symbologylabel As Label
    Public WithEvents StatusDateFieldLabel As Label
    Public WithEvents ToolboxRowLabel As Label
    Public WithEvents CBStatusDateField As ComboBox
End Class
