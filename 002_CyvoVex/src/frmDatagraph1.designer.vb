<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatagraph1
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
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Public WithEvents Picture4 As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Picture1 = New System.Windows.Forms.Panel
		Me.Picture4 = New System.Windows.Forms.Panel
		Me.SuspendLayout()
		Picture1.BackColor = System.Drawing.Color.WhiteSmoke
		Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Picture1.Cursor = System.Windows.Forms.Cursors.Default
		Picture1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Picture1.ForeColor = System.Drawing.SystemColors.WindowText
		Picture1.Location = New System.Drawing.Point(1, 1)
		Picture1.Name = "Picture1"
		Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Picture1.Size = New System.Drawing.Size(605, 87)
		Picture1.TabIndex = 11
		Picture4.BackColor = System.Drawing.Color.WhiteSmoke
		Picture4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Picture4.Cursor = System.Windows.Forms.Cursors.Default
		Picture4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Picture4.ForeColor = System.Drawing.SystemColors.WindowText
		Picture4.Location = New System.Drawing.Point(1, 504)
		Picture4.Name = "Picture4"
		Picture4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Picture4.Size = New System.Drawing.Size(605, 38)
		Picture4.TabIndex = 10
		Picture4.TabStop = True
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(611, 543)
		Me.Controls.Add(Picture1)
		Me.Controls.Add(Picture4)
		Me.Name = "frmDatagraph1"
		Me.Text = "DataGraph1"
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
