<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardChartTypesBaselineoptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardChartTypesBaselineoptions))
        Me.CHKBaseline1 = New System.Windows.Forms.CheckBox()
        Me.CHKBaseline9 = New System.Windows.Forms.CheckBox()
        Me.CHKBaseline8 = New System.Windows.Forms.CheckBox()
        Me.CHKBaseline7 = New System.Windows.Forms.CheckBox()
        Me.CHKBaseline6 = New System.Windows.Forms.CheckBox()
        Me.CHKBaseline = New System.Windows.Forms.CheckBox()
        Me.CHKBaseline5 = New System.Windows.Forms.CheckBox()
        Me.CHKBaseline2 = New System.Windows.Forms.CheckBox()
        Me.CHKBaseline4 = New System.Windows.Forms.CheckBox()
        Me.CHKBaseline3 = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout
        '
        'CHKBaseline1
        '
        Me.CHKBaseline1.AutoSize = true
        Me.CHKBaseline1.Checked = true
        Me.CHKBaseline1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline1.Location = New System.Drawing.Point(30, 53)
        Me.CHKBaseline1.Name = "CHKBaseline1"
        Me.CHKBaseline1.Size = New System.Drawing.Size(90, 22)
        Me.CHKBaseline1.TabIndex = 195
        Me.CHKBaseline1.Text = "Baseline 1"
        Me.CHKBaseline1.UseVisualStyleBackColor = true
        '
        'CHKBaseline9
        '
        Me.CHKBaseline9.AutoSize = true
        Me.CHKBaseline9.Checked = true
        Me.CHKBaseline9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline9.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline9.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline9.Location = New System.Drawing.Point(147, 128)
        Me.CHKBaseline9.Name = "CHKBaseline9"
        Me.CHKBaseline9.Size = New System.Drawing.Size(90, 22)
        Me.CHKBaseline9.TabIndex = 199
        Me.CHKBaseline9.Text = "Baseline 9"
        Me.CHKBaseline9.UseVisualStyleBackColor = true
        '
        'CHKBaseline8
        '
        Me.CHKBaseline8.AutoSize = true
        Me.CHKBaseline8.Checked = true
        Me.CHKBaseline8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline8.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline8.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline8.Location = New System.Drawing.Point(147, 103)
        Me.CHKBaseline8.Name = "CHKBaseline8"
        Me.CHKBaseline8.Size = New System.Drawing.Size(90, 22)
        Me.CHKBaseline8.TabIndex = 194
        Me.CHKBaseline8.Text = "Baseline 8"
        Me.CHKBaseline8.UseVisualStyleBackColor = true
        '
        'CHKBaseline7
        '
        Me.CHKBaseline7.AutoSize = true
        Me.CHKBaseline7.Checked = true
        Me.CHKBaseline7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline7.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline7.Location = New System.Drawing.Point(147, 78)
        Me.CHKBaseline7.Name = "CHKBaseline7"
        Me.CHKBaseline7.Size = New System.Drawing.Size(90, 22)
        Me.CHKBaseline7.TabIndex = 198
        Me.CHKBaseline7.Text = "Baseline 7"
        Me.CHKBaseline7.UseVisualStyleBackColor = true
        '
        'CHKBaseline6
        '
        Me.CHKBaseline6.AutoSize = true
        Me.CHKBaseline6.Checked = true
        Me.CHKBaseline6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline6.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline6.Location = New System.Drawing.Point(147, 53)
        Me.CHKBaseline6.Name = "CHKBaseline6"
        Me.CHKBaseline6.Size = New System.Drawing.Size(90, 22)
        Me.CHKBaseline6.TabIndex = 193
        Me.CHKBaseline6.Text = "Baseline 6"
        Me.CHKBaseline6.UseVisualStyleBackColor = true
        '
        'CHKBaseline
        '
        Me.CHKBaseline.AutoSize = true
        Me.CHKBaseline.Checked = true
        Me.CHKBaseline.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline.Location = New System.Drawing.Point(30, 28)
        Me.CHKBaseline.Name = "CHKBaseline"
        Me.CHKBaseline.Size = New System.Drawing.Size(80, 22)
        Me.CHKBaseline.TabIndex = 190
        Me.CHKBaseline.Text = "Baseline"
        Me.CHKBaseline.UseVisualStyleBackColor = true
        '
        'CHKBaseline5
        '
        Me.CHKBaseline5.AutoSize = true
        Me.CHKBaseline5.Checked = true
        Me.CHKBaseline5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline5.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline5.Location = New System.Drawing.Point(147, 28)
        Me.CHKBaseline5.Name = "CHKBaseline5"
        Me.CHKBaseline5.Size = New System.Drawing.Size(90, 22)
        Me.CHKBaseline5.TabIndex = 197
        Me.CHKBaseline5.Text = "Baseline 5"
        Me.CHKBaseline5.UseVisualStyleBackColor = true
        '
        'CHKBaseline2
        '
        Me.CHKBaseline2.AutoSize = true
        Me.CHKBaseline2.Checked = true
        Me.CHKBaseline2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline2.Location = New System.Drawing.Point(30, 78)
        Me.CHKBaseline2.Name = "CHKBaseline2"
        Me.CHKBaseline2.Size = New System.Drawing.Size(90, 22)
        Me.CHKBaseline2.TabIndex = 191
        Me.CHKBaseline2.Text = "Baseline 2"
        Me.CHKBaseline2.UseVisualStyleBackColor = true
        '
        'CHKBaseline4
        '
        Me.CHKBaseline4.AutoSize = true
        Me.CHKBaseline4.Checked = true
        Me.CHKBaseline4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline4.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline4.Location = New System.Drawing.Point(30, 128)
        Me.CHKBaseline4.Name = "CHKBaseline4"
        Me.CHKBaseline4.Size = New System.Drawing.Size(90, 22)
        Me.CHKBaseline4.TabIndex = 192
        Me.CHKBaseline4.Text = "Baseline 4"
        Me.CHKBaseline4.UseVisualStyleBackColor = true
        '
        'CHKBaseline3
        '
        Me.CHKBaseline3.AutoSize = true
        Me.CHKBaseline3.Checked = true
        Me.CHKBaseline3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline3.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline3.Location = New System.Drawing.Point(30, 103)
        Me.CHKBaseline3.Name = "CHKBaseline3"
        Me.CHKBaseline3.Size = New System.Drawing.Size(90, 22)
        Me.CHKBaseline3.TabIndex = 196
        Me.CHKBaseline3.Text = "Baseline 3"
        Me.CHKBaseline3.UseVisualStyleBackColor = true
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button1.Location = New System.Drawing.Point(83, 168)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 27)
        Me.Button1.TabIndex = 200
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = true
        '
        'FormWizardChartTypesBaselineoptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(260, 207)
        Me.ControlBox = false
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CHKBaseline1)
        Me.Controls.Add(Me.CHKBaseline9)
        Me.Controls.Add(Me.CHKBaseline8)
        Me.Controls.Add(Me.CHKBaseline7)
        Me.Controls.Add(Me.CHKBaseline6)
        Me.Controls.Add(Me.CHKBaseline)
        Me.Controls.Add(Me.CHKBaseline5)
        Me.Controls.Add(Me.CHKBaseline2)
        Me.Controls.Add(Me.CHKBaseline4)
        Me.Controls.Add(Me.CHKBaseline3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "FormWizardChartTypesBaselineoptions"
        Me.Text = "Baseline Options"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents CHKBaseline1 As System.Windows.Forms.CheckBox
    Friend WithEvents CHKBaseline9 As System.Windows.Forms.CheckBox
    Friend WithEvents CHKBaseline8 As System.Windows.Forms.CheckBox
    Friend WithEvents CHKBaseline7 As System.Windows.Forms.CheckBox
    Friend WithEvents CHKBaseline6 As System.Windows.Forms.CheckBox
    Friend WithEvents CHKBaseline As System.Windows.Forms.CheckBox
    Friend WithEvents CHKBaseline5 As System.Windows.Forms.CheckBox
    Friend WithEvents CHKBaseline2 As System.Windows.Forms.CheckBox
    Friend WithEvents CHKBaseline4 As System.Windows.Forms.CheckBox
    Friend WithEvents CHKBaseline3 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
