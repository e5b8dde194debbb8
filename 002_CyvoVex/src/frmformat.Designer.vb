<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmformat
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmformat))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cancel = New System.Windows.Forms.Button
        Me.MAIN_Renamed = New System.Windows.Forms.Button
        Me.Back = New System.Windows.Forms.Button
        Me.Next_Renamed = New System.Windows.Forms.Button
        Me.Finish = New System.Windows.Forms.Button
        Me.LeaveOutGridlines = New System.Windows.Forms.CheckBox
        Me.ToolBoxColors = New System.Windows.Forms.CheckBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.colortheme = New System.Windows.Forms.ComboBox
        Me.Picture4 = New System.Windows.Forms.Panel
        Me.Schedulepic = New System.Windows.Forms.PictureBox
        Me.Picture2 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Picture4.SuspendLayout()
        CType(Me.Schedulepic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Location = New System.Drawing.Point(310, 8)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.Size = New System.Drawing.Size(49, 22)
        Me.Cancel.TabIndex = 17
        Me.Cancel.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.Cancel, "Cancel - Do not create presentation schedule.")
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'MAIN_Renamed
        '
        Me.MAIN_Renamed.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MAIN_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.MAIN_Renamed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAIN_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MAIN_Renamed.Location = New System.Drawing.Point(368, 8)
        Me.MAIN_Renamed.Name = "MAIN_Renamed"
        Me.MAIN_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MAIN_Renamed.Size = New System.Drawing.Size(34, 22)
        Me.MAIN_Renamed.TabIndex = 18
        Me.MAIN_Renamed.Text = "| <<"
        Me.ToolTip1.SetToolTip(Me.MAIN_Renamed, "Start Over")
        Me.MAIN_Renamed.UseVisualStyleBackColor = False
        '
        'Back
        '
        Me.Back.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Back.Cursor = System.Windows.Forms.Cursors.Default
        Me.Back.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Back.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Back.Location = New System.Drawing.Point(411, 8)
        Me.Back.Name = "Back"
        Me.Back.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Back.Size = New System.Drawing.Size(49, 22)
        Me.Back.TabIndex = 19
        Me.Back.Text = "< Back"
        Me.ToolTip1.SetToolTip(Me.Back, "Previous Screen")
        Me.Back.UseVisualStyleBackColor = False
        '
        'Next_Renamed
        '
        Me.Next_Renamed.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Next_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Next_Renamed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Next_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Next_Renamed.Location = New System.Drawing.Point(469, 8)
        Me.Next_Renamed.Name = "Next_Renamed"
        Me.Next_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Next_Renamed.Size = New System.Drawing.Size(49, 22)
        Me.Next_Renamed.TabIndex = 20
        Me.Next_Renamed.Text = "Next >"
        Me.ToolTip1.SetToolTip(Me.Next_Renamed, "Next Screen")
        Me.Next_Renamed.UseVisualStyleBackColor = False
        '
        'Finish
        '
        Me.Finish.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Finish.Cursor = System.Windows.Forms.Cursors.Default
        Me.Finish.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Finish.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Finish.Location = New System.Drawing.Point(527, 8)
        Me.Finish.Name = "Finish"
        Me.Finish.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Finish.Size = New System.Drawing.Size(49, 22)
        Me.Finish.TabIndex = 21
        Me.Finish.Text = "Finish"
        Me.ToolTip1.SetToolTip(Me.Finish, "Finish - Make the presentation schedule")
        Me.Finish.UseVisualStyleBackColor = False
        '
        'LeaveOutGridlines
        '
        Me.LeaveOutGridlines.AutoSize = True
        Me.LeaveOutGridlines.Location = New System.Drawing.Point(173, 56)
        Me.LeaveOutGridlines.Name = "LeaveOutGridlines"
        Me.LeaveOutGridlines.Size = New System.Drawing.Size(121, 18)
        Me.LeaveOutGridlines.TabIndex = 38
        Me.LeaveOutGridlines.Text = "Leave Out Gridlines"
        Me.ToolTip1.SetToolTip(Me.LeaveOutGridlines, "Select to omit gridlines when color theme is applied.")
        Me.LeaveOutGridlines.UseVisualStyleBackColor = True
        '
        'ToolBoxColors
        '
        Me.ToolBoxColors.AutoSize = True
        Me.ToolBoxColors.Location = New System.Drawing.Point(173, 31)
        Me.ToolBoxColors.Name = "ToolBoxColors"
        Me.ToolBoxColors.Size = New System.Drawing.Size(134, 18)
        Me.ToolBoxColors.TabIndex = 37
        Me.ToolBoxColors.Text = "Include Toolbox Colors"
        Me.ToolTip1.SetToolTip(Me.ToolBoxColors, "Select if toolbox colors should be used when color theme is applied.")
        Me.ToolBoxColors.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Use Outline Shading", "Use Schedule Shading", "Do Not Alter Task Shading", "No Task Row Shading"})
        Me.ComboBox1.Location = New System.Drawing.Point(15, 56)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(142, 22)
        Me.ComboBox1.TabIndex = 36
        Me.ComboBox1.Text = "Use Schedule Shading"
        Me.ToolTip1.SetToolTip(Me.ComboBox1, "Options for color theme shading")
        '
        'colortheme
        '
        Me.colortheme.FormattingEnabled = True
        Me.colortheme.Location = New System.Drawing.Point(15, 28)
        Me.colortheme.Name = "colortheme"
        Me.colortheme.Size = New System.Drawing.Size(142, 22)
        Me.colortheme.TabIndex = 34
        Me.colortheme.Text = "Default"
        Me.ToolTip1.SetToolTip(Me.colortheme, "List of available color themes.")
        '
        'Picture4
        '
        Me.Picture4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Picture4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture4.Controls.Add(Me.Finish)
        Me.Picture4.Controls.Add(Me.Next_Renamed)
        Me.Picture4.Controls.Add(Me.MAIN_Renamed)
        Me.Picture4.Controls.Add(Me.Back)
        Me.Picture4.Controls.Add(Me.Cancel)
        Me.Picture4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture4.Location = New System.Drawing.Point(0, 516)
        Me.Picture4.Name = "Picture4"
        Me.Picture4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture4.Size = New System.Drawing.Size(605, 37)
        Me.Picture4.TabIndex = 23
        Me.Picture4.TabStop = True
        '
        'Schedulepic
        '
        Me.Schedulepic.BackColor = System.Drawing.Color.White
        Me.Schedulepic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Schedulepic.Cursor = System.Windows.Forms.Cursors.Default
        Me.Schedulepic.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Schedulepic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Schedulepic.Location = New System.Drawing.Point(32, 104)
        Me.Schedulepic.Name = "Schedulepic"
        Me.Schedulepic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Schedulepic.Size = New System.Drawing.Size(545, 402)
        Me.Schedulepic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Schedulepic.TabIndex = 25
        Me.Schedulepic.TabStop = False
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Picture2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture2.Controls.Add(Me.LeaveOutGridlines)
        Me.Picture2.Controls.Add(Me.ToolBoxColors)
        Me.Picture2.Controls.Add(Me.ComboBox1)
        Me.Picture2.Controls.Add(Me.Label1)
        Me.Picture2.Controls.Add(Me.colortheme)
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture2.Location = New System.Drawing.Point(0, 0)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(606, 94)
        Me.Picture2.TabIndex = 24
        Me.Picture2.TabStop = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 14)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Color Theme"
        '
        'frmformat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(605, 553)
        Me.ControlBox = False
        Me.Controls.Add(Me.Schedulepic)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.Picture4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmformat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Project to Milestones Wizard - Color Theme"
        Me.Picture4.ResumeLayout(False)
        CType(Me.Schedulepic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture2.ResumeLayout(False)
        Me.Picture2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Cancel As System.Windows.Forms.Button
    Public WithEvents MAIN_Renamed As System.Windows.Forms.Button
    Public WithEvents Back As System.Windows.Forms.Button
    Public WithEvents Next_Renamed As System.Windows.Forms.Button
    Public WithEvents Finish As System.Windows.Forms.Button
    Public WithEvents Picture4 As System.Windows.Forms.Panel
    Public WithEvents Schedulepic As System.Windows.Forms.PictureBox
    Public WithEvents Picture2 As System.Windows.Forms.Panel
    Friend WithEvents colortheme As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LeaveOutGridlines As System.Windows.Forms.CheckBox
    Friend WithEvents ToolBoxColors As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
End Class
