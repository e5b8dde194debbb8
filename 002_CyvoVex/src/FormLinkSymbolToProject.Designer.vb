<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormLinkSymbolToProject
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
        Me.LBLSymbol = New System.Windows.Forms.Label()
        Me.GRPID = New System.Windows.Forms.GroupBox()
        Me.LBLTaskIDField = New System.Windows.Forms.Label()
        Me.CBTaskIDField = New System.Windows.Forms.ComboBox()
        Me.CHKUseKeyedUniqueID = New System.Windows.Forms.CheckBox()
        Me.TBKeyedUniqueID = New System.Windows.Forms.TextBox()
        Me.LBLNickname = New System.Windows.Forms.Label()
        Me.TBNickname = New System.Windows.Forms.TextBox()
        Me.GRPDate = New System.Windows.Forms.GroupBox()
        Me.CHKUpdateTextAndDates = New System.Windows.Forms.CheckBox()
        Me.LBLDateField = New System.Windows.Forms.Label()
        Me.CBDateField = New System.Windows.Forms.ComboBox()
        Me.GRPText = New System.Windows.Forms.GroupBox()
        Me.LBLSymbolTextLine1 = New System.Windows.Forms.Label()
        Me.CBSymbolTextLine1 = New System.Windows.Forms.ComboBox()
        Me.LBLSymbolTextLine2 = New System.Windows.Forms.Label()
        Me.CBSymbolTextLine2 = New System.Windows.Forms.ComboBox()
        Me.LBLSymbolTextLine3 = New System.Windows.Forms.Label()
        Me.CBSymbolTextLine3 = New System.Windows.Forms.ComboBox()
        Me.LBLSymbolNote = New System.Windows.Forms.Label()
        Me.CBSymbolNote = New System.Windows.Forms.ComboBox()
        Me.CHKTagSymbolTextAndNotes = New System.Windows.Forms.CheckBox()
        Me.WIZHELPBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZOKBUTTON = New System.Windows.Forms.Button()
        Me.GRPID.SuspendLayout()
        Me.GRPDate.SuspendLayout()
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
        Me.LBLTitle.Text = "Link a Milestones symbol to the active Project task"
        Me.LBLTitle.Name = "LBLTitle"
        '
        'LBLSymbol
        '
        Me.LBLSymbol.AutoSize = True
        Me.LBLSymbol.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LBLSymbol.Location = New System.Drawing.Point(14, 40)
        Me.LBLSymbol.Size = New System.Drawing.Size(200, 15)
        Me.LBLSymbol.TabIndex = 1
        Me.LBLSymbol.Text = "Milestones row:"
        Me.LBLSymbol.Name = "LBLSymbol"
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
        Me.GRPID.Location = New System.Drawing.Point(12, 62)
        Me.GRPID.Size = New System.Drawing.Size(340, 130)
        Me.GRPID.TabIndex = 2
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
        'GRPDate
        '
        Me.GRPDate.Controls.Add(Me.CHKUpdateTextAndDates)
        Me.GRPDate.Controls.Add(Me.LBLDateField)
        Me.GRPDate.Controls.Add(Me.CBDateField)
        Me.GRPDate.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GRPDate.Location = New System.Drawing.Point(364, 62)
        Me.GRPDate.Size = New System.Drawing.Size(340, 130)
        Me.GRPDate.TabIndex = 3
        Me.GRPDate.TabStop = False
        Me.GRPDate.Text = "Symbol date"
        Me.GRPDate.Name = "GRPDate"
        '
        'CHKUpdateTextAndDates
        '
        Me.CHKUpdateTextAndDates.AutoSize = True
        Me.CHKUpdateTextAndDates.Location = New System.Drawing.Point(10, 25)
        Me.CHKUpdateTextAndDates.Size = New System.Drawing.Size(200, 19)
        Me.CHKUpdateTextAndDates.TabIndex = 30
        Me.CHKUpdateTextAndDates.Text = "Update the symbol date and text from the task"
        Me.CHKUpdateTextAndDates.UseVisualStyleBackColor = True
        Me.CHKUpdateTextAndDates.Name = "CHKUpdateTextAndDates"
        '
        'LBLDateField
        '
        Me.LBLDateField.AutoSize = True
        Me.LBLDateField.Location = New System.Drawing.Point(10, 58)
        Me.LBLDateField.Size = New System.Drawing.Size(100, 15)
        Me.LBLDateField.TabIndex = 31
        Me.LBLDateField.Text = "Date field:"
        Me.LBLDateField.Name = "LBLDateField"
        '
        'CBDateField
        '
        Me.CBDateField.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBDateField.FormattingEnabled = True
        Me.CBDateField.Location = New System.Drawing.Point(150, 55)
        Me.CBDateField.Size = New System.Drawing.Size(175, 23)
        Me.CBDateField.TabIndex = 32
        Me.CBDateField.Name = "CBDateField"
        '
        'GRPText
        '
        Me.GRPText.Controls.Add(Me.LBLSymbolTextLine1)
        Me.GRPText.Controls.Add(Me.CBSymbolTextLine1)
        Me.GRPText.Controls.Add(Me.LBLSymbolTextLine2)
        Me.GRPText.Controls.Add(Me.CBSymbolTextLine2)
        Me.GRPText.Controls.Add(Me.LBLSymbolTextLine3)
        Me.GRPText.Controls.Add(Me.CBSymbolTextLine3)
        Me.GRPText.Controls.Add(Me.LBLSymbolNote)
        Me.GRPText.Controls.Add(Me.CBSymbolNote)
        Me.GRPText.Controls.Add(Me.CHKTagSymbolTextAndNotes)
        Me.GRPText.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GRPText.Location = New System.Drawing.Point(12, 202)
        Me.GRPText.Size = New System.Drawing.Size(692, 150)
        Me.GRPText.TabIndex = 4
        Me.GRPText.TabStop = False
        Me.GRPText.Text = "Symbol text and notes"
        Me.GRPText.Name = "GRPText"
        '
        'LBLSymbolTextLine1
        '
        Me.LBLSymbolTextLine1.AutoSize = True
        Me.LBLSymbolTextLine1.Location = New System.Drawing.Point(10, 25)
        Me.LBLSymbolTextLine1.Size = New System.Drawing.Size(100, 15)
        Me.LBLSymbolTextLine1.TabIndex = 40
        Me.LBLSymbolTextLine1.Text = "Text line 1:"
        Me.LBLSymbolTextLine1.Name = "LBLSymbolTextLine1"
        '
        'CBSymbolTextLine1
        '
        Me.CBSymbolTextLine1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBSymbolTextLine1.FormattingEnabled = True
        Me.CBSymbolTextLine1.Location = New System.Drawing.Point(110, 22)
        Me.CBSymbolTextLine1.Size = New System.Drawing.Size(190, 23)
        Me.CBSymbolTextLine1.TabIndex = 41
        Me.CBSymbolTextLine1.Name = "CBSymbolTextLine1"
        '
        'LBLSymbolTextLine2
        '
        Me.LBLSymbolTextLine2.AutoSize = True
        Me.LBLSymbolTextLine2.Location = New System.Drawing.Point(10, 53)
        Me.LBLSymbolTextLine2.Size = New System.Drawing.Size(100, 15)
        Me.LBLSymbolTextLine2.TabIndex = 42
        Me.LBLSymbolTextLine2.Text = "Text line 2:"
        Me.LBLSymbolTextLine2.Name = "LBLSymbolTextLine2"
        '
        'CBSymbolTextLine2
        '
        Me.CBSymbolTextLine2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBSymbolTextLine2.FormattingEnabled = True
        Me.CBSymbolTextLine2.Location = New System.Drawing.Point(110, 50)
        Me.CBSymbolTextLine2.Size = New System.Drawing.Size(190, 23)
        Me.CBSymbolTextLine2.TabIndex = 43
        Me.CBSymbolTextLine2.Name = "CBSymbolTextLine2"
        '
        'LBLSymbolTextLine3
        '
        Me.LBLSymbolTextLine3.AutoSize = True
        Me.LBLSymbolTextLine3.Location = New System.Drawing.Point(10, 81)
        Me.LBLSymbolTextLine3.Size = New System.Drawing.Size(100, 15)
        Me.LBLSymbolTextLine3.TabIndex = 44
        Me.LBLSymbolTextLine3.Text = "Text line 3:"
        Me.LBLSymbolTextLine3.Name = "LBLSymbolTextLine3"
        '
        'CBSymbolTextLine3
        '
        Me.CBSymbolTextLine3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBSymbolTextLine3.FormattingEnabled = True
        Me.CBSymbolTextLine3.Location = New System.Drawing.Point(110, 78)
        Me.CBSymbolTextLine3.Size = New System.Drawing.Size(190, 23)
        Me.CBSymbolTextLine3.TabIndex = 45
        Me.CBSymbolTextLine3.Name = "CBSymbolTextLine3"
        '
        'LBLSymbolNote
        '
        Me.LBLSymbolNote.AutoSize = True
        Me.LBLSymbolNote.Location = New System.Drawing.Point(10, 109)
        Me.LBLSymbolNote.Size = New System.Drawing.Size(100, 15)
        Me.LBLSymbolNote.TabIndex = 46
        Me.LBLSymbolNote.Text = "Note:"
        Me.LBLSymbolNote.Name = "LBLSymbolNote"
        '
        'CBSymbolNote
        '
        Me.CBSymbolNote.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBSymbolNote.FormattingEnabled = True
        Me.CBSymbolNote.Location = New System.Drawing.Point(110, 106)
        Me.CBSymbolNote.Size = New System.Drawing.Size(190, 23)
        Me.CBSymbolNote.TabIndex = 47
        Me.CBSymbolNote.Name = "CBSymbolNote"
        '
        'CHKTagSymbolTextAndNotes
        '
        Me.CHKTagSymbolTextAndNotes.AutoSize = True
        Me.CHKTagSymbolTextAndNotes.Location = New System.Drawing.Point(360, 22)
        Me.CHKTagSymbolTextAndNotes.Size = New System.Drawing.Size(200, 19)
        Me.CHKTagSymbolTextAndNotes.TabIndex = 50
        Me.CHKTagSymbolTextAndNotes.Text = "Tag the symbol with these text and note fields"
        Me.CHKTagSymbolTextAndNotes.UseVisualStyleBackColor = True
        Me.CHKTagSymbolTextAndNotes.Name = "CHKTagSymbolTextAndNotes"
        '
        'WIZHELPBUTTON
        '
        Me.WIZHELPBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZHELPBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZHELPBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZHELPBUTTON.Location = New System.Drawing.Point(12, 365)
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
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(506, 365)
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
        Me.WIZOKBUTTON.Location = New System.Drawing.Point(608, 365)
        Me.WIZOKBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZOKBUTTON.TabIndex = 92
        Me.WIZOKBUTTON.Text = "ok"
        Me.WIZOKBUTTON.UseVisualStyleBackColor = True
        Me.WIZOKBUTTON.Name = "WIZOKBUTTON"
        '
        'FormLinkSymbolToProject
        '
        Me.AcceptButton = Me.WIZOKBUTTON
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.WIZCANCELBUTTON
        Me.ClientSize = New System.Drawing.Size(716, 405)
        Me.ControlBox = False
        Me.Controls.Add(Me.LBLTitle)
        Me.Controls.Add(Me.LBLSymbol)
        Me.Controls.Add(Me.GRPID)
        Me.Controls.Add(Me.GRPDate)
        Me.Controls.Add(Me.GRPText)
        Me.Controls.Add(Me.WIZHELPBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZOKBUTTON)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormLinkSymbolToProject"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Link a symbol"
        Me.TopMost = True
        Me.GRPID.ResumeLayout(False)
        Me.GRPID.PerformLayout()
        Me.GRPDate.ResumeLayout(False)
        Me.GRPDate.PerformLayout()
        Me.GRPText.ResumeLayout(False)
        Me.GRPText.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBLTitle As System.Windows.Forms.Label
    Friend WithEvents LBLSymbol As System.Windows.Forms.Label
    Friend WithEvents GRPID As System.Windows.Forms.GroupBox
    Friend WithEvents LBLTaskIDField As System.Windows.Forms.Label
    Friend WithEvents CBTaskIDField As System.Windows.Forms.ComboBox
    Friend WithEvents CHKUseKeyedUniqueID As System.Windows.Forms.CheckBox
    Friend WithEvents TBKeyedUniqueID As System.Windows.Forms.TextBox
    Friend WithEvents LBLNickname As System.Windows.Forms.Label
    Friend WithEvents TBNickname As System.Windows.Forms.TextBox
    Friend WithEvents GRPDate As System.Windows.Forms.GroupBox
    Friend WithEvents CHKUpdateTextAndDates As System.Windows.Forms.CheckBox
    Friend WithEvents LBLDateField As System.Windows.Forms.Label
    Friend WithEvents CBDateField As System.Windows.Forms.ComboBox
    Friend WithEvents GRPText As System.Windows.Forms.GroupBox
    Friend WithEvents LBLSymbolTextLine1 As System.Windows.Forms.Label
    Friend WithEvents CBSymbolTextLine1 As System.Windows.Forms.ComboBox
    Friend WithEvents LBLSymbolTextLine2 As System.Windows.Forms.Label
    Friend WithEvents CBSymbolTextLine2 As System.Windows.Forms.ComboBox
    Friend WithEvents LBLSymbolTextLine3 As System.Windows.Forms.Label
    Friend WithEvents CBSymbolTextLine3 As System.Windows.Forms.ComboBox
    Friend WithEvents LBLSymbolNote As System.Windows.Forms.Label
    Friend WithEvents CBSymbolNote As System.Windows.Forms.ComboBox
    Friend WithEvents CHKTagSymbolTextAndNotes As System.Windows.Forms.CheckBox
    Friend WithEvents WIZHELPBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZOKBUTTON As System.Windows.Forms.Button
End Class
