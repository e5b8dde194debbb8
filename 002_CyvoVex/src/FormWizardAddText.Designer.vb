<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardAddText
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardAddText))
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.CBFinishSymbolTextLine3 = New System.Windows.Forms.ComboBox
        Me.CBFinishSymbolTextLine2 = New System.Windows.Forms.ComboBox
        Me.CBStartSymbolTextLine3 = New System.Windows.Forms.ComboBox
        Me.CBStartSymbolTextLine2 = New System.Windows.Forms.ComboBox
        Me.CBFinishSymbolTextLine1 = New System.Windows.Forms.ComboBox
        Me.CBStartSymbolTextLine1 = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CHKShowNotesOnSchedule = New System.Windows.Forms.CheckBox
        Me.CBSymbolNoteFinish = New System.Windows.Forms.ComboBox
        Me.CBStartSymbolNote = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.NEXTBUTTON = New System.Windows.Forms.Button
        Me.BACKBUTTON = New System.Windows.Forms.Button
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(22, 71)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(53, 18)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "Line 3:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(18, 74)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(53, 18)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "Line 3:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(18, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(53, 18)
        Me.Label7.TabIndex = 51
        Me.Label7.Text = "Line 2:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(22, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(53, 18)
        Me.Label6.TabIndex = 50
        Me.Label6.Text = "Line 2:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(18, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(53, 18)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "Line 1:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(22, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(53, 18)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "Line 1:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBFinishSymbolTextLine3
        '
        Me.CBFinishSymbolTextLine3.BackColor = System.Drawing.SystemColors.Window
        Me.CBFinishSymbolTextLine3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBFinishSymbolTextLine3.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CBFinishSymbolTextLine3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBFinishSymbolTextLine3.Location = New System.Drawing.Point(75, 73)
        Me.CBFinishSymbolTextLine3.Name = "CBFinishSymbolTextLine3"
        Me.CBFinishSymbolTextLine3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBFinishSymbolTextLine3.Size = New System.Drawing.Size(225, 21)
        Me.CBFinishSymbolTextLine3.TabIndex = 6
        Me.CBFinishSymbolTextLine3.Tag = ""
        Me.CBFinishSymbolTextLine3.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBFinishSymbolTextLine3, "Choose the Microsoft Project field " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to be shown as" & _
                " symbol text for the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "finish symbol.")
        '
        'CBFinishSymbolTextLine2
        '
        Me.CBFinishSymbolTextLine2.BackColor = System.Drawing.SystemColors.Window
        Me.CBFinishSymbolTextLine2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBFinishSymbolTextLine2.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CBFinishSymbolTextLine2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBFinishSymbolTextLine2.Location = New System.Drawing.Point(75, 50)
        Me.CBFinishSymbolTextLine2.Name = "CBFinishSymbolTextLine2"
        Me.CBFinishSymbolTextLine2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBFinishSymbolTextLine2.Size = New System.Drawing.Size(225, 21)
        Me.CBFinishSymbolTextLine2.TabIndex = 5
        Me.CBFinishSymbolTextLine2.Tag = ""
        Me.CBFinishSymbolTextLine2.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBFinishSymbolTextLine2, "Choose the Microsoft Project field " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to be shown as" & _
                " symbol text for the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "finish symbol.")
        '
        'CBStartSymbolTextLine3
        '
        Me.CBStartSymbolTextLine3.BackColor = System.Drawing.SystemColors.Window
        Me.CBStartSymbolTextLine3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBStartSymbolTextLine3.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CBStartSymbolTextLine3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBStartSymbolTextLine3.Location = New System.Drawing.Point(75, 70)
        Me.CBStartSymbolTextLine3.Name = "CBStartSymbolTextLine3"
        Me.CBStartSymbolTextLine3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBStartSymbolTextLine3.Size = New System.Drawing.Size(232, 21)
        Me.CBStartSymbolTextLine3.TabIndex = 3
        Me.CBStartSymbolTextLine3.Tag = ""
        Me.CBStartSymbolTextLine3.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBStartSymbolTextLine3, "Choose the Microsoft Project field " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to be shown as" & _
                " symbol text for the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "start symbol.")
        '
        'CBStartSymbolTextLine2
        '
        Me.CBStartSymbolTextLine2.BackColor = System.Drawing.SystemColors.Window
        Me.CBStartSymbolTextLine2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBStartSymbolTextLine2.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CBStartSymbolTextLine2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBStartSymbolTextLine2.Location = New System.Drawing.Point(75, 47)
        Me.CBStartSymbolTextLine2.Name = "CBStartSymbolTextLine2"
        Me.CBStartSymbolTextLine2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBStartSymbolTextLine2.Size = New System.Drawing.Size(232, 21)
        Me.CBStartSymbolTextLine2.TabIndex = 2
        Me.CBStartSymbolTextLine2.Tag = ""
        Me.CBStartSymbolTextLine2.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBStartSymbolTextLine2, "Choose the Microsoft Project field " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to be shown as" & _
                " symbol text for the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "start symbol.")
        '
        'CBFinishSymbolTextLine1
        '
        Me.CBFinishSymbolTextLine1.BackColor = System.Drawing.SystemColors.Window
        Me.CBFinishSymbolTextLine1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBFinishSymbolTextLine1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CBFinishSymbolTextLine1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBFinishSymbolTextLine1.Location = New System.Drawing.Point(75, 27)
        Me.CBFinishSymbolTextLine1.Name = "CBFinishSymbolTextLine1"
        Me.CBFinishSymbolTextLine1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBFinishSymbolTextLine1.Size = New System.Drawing.Size(225, 21)
        Me.CBFinishSymbolTextLine1.TabIndex = 4
        Me.CBFinishSymbolTextLine1.Tag = ""
        Me.CBFinishSymbolTextLine1.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBFinishSymbolTextLine1, "Choose the Microsoft Project field " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to be shown as" & _
                " symbol text for the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "finish symbol.")
        '
        'CBStartSymbolTextLine1
        '
        Me.CBStartSymbolTextLine1.BackColor = System.Drawing.SystemColors.Window
        Me.CBStartSymbolTextLine1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBStartSymbolTextLine1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CBStartSymbolTextLine1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBStartSymbolTextLine1.Location = New System.Drawing.Point(75, 24)
        Me.CBStartSymbolTextLine1.Name = "CBStartSymbolTextLine1"
        Me.CBStartSymbolTextLine1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBStartSymbolTextLine1.Size = New System.Drawing.Size(232, 21)
        Me.CBStartSymbolTextLine1.TabIndex = 1
        Me.CBStartSymbolTextLine1.Tag = ""
        Me.CBStartSymbolTextLine1.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBStartSymbolTextLine1, "Choose the Microsoft Project field " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to be shown as" & _
                " symbol text for the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " start symbol.")
        Me.ToolTip1.IsBalloon = True
        '
        'CHKShowNotesOnSchedule
        '
        Me.CHKShowNotesOnSchedule.AutoSize = True
        Me.CHKShowNotesOnSchedule.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.CHKShowNotesOnSchedule.Location = New System.Drawing.Point(76, 651)
        Me.CHKShowNotesOnSchedule.Name = "CHKShowNotesOnSchedule"
        Me.CHKShowNotesOnSchedule.Size = New System.Drawing.Size(89, 18)
        Me.CHKShowNotesOnSchedule.TabIndex = 9
        Me.CHKShowNotesOnSchedule.Text = "Show notes"
        Me.ToolTip1.SetToolTip(Me.CHKShowNotesOnSchedule, "Choose to display notes on the schedule.  If un-checked, notes will still be adde" & _
                "d but not shown.")
        Me.CHKShowNotesOnSchedule.UseVisualStyleBackColor = True
        '
        'CBSymbolNoteFinish
        '
        Me.CBSymbolNoteFinish.BackColor = System.Drawing.SystemColors.Window
        Me.CBSymbolNoteFinish.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBSymbolNoteFinish.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CBSymbolNoteFinish.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBSymbolNoteFinish.Location = New System.Drawing.Point(75, 96)
        Me.CBSymbolNoteFinish.Name = "CBSymbolNoteFinish"
        Me.CBSymbolNoteFinish.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBSymbolNoteFinish.Size = New System.Drawing.Size(225, 21)
        Me.CBSymbolNoteFinish.TabIndex = 8
        Me.CBSymbolNoteFinish.Tag = "cbSymbolText2"
        Me.CBSymbolNoteFinish.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBSymbolNoteFinish, "Choose the Microsoft Project field " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to be shown as" & _
                " a symbol note for the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "finish symbol.")
        '
        'CBStartSymbolNote
        '
        Me.CBStartSymbolNote.BackColor = System.Drawing.SystemColors.Window
        Me.CBStartSymbolNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBStartSymbolNote.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CBStartSymbolNote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBStartSymbolNote.Location = New System.Drawing.Point(75, 93)
        Me.CBStartSymbolNote.Name = "CBStartSymbolNote"
        Me.CBStartSymbolNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBStartSymbolNote.Size = New System.Drawing.Size(232, 21)
        Me.CBStartSymbolNote.TabIndex = 7
        Me.CBStartSymbolNote.Tag = "cbSymbolText1"
        Me.CBStartSymbolNote.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBStartSymbolNote, "Choose the Microsoft Project field " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to be shown as" & _
                " a symbol note for the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "start symbol.")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label11.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label11.Location = New System.Drawing.Point(139, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(450, 23)
        Me.Label11.TabIndex = 180
        Me.Label11.Text = "Project to Milestones Wizard - Add symbol text and notes"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(22, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(53, 18)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Note:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(18, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(53, 18)
        Me.Label5.TabIndex = 245
        Me.Label5.Text = "Note:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.White
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox5.ErrorImage = Nothing
        Me.PictureBox5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureBox5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.InitialImage = CType(resources.GetObject("PictureBox5.InitialImage"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(329, 225)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureBox5.Size = New System.Drawing.Size(332, 246)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 250
        Me.PictureBox5.TabStop = False
        '
        'NEXTBUTTON
        '
        Me.NEXTBUTTON.FlatAppearance.BorderSize = 0
        Me.NEXTBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NEXTBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NEXTBUTTON.Location = New System.Drawing.Point(609, 670)
        Me.NEXTBUTTON.Name = "NEXTBUTTON"
        Me.NEXTBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.NEXTBUTTON.TabIndex = 251
        Me.NEXTBUTTON.Text = "next >>"
        Me.NEXTBUTTON.UseVisualStyleBackColor = True
        '
        'BACKBUTTON
        '
        Me.BACKBUTTON.FlatAppearance.BorderSize = 0
        Me.BACKBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BACKBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BACKBUTTON.Location = New System.Drawing.Point(16, 670)
        Me.BACKBUTTON.Name = "BACKBUTTON"
        Me.BACKBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.BACKBUTTON.TabIndex = 252
        Me.BACKBUTTON.Text = "<< back"
        Me.BACKBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(218, 670)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZCANCELBUTTON.TabIndex = 254
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(420, 670)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZFINISHBUTTON.TabIndex = 255
        Me.WIZFINISHBUTTON.Text = "finish"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.CBStartSymbolNote)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.CBStartSymbolTextLine3)
        Me.GroupBox1.Controls.Add(Me.CBStartSymbolTextLine2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CBStartSymbolTextLine1)
        Me.GroupBox1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(16, 513)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(319, 132)
        Me.GroupBox1.TabIndex = 256
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Start text and notes"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.CBSymbolNoteFinish)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.CBFinishSymbolTextLine1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.CBFinishSymbolTextLine2)
        Me.GroupBox2.Controls.Add(Me.CBFinishSymbolTextLine3)
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.GroupBox2.Location = New System.Drawing.Point(393, 513)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(319, 132)
        Me.GroupBox2.TabIndex = 257
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Finish text and notes"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(16, 42)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(696, 461)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 258
        Me.PictureBox1.TabStop = False
        '
        'FormWizardAddText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(728, 706)
        Me.ControlBox = False
        Me.Controls.Add(Me.CHKShowNotesOnSchedule)
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.BACKBUTTON)
        Me.Controls.Add(Me.NEXTBUTTON)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormWizardAddText"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents CBFinishSymbolTextLine3 As System.Windows.Forms.ComboBox
    Public WithEvents CBFinishSymbolTextLine2 As System.Windows.Forms.ComboBox
    Public WithEvents CBStartSymbolTextLine3 As System.Windows.Forms.ComboBox
    Public WithEvents CBStartSymbolTextLine2 As System.Windows.Forms.ComboBox
    Public WithEvents CBFinishSymbolTextLine1 As System.Windows.Forms.ComboBox
    Public WithEvents CBStartSymbolTextLine1 As System.Windows.Forms.ComboBox
    Friend WithEvents CHKShowNotesOnSchedule As System.Windows.Forms.CheckBox
    Public WithEvents CBSymbolNoteFinish As System.Windows.Forms.ComboBox
    Public WithEvents CBStartSymbolNote As System.Windows.Forms.ComboBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents NEXTBUTTON As System.Windows.Forms.Button
    Friend WithEvents BACKBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
#End Region
End Class
