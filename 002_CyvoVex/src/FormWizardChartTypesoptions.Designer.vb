<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardChartTypesoptions
	Inherits System.Windows.Forms.Form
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardChartTypesoptions))
        Me.CBEV = New System.Windows.Forms.ComboBox()
        Me.RBEVPBdatefieldforstatus = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.rbnumber = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'CBEV
        '
        Me.CBEV.BackColor = System.Drawing.SystemColors.Window
        Me.CBEV.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBEV.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBEV.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBEV.Location = New System.Drawing.Point(25, 98)
        Me.CBEV.Name = "CBEV"
        Me.CBEV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBEV.Size = New System.Drawing.Size(249, 23)
        Me.CBEV.TabIndex = 252
        Me.CBEV.Text = "none"
        '
        'RBEVPBdatefieldforstatus
        '
        Me.RBEVPBdatefieldforstatus.BackColor = System.Drawing.Color.Transparent
        Me.RBEVPBdatefieldforstatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.RBEVPBdatefieldforstatus.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBEVPBdatefieldforstatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RBEVPBdatefieldforstatus.Location = New System.Drawing.Point(25, 23)
        Me.RBEVPBdatefieldforstatus.Name = "RBEVPBdatefieldforstatus"
        Me.RBEVPBdatefieldforstatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RBEVPBdatefieldforstatus.Size = New System.Drawing.Size(153, 21)
        Me.RBEVPBdatefieldforstatus.TabIndex = 254
        Me.RBEVPBdatefieldforstatus.Text = "Date field for status"
        Me.RBEVPBdatefieldforstatus.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.Button1.Location = New System.Drawing.Point(103, 166)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 42)
        Me.Button1.TabIndex = 261
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'rbnumber
        '
        Me.rbnumber.AutoSize = True
        Me.rbnumber.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.rbnumber.Location = New System.Drawing.Point(25, 51)
        Me.rbnumber.Name = "rbnumber"
        Me.rbnumber.Size = New System.Drawing.Size(169, 22)
        Me.rbnumber.TabIndex = 265
        Me.rbnumber.TabStop = True
        Me.rbnumber.Text = "Number field for status"
        Me.rbnumber.UseVisualStyleBackColor = True
        '
        'FormWizardChartTypesoptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(286, 220)
        Me.ControlBox = False
        Me.Controls.Add(Me.rbnumber)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CBEV)
        Me.Controls.Add(Me.RBEVPBdatefieldforstatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormWizardChartTypesoptions"
        Me.Text = "Choose a field"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

    Public WithEvents CBEV As ComboBox
    Public WithEvents RBEVPBdatefieldforstatus As RadioButton
    Friend WithEvents Button1 As Button
    Friend WithEvents rbnumber As RadioButton
End Class
