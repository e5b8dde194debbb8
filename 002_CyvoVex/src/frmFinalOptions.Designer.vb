<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFinalOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents picture2 As System.Windows.Forms.PictureBox
    Public WithEvents Picture3 As System.Windows.Forms.Panel
    Public WithEvents btnMainMenu As System.Windows.Forms.Button
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents btnBack As System.Windows.Forms.Button
    Public WithEvents btnNext As System.Windows.Forms.Button
    Public WithEvents btnFinish As System.Windows.Forms.Button
    Public WithEvents Picture4 As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFinalOptions))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnMainMenu = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnFinish = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.cbPaperSizes = New System.Windows.Forms.ComboBox
        Me.tbpagesizex = New System.Windows.Forms.TextBox
        Me.tbpagesizey = New System.Windows.Forms.TextBox
        Me.updownLinesPerPage = New System.Windows.Forms.NumericUpDown
        Me.chkreducerows = New System.Windows.Forms.CheckBox
        Me.chkSetBestFit = New System.Windows.Forms.CheckBox
        Me.chkLegend = New System.Windows.Forms.CheckBox
        Me.btnButton1 = New System.Windows.Forms.Button
        Me.picture2 = New System.Windows.Forms.PictureBox
        Me.Picture3 = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Li = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Picture4 = New System.Windows.Forms.Panel
        CType(Me.updownLinesPerPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Picture4.SuspendLayout()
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
        Me.btnMainMenu.Location = New System.Drawing.Point(351, 10)
        Me.btnMainMenu.Name = "btnMainMenu"
        Me.btnMainMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMainMenu.Size = New System.Drawing.Size(64, 22)
        Me.btnMainMenu.TabIndex = 3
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
        Me.btnCancel.TabIndex = 2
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
        Me.btnBack.TabIndex = 4
        Me.btnBack.Text = "< Back"
        Me.ToolTip1.SetToolTip(Me.btnBack, "Previous Screen")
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
        Me.btnNext.TabIndex = 5
        Me.btnNext.Text = "Next >"
        Me.ToolTip1.SetToolTip(Me.btnNext, "Next Screen")
        Me.btnNext.UseVisualStyleBackColor = False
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
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Get help for this wizard panel.")
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'cbPaperSizes
        '
        Me.cbPaperSizes.BackColor = System.Drawing.SystemColors.Window
        Me.cbPaperSizes.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbPaperSizes.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPaperSizes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbPaperSizes.Items.AddRange(New Object() {"Letter Size(11 by 8.5 in)", "Legal Size(14 by 8.5 in)", "Ansi B(17 by 11 in)", "Ansi C(22 by 27 in)", "Ansi D(34 by 22 in)", "Ansi E(44 by 34 in)", "A4(29.7 by 21 cm)", "A3(42 by 29.7 cm)", "A2(59.4 by 43 cm)", "A1(84.1 by 59.4 cm)", "A0(118 by 84.1 cm)", "Executive Size(10.75 by 7.25 in)"})
        Me.cbPaperSizes.Location = New System.Drawing.Point(22, 21)
        Me.cbPaperSizes.Name = "cbPaperSizes"
        Me.cbPaperSizes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbPaperSizes.Size = New System.Drawing.Size(229, 21)
        Me.cbPaperSizes.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.cbPaperSizes, "List of paper sizes.  Note that if " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the width chosen is not large enough" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for the columns selected, then the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "width will be increased.")
        '
        'tbpagesizex
        '
        Me.tbpagesizex.AcceptsReturn = True
        Me.tbpagesizex.BackColor = System.Drawing.SystemColors.Window
        Me.tbpagesizex.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbpagesizex.Enabled = False
        Me.tbpagesizex.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tbpagesizex.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbpagesizex.Location = New System.Drawing.Point(158, 58)
        Me.tbpagesizex.MaxLength = 0
        Me.tbpagesizex.Name = "tbpagesizex"
        Me.tbpagesizex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbpagesizex.Size = New System.Drawing.Size(93, 23)
        Me.tbpagesizex.TabIndex = 42
        Me.tbpagesizex.Tag = "pagesizex"
        Me.tbpagesizex.Text = "11.0"
        Me.ToolTip1.SetToolTip(Me.tbpagesizex, "The width of the resulting " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Milestones Professional chart.")
        '
        'tbpagesizey
        '
        Me.tbpagesizey.AcceptsReturn = True
        Me.tbpagesizey.BackColor = System.Drawing.SystemColors.Window
        Me.tbpagesizey.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbpagesizey.Enabled = False
        Me.tbpagesizey.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tbpagesizey.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbpagesizey.Location = New System.Drawing.Point(161, 92)
        Me.tbpagesizey.MaxLength = 0
        Me.tbpagesizey.Name = "tbpagesizey"
        Me.tbpagesizey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbpagesizey.Size = New System.Drawing.Size(90, 23)
        Me.tbpagesizey.TabIndex = 41
        Me.tbpagesizey.Tag = "pagesizey"
        Me.tbpagesizey.Text = "8.5"
        Me.ToolTip1.SetToolTip(Me.tbpagesizey, "The height of the resulting " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Milestones Professional chart.")
        '
        'updownLinesPerPage
        '
        Me.updownLinesPerPage.BackColor = System.Drawing.Color.White
        Me.updownLinesPerPage.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.updownLinesPerPage.Location = New System.Drawing.Point(232, 45)
        Me.updownLinesPerPage.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.updownLinesPerPage.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.updownLinesPerPage.Name = "updownLinesPerPage"
        Me.updownLinesPerPage.Size = New System.Drawing.Size(43, 23)
        Me.updownLinesPerPage.TabIndex = 46
        Me.updownLinesPerPage.ThousandsSeparator = True
        Me.ToolTip1.SetToolTip(Me.updownLinesPerPage, "The number of rows per page on " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Milestones Professional schedule.")
        Me.updownLinesPerPage.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'chkreducerows
        '
        Me.chkreducerows.BackColor = System.Drawing.Color.Transparent
        Me.chkreducerows.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkreducerows.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkreducerows.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkreducerows.Location = New System.Drawing.Point(180, 89)
        Me.chkreducerows.Name = "chkreducerows"
        Me.chkreducerows.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkreducerows.Size = New System.Drawing.Size(128, 40)
        Me.chkreducerows.TabIndex = 44
        Me.chkreducerows.Tag = "showlegend"
        Me.chkreducerows.Text = "Reduce row height if possible"
        Me.ToolTip1.SetToolTip(Me.chkreducerows, "This works with Set Best Fit.  If a row " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "does not require the height it currently " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "has, then it will be made shorter to " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "conserve space on the Milestones " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Professional schedule.")
        Me.chkreducerows.UseVisualStyleBackColor = False
        '
        'chkSetBestFit
        '
        Me.chkSetBestFit.BackColor = System.Drawing.Color.Transparent
        Me.chkSetBestFit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkSetBestFit.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSetBestFit.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkSetBestFit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSetBestFit.Location = New System.Drawing.Point(35, 98)
        Me.chkSetBestFit.Name = "chkSetBestFit"
        Me.chkSetBestFit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSetBestFit.Size = New System.Drawing.Size(129, 22)
        Me.chkSetBestFit.TabIndex = 43
        Me.chkSetBestFit.Tag = "showlegend"
        Me.chkSetBestFit.Text = "Best fit for rows"
        Me.ToolTip1.SetToolTip(Me.chkSetBestFit, "After the information is imported " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "from Microsoft Project, Milestones " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Professional will make sure all " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "column text is visible by adjusting " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "heights of individual rows as required.")
        Me.chkSetBestFit.UseVisualStyleBackColor = False
        '
        'chkLegend
        '
        Me.chkLegend.BackColor = System.Drawing.Color.Transparent
        Me.chkLegend.Checked = True
        Me.chkLegend.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLegend.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLegend.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkLegend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLegend.Location = New System.Drawing.Point(35, 25)
        Me.chkLegend.Name = "chkLegend"
        Me.chkLegend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLegend.Size = New System.Drawing.Size(131, 17)
        Me.chkLegend.TabIndex = 42
        Me.chkLegend.Tag = "showlegend"
        Me.chkLegend.Text = "Show the Legend"
        Me.ToolTip1.SetToolTip(Me.chkLegend, "Choose whether or not " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to display a legend.")
        Me.chkLegend.UseVisualStyleBackColor = False
        '
        'btnButton1
        '
        Me.btnButton1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnButton1.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnButton1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnButton1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnButton1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnButton1.Location = New System.Drawing.Point(174, 10)
        Me.btnButton1.Name = "btnButton1"
        Me.btnButton1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnButton1.Size = New System.Drawing.Size(64, 22)
        Me.btnButton1.TabIndex = 8
        Me.btnButton1.Text = "Test"
        Me.ToolTip1.SetToolTip(Me.btnButton1, "Previous Screen")
        Me.btnButton1.UseVisualStyleBackColor = False
        '
        'picture2
        '
        Me.picture2.BackColor = System.Drawing.Color.White
        Me.picture2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picture2.Location = New System.Drawing.Point(40, 158)
        Me.picture2.Name = "picture2"
        Me.picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picture2.Size = New System.Drawing.Size(570, 417)
        Me.picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picture2.TabIndex = 7
        Me.picture2.TabStop = False
        '
        'Picture3
        '
        Me.Picture3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Picture3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture3.Controls.Add(Me.GroupBox2)
        Me.Picture3.Controls.Add(Me.GroupBox1)
        Me.Picture3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture3.Location = New System.Drawing.Point(0, 0)
        Me.Picture3.Name = "Picture3"
        Me.Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture3.Size = New System.Drawing.Size(656, 152)
        Me.Picture3.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.updownLinesPerPage)
        Me.GroupBox2.Controls.Add(Me.chkreducerows)
        Me.GroupBox2.Controls.Add(Me.chkSetBestFit)
        Me.GroupBox2.Controls.Add(Me.Li)
        Me.GroupBox2.Controls.Add(Me.chkLegend)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox2.Location = New System.Drawing.Point(311, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(328, 135)
        Me.GroupBox2.TabIndex = 43
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Legend, Rows"
        '
        'Li
        '
        Me.Li.BackColor = System.Drawing.Color.Transparent
        Me.Li.Cursor = System.Windows.Forms.Cursors.Default
        Me.Li.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Li.ForeColor = System.Drawing.Color.Black
        Me.Li.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.Li.Location = New System.Drawing.Point(163, 26)
        Me.Li.Name = "Li"
        Me.Li.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Li.Size = New System.Drawing.Size(112, 16)
        Me.Li.TabIndex = 45
        Me.Li.Text = "Rows per page:"
        Me.Li.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbPaperSizes)
        Me.GroupBox1.Controls.Add(Me.tbpagesizex)
        Me.GroupBox1.Controls.Add(Me.tbpagesizey)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(279, 135)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Schedule Dimensions"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(94, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "Height"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(97, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(52, 18)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "Width"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Picture4
        '
        Me.Picture4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Picture4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture4.Controls.Add(Me.btnButton1)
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
        Me.Picture4.TabIndex = 8
        '
        'frmFinalOptions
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
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MaximizeBox = False
        Me.Name = "frmFinalOptions"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Project to Milestones Wizard - Layout options"
        Me.ToolTip1.SetToolTip(Me, "Cancel - Do not create presentation schedule.")
        Me.TopMost = True
        CType(Me.updownLinesPerPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Picture4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents updownLinesPerPage As System.Windows.Forms.NumericUpDown
    Public WithEvents chkreducerows As System.Windows.Forms.CheckBox
    Public WithEvents chkSetBestFit As System.Windows.Forms.CheckBox
    Public WithEvents Li As System.Windows.Forms.Label
    Public WithEvents chkLegend As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents cbPaperSizes As System.Windows.Forms.ComboBox
    Public WithEvents tbpagesizex As System.Windows.Forms.TextBox
    Public WithEvents tbpagesizey As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents btnButton1 As System.Windows.Forms.Button
End Class
