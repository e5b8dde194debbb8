<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPopulateColumn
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
	Public WithEvents cbrefreshwith As System.Windows.Forms.ComboBox
	Public WithEvents btnCancel As System.Windows.Forms.Button
	Public WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Fieldname As System.Windows.Forms.Label
	Public WithEvents Picture2 As System.Windows.Forms.Panel
	Friend WithEvents FieldName2 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPopulateColumn))
		Me.cbrefreshwith = New System.Windows.Forms.ComboBox()
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.btnOK = New System.Windows.Forms.Button()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Fieldname = New System.Windows.Forms.Label()
		Me.Picture2 = New System.Windows.Forms.Panel()
		Me.FieldName2 = New System.Windows.Forms.Label()
		Me.Picture2.SuspendLayout()
		Me.SuspendLayout()
		'
		'cbrefreshwith
		'
		Me.cbrefreshwith.BackColor = System.Drawing.SystemColors.Window
		Me.cbrefreshwith.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbrefreshwith.Font = New System.Drawing.Font("Verdana", 8.25!)
		Me.cbrefreshwith.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cbrefreshwith.Items.AddRange(New Object() {"UniqueID", "Text1", "Text2", "Text3", "Text4", "Text5", "Text6", "Text7", "Text8", "Text9", "Text10", "Text11", "Text12", "Text13", "Text14", "Text15", "Text16", "Text17", "Text18", "Text19", "Text20", "Text21", "Text22", "Text23", "Text24", "Text25", "Text26", "Text27", "Text28", "Text29", "Text30", "WBS"})
		Me.cbrefreshwith.Location = New System.Drawing.Point(133, 68)
		Me.cbrefreshwith.Name = "cbrefreshwith"
		Me.cbrefreshwith.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbrefreshwith.Size = New System.Drawing.Size(241, 21)
		Me.cbrefreshwith.TabIndex = 61
		'
		'btnCancel
		'
		Me.btnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
		Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnCancel.Location = New System.Drawing.Point(131, 134)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnCancel.Size = New System.Drawing.Size(64, 22)
		Me.btnCancel.TabIndex = 63
		Me.btnCancel.Text = "Cancel"
		Me.btnCancel.UseVisualStyleBackColor = False
		'
		'btnOK
		'
		Me.btnOK.BackColor = System.Drawing.SystemColors.ButtonHighlight
		Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnOK.Location = New System.Drawing.Point(249, 134)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnOK.Size = New System.Drawing.Size(64, 22)
		Me.btnOK.TabIndex = 62
		Me.btnOK.Text = "OK"
		Me.btnOK.UseVisualStyleBackColor = False
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.Label1.Location = New System.Drawing.Point(53, 71)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(62, 15)
		Me.Label1.TabIndex = 64
		Me.Label1.Text = "Unique ID:"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.Label2.Location = New System.Drawing.Point(13, 12)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(352, 15)
		Me.Label2.TabIndex = 65
		Me.Label2.Text = "Populate this column from the active Microsoft Project schedule?"
		'
		'Fieldname
		'
		Me.Fieldname.AutoSize = True
		Me.Fieldname.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.Fieldname.Location = New System.Drawing.Point(48, 36)
		Me.Fieldname.Name = "Fieldname"
		Me.Fieldname.Size = New System.Drawing.Size(68, 15)
		Me.Fieldname.TabIndex = 68
		Me.Fieldname.Text = "Field name:"
		'
		'Picture2
		'
		Me.Picture2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(253, Byte), Integer))
		Me.Picture2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Picture2.Controls.Add(Me.FieldName2)
		Me.Picture2.Controls.Add(Me.Label2)
		Me.Picture2.Controls.Add(Me.Label1)
		Me.Picture2.Controls.Add(Me.Fieldname)
		Me.Picture2.Controls.Add(Me.cbrefreshwith)
		Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture2.Location = New System.Drawing.Point(1, 1)
		Me.Picture2.Name = "Picture2"
		Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture2.Size = New System.Drawing.Size(445, 119)
		Me.Picture2.TabIndex = 69
		Me.Picture2.TabStop = True
		'
		'FieldName2
		'
		Me.FieldName2.AutoSize = True
		Me.FieldName2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.FieldName2.Location = New System.Drawing.Point(130, 36)
		Me.FieldName2.Name = "FieldName2"
		Me.FieldName2.Size = New System.Drawing.Size(65, 15)
		Me.FieldName2.TabIndex = 69
		Me.FieldName2.Text = "Field name"
		'
		'frmPopulateColumn
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoSize = True
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(253, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(445, 162)
		Me.ControlBox = False
		Me.Controls.Add(Me.Picture2)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnOK)
		Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmPopulateColumn"
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.Text = "Populate this column?"
		Me.Picture2.ResumeLayout(False)
		Me.Picture2.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
