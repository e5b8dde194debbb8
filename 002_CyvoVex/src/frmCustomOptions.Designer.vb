<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCustomOptions))
        Me.btnFinish = New System.Windows.Forms.Button()
        Me.btnMainMenu = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.picture2 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.tbFromProject2 = New System.Windows.Forms.TextBox()
        Me.tbFromProject1 = New System.Windows.Forms.TextBox()
        Me.title3override = New System.Windows.Forms.TextBox()
        Me.tbtitle2override = New System.Windows.Forms.TextBox()
        Me.tbtitle1override = New System.Windows.Forms.TextBox()
        Me.rbFromTemplate = New System.Windows.Forms.RadioButton()
        Me.rbfromproject = New System.Windows.Forms.RadioButton()
        Me.rbEntered = New System.Windows.Forms.RadioButton()
        Me.Picture4 = New System.Windows.Forms.Panel()
        Me.Picture3 = New System.Windows.Forms.Panel()
        CType(Me.picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture4.SuspendLayout()
        Me.Picture3.SuspendLayout()
        Me.SuspendLayout()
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
        Me.picture2.TabIndex = 13
        Me.picture2.TabStop = False
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnNext.Enabled = False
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
        'tbFromProject2
        '
        Me.tbFromProject2.AcceptsReturn = True
        Me.tbFromProject2.BackColor = System.Drawing.SystemColors.Window
        Me.tbFromProject2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbFromProject2.Enabled = False
        Me.tbFromProject2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tbFromProject2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbFromProject2.Location = New System.Drawing.Point(51, 61)
        Me.tbFromProject2.MaxLength = 0
        Me.tbFromProject2.Name = "tbFromProject2"
        Me.tbFromProject2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbFromProject2.Size = New System.Drawing.Size(261, 23)
        Me.tbFromProject2.TabIndex = 41
        Me.tbFromProject2.Tag = "title1override"
        Me.ToolTip1.SetToolTip(Me.tbFromProject2, "The Microsoft Office Project project Title and Subject are used.")
        '
        'tbFromProject1
        '
        Me.tbFromProject1.AcceptsReturn = True
        Me.tbFromProject1.BackColor = System.Drawing.SystemColors.Window
        Me.tbFromProject1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbFromProject1.Enabled = False
        Me.tbFromProject1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tbFromProject1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbFromProject1.Location = New System.Drawing.Point(51, 38)
        Me.tbFromProject1.MaxLength = 0
        Me.tbFromProject1.Name = "tbFromProject1"
        Me.tbFromProject1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbFromProject1.Size = New System.Drawing.Size(261, 23)
        Me.tbFromProject1.TabIndex = 40
        Me.tbFromProject1.Tag = "title1override"
        Me.ToolTip1.SetToolTip(Me.tbFromProject1, "The Microsoft Office Project project Title and Subject are used.")
        '
        'title3override
        '
        Me.title3override.AcceptsReturn = True
        Me.title3override.BackColor = System.Drawing.SystemColors.Window
        Me.title3override.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.title3override.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.title3override.ForeColor = System.Drawing.SystemColors.WindowText
        Me.title3override.Location = New System.Drawing.Point(357, 83)
        Me.title3override.MaxLength = 0
        Me.title3override.Name = "title3override"
        Me.title3override.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.title3override.Size = New System.Drawing.Size(261, 23)
        Me.title3override.TabIndex = 37
        Me.title3override.Tag = "tbtitle3override"
        Me.ToolTip1.SetToolTip(Me.title3override, "Enter up to 3 lines for a schedule title.  ")
        '
        'tbtitle2override
        '
        Me.tbtitle2override.AcceptsReturn = True
        Me.tbtitle2override.BackColor = System.Drawing.SystemColors.Window
        Me.tbtitle2override.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbtitle2override.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tbtitle2override.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbtitle2override.Location = New System.Drawing.Point(357, 59)
        Me.tbtitle2override.MaxLength = 0
        Me.tbtitle2override.Name = "tbtitle2override"
        Me.tbtitle2override.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbtitle2override.Size = New System.Drawing.Size(261, 23)
        Me.tbtitle2override.TabIndex = 36
        Me.tbtitle2override.Tag = "title2override"
        Me.ToolTip1.SetToolTip(Me.tbtitle2override, "Enter up to 3 lines for a schedule title.  ")
        '
        'tbtitle1override
        '
        Me.tbtitle1override.AcceptsReturn = True
        Me.tbtitle1override.BackColor = System.Drawing.SystemColors.Window
        Me.tbtitle1override.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbtitle1override.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tbtitle1override.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbtitle1override.Location = New System.Drawing.Point(357, 36)
        Me.tbtitle1override.MaxLength = 0
        Me.tbtitle1override.Name = "tbtitle1override"
        Me.tbtitle1override.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbtitle1override.Size = New System.Drawing.Size(261, 23)
        Me.tbtitle1override.TabIndex = 35
        Me.tbtitle1override.Tag = "title1override"
        Me.ToolTip1.SetToolTip(Me.tbtitle1override, "Enter up to 3 lines for a schedule title.  ")
        '
        'rbFromTemplate
        '
        Me.rbFromTemplate.AutoSize = True
        Me.rbFromTemplate.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rbFromTemplate.Location = New System.Drawing.Point(33, 108)
        Me.rbFromTemplate.Name = "rbFromTemplate"
        Me.rbFromTemplate.Size = New System.Drawing.Size(173, 19)
        Me.rbFromTemplate.TabIndex = 0
        Me.rbFromTemplate.TabStop = True
        Me.rbFromTemplate.Text = "Use title in custom template"
        Me.ToolTip1.SetToolTip(Me.rbFromTemplate, "Use the title that is in the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "selelcted custom template.")
        Me.rbFromTemplate.UseVisualStyleBackColor = True
        '
        'rbfromproject
        '
        Me.rbfromproject.AutoSize = True
        Me.rbfromproject.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rbfromproject.Location = New System.Drawing.Point(33, 14)
        Me.rbfromproject.Name = "rbfromproject"
        Me.rbfromproject.Size = New System.Drawing.Size(135, 19)
        Me.rbfromproject.TabIndex = 39
        Me.rbfromproject.TabStop = True
        Me.rbfromproject.Text = "Get title from Project"
        Me.ToolTip1.SetToolTip(Me.rbfromproject, "The Microsoft Project project " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Title and Subject are used.")
        Me.rbfromproject.UseVisualStyleBackColor = True
        '
        'rbEntered
        '
        Me.rbEntered.AutoSize = True
        Me.rbEntered.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rbEntered.Location = New System.Drawing.Point(338, 12)
        Me.rbEntered.Name = "rbEntered"
        Me.rbEntered.Size = New System.Drawing.Size(109, 19)
        Me.rbEntered.TabIndex = 38
        Me.rbEntered.TabStop = True
        Me.rbEntered.Text = "Enter a new title"
        Me.ToolTip1.SetToolTip(Me.rbEntered, "Enter up to 3 lines " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for a schedule title.  ")
        Me.rbEntered.UseVisualStyleBackColor = True
        '
        'Picture4
        '
        Me.Picture4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Picture4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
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
        Me.Picture4.TabIndex = 14
        '
        'Picture3
        '
        Me.Picture3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Picture3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture3.Controls.Add(Me.tbFromProject2)
        Me.Picture3.Controls.Add(Me.tbFromProject1)
        Me.Picture3.Controls.Add(Me.rbfromproject)
        Me.Picture3.Controls.Add(Me.rbFromTemplate)
        Me.Picture3.Controls.Add(Me.rbEntered)
        Me.Picture3.Controls.Add(Me.title3override)
        Me.Picture3.Controls.Add(Me.tbtitle2override)
        Me.Picture3.Controls.Add(Me.tbtitle1override)
        Me.Picture3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture3.Location = New System.Drawing.Point(0, -5)
        Me.Picture3.Name = "Picture3"
        Me.Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture3.Size = New System.Drawing.Size(656, 152)
        Me.Picture3.TabIndex = 12
        '
        'frmCustomOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(651, 622)
        Me.Controls.Add(Me.picture2)
        Me.Controls.Add(Me.Picture3)
        Me.Controls.Add(Me.Picture4)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmCustomOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Custom Template Title"
        Me.TopMost = True
        CType(Me.picture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture4.ResumeLayout(False)
        Me.Picture3.ResumeLayout(False)
        Me.Picture3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents btnFinish As System.Windows.Forms.Button
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents btnMainMenu As System.Windows.Forms.Button
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents picture2 As System.Windows.Forms.PictureBox
    Public WithEvents btnNext As System.Windows.Forms.Button
    Public WithEvents btnBack As System.Windows.Forms.Button
    Public WithEvents Picture4 As System.Windows.Forms.Panel
    Friend WithEvents rbFromTemplate As System.Windows.Forms.RadioButton
    Public WithEvents Picture3 As System.Windows.Forms.Panel
    Public WithEvents tbFromProject2 As System.Windows.Forms.TextBox
    Public WithEvents tbFromProject1 As System.Windows.Forms.TextBox
    Friend WithEvents rbfromproject As System.Windows.Forms.RadioButton
    Friend WithEvents rbEntered As System.Windows.Forms.RadioButton
    Public WithEvents title3override As System.Windows.Forms.TextBox
    Public WithEvents tbtitle2override As System.Windows.Forms.TextBox
    Public WithEvents tbtitle1override As System.Windows.Forms.TextBox
End Class
