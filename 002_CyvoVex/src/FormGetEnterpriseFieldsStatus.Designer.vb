<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGetEnterpriseFieldsStatus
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormGetEnterpriseFieldsStatus))
    Me.Label3 = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.cbFieldType = New System.Windows.Forms.ComboBox
    Me.cbFieldName = New System.Windows.Forms.ComboBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.ServerIDs = New System.Windows.Forms.Label
    Me.tbNumberOfDefinedFields = New System.Windows.Forms.TextBox
    Me.tbserverid = New System.Windows.Forms.TextBox
    Me.WIZFINISHBUTTON = New System.Windows.Forms.Button
    Me.WIZCANCELBUTTON = New System.Windows.Forms.Button
    Me.WIZHELPBUTTON = New System.Windows.Forms.Button
    Me.SuspendLayout()
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.BackColor = System.Drawing.Color.Transparent
    Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.Label3.Location = New System.Drawing.Point(267, 105)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(63, 15)
    Me.Label3.TabIndex = 19
    Me.Label3.Text = "Field Type:"
    Me.Label3.Visible = False
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.Label1.Location = New System.Drawing.Point(27, 105)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(68, 15)
    Me.Label1.TabIndex = 18
    Me.Label1.Text = "Field name:"
    Me.Label1.Visible = False
    '
    'cbFieldType
    '
    Me.cbFieldType.FormattingEnabled = True
    Me.cbFieldType.Items.AddRange(New Object() {"Cost", "Date", "Duration", "Flag", "Number", "Text"})
    Me.cbFieldType.Location = New System.Drawing.Point(270, 126)
    Me.cbFieldType.Name = "cbFieldType"
    Me.cbFieldType.Size = New System.Drawing.Size(240, 21)
    Me.cbFieldType.TabIndex = 15
    Me.cbFieldType.Visible = False
    '
    'cbFieldName
    '
    Me.cbFieldName.FormattingEnabled = True
    Me.cbFieldName.Location = New System.Drawing.Point(29, 126)
    Me.cbFieldName.Name = "cbFieldName"
    Me.cbFieldName.Size = New System.Drawing.Size(220, 21)
    Me.cbFieldName.TabIndex = 14
    Me.cbFieldName.Visible = False
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.BackColor = System.Drawing.Color.Transparent
    Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.Label2.Location = New System.Drawing.Point(267, 19)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(142, 15)
    Me.Label2.TabIndex = 13
    Me.Label2.Text = "Number of defined fields:"
    '
    'ServerIDs
    '
    Me.ServerIDs.AutoSize = True
    Me.ServerIDs.BackColor = System.Drawing.Color.Transparent
    Me.ServerIDs.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.ServerIDs.Location = New System.Drawing.Point(27, 19)
    Me.ServerIDs.Name = "ServerIDs"
    Me.ServerIDs.Size = New System.Drawing.Size(108, 15)
    Me.ServerIDs.TabIndex = 12
    Me.ServerIDs.Text = "Scanning Server ID:"
    '
    'tbNumberOfDefinedFields
    '
    Me.tbNumberOfDefinedFields.Location = New System.Drawing.Point(270, 43)
    Me.tbNumberOfDefinedFields.Name = "tbNumberOfDefinedFields"
    Me.tbNumberOfDefinedFields.Size = New System.Drawing.Size(240, 20)
    Me.tbNumberOfDefinedFields.TabIndex = 11
    '
    'tbserverid
    '
    Me.tbserverid.Location = New System.Drawing.Point(30, 43)
    Me.tbserverid.Name = "tbserverid"
    Me.tbserverid.Size = New System.Drawing.Size(217, 20)
    Me.tbserverid.TabIndex = 10
    '
    'WIZFINISHBUTTON
    '
    Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(452, 176)
    Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
    Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(61, 29)
    Me.WIZFINISHBUTTON.TabIndex = 281
    Me.WIZFINISHBUTTON.Text = "OK"
    Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
    '
    'WIZCANCELBUTTON
    '
    Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(238, 176)
    Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
    Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(61, 29)
    Me.WIZCANCELBUTTON.TabIndex = 280
    Me.WIZCANCELBUTTON.Text = "CANCEL"
    Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
    '
    'WIZHELPBUTTON
    '
    Me.WIZHELPBUTTON.Location = New System.Drawing.Point(24, 176)
    Me.WIZHELPBUTTON.Name = "WIZHELPBUTTON"
    Me.WIZHELPBUTTON.Size = New System.Drawing.Size(61, 29)
    Me.WIZHELPBUTTON.TabIndex = 279
    Me.WIZHELPBUTTON.Text = "HELP"
    Me.WIZHELPBUTTON.UseVisualStyleBackColor = True
    '
    'FormGetEnterpriseFieldsStatus
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.White
    Me.ClientSize = New System.Drawing.Size(537, 217)
    Me.Controls.Add(Me.WIZFINISHBUTTON)
    Me.Controls.Add(Me.WIZCANCELBUTTON)
    Me.Controls.Add(Me.WIZHELPBUTTON)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.cbFieldType)
    Me.Controls.Add(Me.cbFieldName)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.ServerIDs)
    Me.Controls.Add(Me.tbNumberOfDefinedFields)
    Me.Controls.Add(Me.tbserverid)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FormGetEnterpriseFieldsStatus"
    Me.Text = "Get Enterprise Fields "
    Me.TopMost = True
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents cbFieldType As System.Windows.Forms.ComboBox
  Friend WithEvents cbFieldName As System.Windows.Forms.ComboBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents ServerIDs As System.Windows.Forms.Label
  Friend WithEvents tbNumberOfDefinedFields As System.Windows.Forms.TextBox
  Friend WithEvents tbserverid As System.Windows.Forms.TextBox
  Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
  Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
  Friend WithEvents WIZHELPBUTTON As System.Windows.Forms.Button
End Class
