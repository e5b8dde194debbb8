<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMainWindow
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LBLProjectName = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BTNBuiltin = New System.Windows.Forms.Button()
        Me.BTNWizard = New System.Windows.Forms.Button()
        Me.BTNCoded = New System.Windows.Forms.Button()
        Me.BTNCustomTemplate = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LBLOutlineLevel = New System.Windows.Forms.Label()
        Me.CBOutlineLevel = New System.Windows.Forms.ComboBox()
        Me.LBLFlagged = New System.Windows.Forms.Label()
        Me.CBFlagged = New System.Windows.Forms.ComboBox()
        Me.WIZBUTTONRELOAD = New System.Windows.Forms.Button()
        Me.WIZHELPBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(536, 28)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Create a presentation report for Microsoft Project"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LBLProjectName
        '
        Me.LBLProjectName.AutoEllipsis = True
        Me.LBLProjectName.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LBLProjectName.Location = New System.Drawing.Point(12, 48)
        Me.LBLProjectName.Name = "LBLProjectName"
        Me.LBLProjectName.Size = New System.Drawing.Size(536, 40)
        Me.LBLProjectName.TabIndex = 1
        Me.LBLProjectName.Text = "Project:"
        Me.LBLProjectName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label4.Location = New System.Drawing.Point(12, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(536, 24)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "How do you want to build the chart?"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BTNBuiltin
        '
        Me.BTNBuiltin.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BTNBuiltin.Location = New System.Drawing.Point(40, 130)
        Me.BTNBuiltin.Name = "BTNBuiltin"
        Me.BTNBuiltin.Size = New System.Drawing.Size(230, 50)
        Me.BTNBuiltin.TabIndex = 3
        Me.BTNBuiltin.Text = "Built-in templates"
        Me.BTNBuiltin.UseVisualStyleBackColor = True
        '
        'BTNWizard
        '
        Me.BTNWizard.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BTNWizard.Location = New System.Drawing.Point(290, 130)
        Me.BTNWizard.Name = "BTNWizard"
        Me.BTNWizard.Size = New System.Drawing.Size(230, 50)
        Me.BTNWizard.TabIndex = 4
        Me.BTNWizard.Text = "Design your own chart"
        Me.BTNWizard.UseVisualStyleBackColor = True
        '
        'BTNCoded
        '
        Me.BTNCoded.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BTNCoded.Location = New System.Drawing.Point(40, 190)
        Me.BTNCoded.Name = "BTNCoded"
        Me.BTNCoded.Size = New System.Drawing.Size(230, 50)
        Me.BTNCoded.TabIndex = 5
        Me.BTNCoded.Text = "Coded (swimlane) charts"
        Me.BTNCoded.UseVisualStyleBackColor = True
        '
        'BTNCustomTemplate
        '
        Me.BTNCustomTemplate.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BTNCustomTemplate.Location = New System.Drawing.Point(290, 190)
        Me.BTNCustomTemplate.Name = "BTNCustomTemplate"
        Me.BTNCustomTemplate.Size = New System.Drawing.Size(230, 50)
        Me.BTNCustomTemplate.TabIndex = 6
        Me.BTNCustomTemplate.Text = "Custom templates"
        Me.BTNCustomTemplate.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LBLOutlineLevel)
        Me.GroupBox1.Controls.Add(Me.CBOutlineLevel)
        Me.GroupBox1.Controls.Add(Me.LBLFlagged)
        Me.GroupBox1.Controls.Add(Me.CBFlagged)
        Me.GroupBox1.Controls.Add(Me.WIZBUTTONRELOAD)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(40, 255)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(480, 110)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tasks to import"
        '
        'LBLOutlineLevel
        '
        Me.LBLOutlineLevel.Location = New System.Drawing.Point(10, 25)
        Me.LBLOutlineLevel.Name = "LBLOutlineLevel"
        Me.LBLOutlineLevel.Size = New System.Drawing.Size(200, 20)
        Me.LBLOutlineLevel.TabIndex = 0
        Me.LBLOutlineLevel.Text = "Lowest outline level shown"
        Me.LBLOutlineLevel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBOutlineLevel
        '
        Me.CBOutlineLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBOutlineLevel.Location = New System.Drawing.Point(220, 24)
        Me.CBOutlineLevel.Name = "CBOutlineLevel"
        Me.CBOutlineLevel.Size = New System.Drawing.Size(70, 23)
        Me.CBOutlineLevel.TabIndex = 1
        '
        'LBLFlagged
        '
        Me.LBLFlagged.Location = New System.Drawing.Point(10, 57)
        Me.LBLFlagged.Name = "LBLFlagged"
        Me.LBLFlagged.Size = New System.Drawing.Size(200, 20)
        Me.LBLFlagged.TabIndex = 2
        Me.LBLFlagged.Text = "Only tasks marked by"
        Me.LBLFlagged.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBFlagged
        '
        Me.CBFlagged.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBFlagged.Location = New System.Drawing.Point(220, 56)
        Me.CBFlagged.Name = "CBFlagged"
        Me.CBFlagged.Size = New System.Drawing.Size(240, 23)
        Me.CBFlagged.TabIndex = 3
        '
        'WIZBUTTONRELOAD
        '
        Me.WIZBUTTONRELOAD.Location = New System.Drawing.Point(300, 22)
        Me.WIZBUTTONRELOAD.Name = "WIZBUTTONRELOAD"
        Me.WIZBUTTONRELOAD.Size = New System.Drawing.Size(160, 27)
        Me.WIZBUTTONRELOAD.TabIndex = 4
        Me.WIZBUTTONRELOAD.Text = "Reload enterprise fields"
        Me.WIZBUTTONRELOAD.UseVisualStyleBackColor = True
        '
        'WIZHELPBUTTON
        '
        Me.WIZHELPBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZHELPBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZHELPBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZHELPBUTTON.Location = New System.Drawing.Point(16, 385)
        Me.WIZHELPBUTTON.Name = "WIZHELPBUTTON"
        Me.WIZHELPBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZHELPBUTTON.TabIndex = 8
        Me.WIZHELPBUTTON.Text = "help"
        Me.WIZHELPBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(454, 385)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZCANCELBUTTON.TabIndex = 9
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'FormMainWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(560, 426)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LBLProjectName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BTNBuiltin)
        Me.Controls.Add(Me.BTNWizard)
        Me.Controls.Add(Me.BTNCoded)
        Me.Controls.Add(Me.BTNCustomTemplate)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.WIZHELPBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMainWindow"
        Me.Text = "Project to Milestones Wizard"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents LBLProjectName As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BTNBuiltin As System.Windows.Forms.Button
    Friend WithEvents BTNWizard As System.Windows.Forms.Button
    Friend WithEvents BTNCoded As System.Windows.Forms.Button
    Friend WithEvents BTNCustomTemplate As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents LBLOutlineLevel As System.Windows.Forms.Label
    Public WithEvents CBOutlineLevel As System.Windows.Forms.ComboBox
    Public WithEvents LBLFlagged As System.Windows.Forms.Label
    Public WithEvents CBFlagged As System.Windows.Forms.ComboBox
    Friend WithEvents WIZBUTTONRELOAD As System.Windows.Forms.Button
    Friend WithEvents WIZHELPBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
End Class
