<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPopulateColumn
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPopulateColumn))
        Me.CBrefreshwith = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Fieldname = New System.Windows.Forms.Label()
        Me.FieldName2 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZHELPBUTTON = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CBrefreshwith
        '
        Me.CBrefreshwith.BackColor = System.Drawing.SystemColors.Window
        Me.CBrefreshwith.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBrefreshwith.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.CBrefreshwith.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBrefreshwith.Items.AddRange(New Object() {"UniqueID", "Text1", "Text2", "Text3", "Text4", "Text5", "Text6", "Text7", "Text8", "Text9", "Text10", "Text11", "Text12", "Text13", "Text14", "Text15", "Text16", "Text17", "Text18", "Text19", "Text20", "Text21", "Text22", "Text23", "Text24", "Text25", "Text26", "Text27", "Text28", "Text29", "Text30", "WBS"})
        Me.CBrefreshwith.Location = New System.Drawing.Point(173, 131)
        Me.CBrefreshwith.Name = "CBrefreshwith"
        Me.CBrefreshwith.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBrefreshwith.Size = New System.Drawing.Size(241, 21)
        Me.CBrefreshwith.TabIndex = 61
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label2.Location = New System.Drawing.Point(58, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(409, 18)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "Populate this column from the active Microsoft Project schedule?"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label1.Location = New System.Drawing.Point(93, 134)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 18)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Unique ID:"
        '
        'Fieldname
        '
        Me.Fieldname.AutoSize = True
        Me.Fieldname.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Fieldname.Location = New System.Drawing.Point(93, 110)
        Me.Fieldname.Name = "Fieldname"
        Me.Fieldname.Size = New System.Drawing.Size(81, 18)
        Me.Fieldname.TabIndex = 68
        Me.Fieldname.Text = "Field name:"
        '
        'FieldName2
        '
        Me.FieldName2.AutoSize = True
        Me.FieldName2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.FieldName2.Location = New System.Drawing.Point(170, 110)
        Me.FieldName2.Name = "FieldName2"
        Me.FieldName2.Size = New System.Drawing.Size(77, 18)
        Me.FieldName2.TabIndex = 69
        Me.FieldName2.Text = "Field name"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label12.Location = New System.Drawing.Point(94, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(333, 23)
        Me.Label12.TabIndex = 186
        Me.Label12.Text = "Populate a column from Microsoft Project"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(420, 217)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZFINISHBUTTON.TabIndex = 281
        Me.WIZFINISHBUTTON.Text = "finish"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(219, 217)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(68, 29)
        Me.WIZCANCELBUTTON.TabIndex = 280
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZHELPBUTTON
        '
        Me.WIZHELPBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZHELPBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZHELPBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZHELPBUTTON.Location = New System.Drawing.Point(28, 217)
        Me.WIZHELPBUTTON.Name = "WIZHELPBUTTON"
        Me.WIZHELPBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZHELPBUTTON.TabIndex = 279
        Me.WIZHELPBUTTON.Text = "help"
        Me.WIZHELPBUTTON.UseVisualStyleBackColor = True
        '
        'FormPopulateColumn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(521, 272)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZHELPBUTTON)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.FieldName2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Fieldname)
        Me.Controls.Add(Me.CBrefreshwith)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormPopulateColumn"
        Me.Text = "  "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents CBrefreshwith As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Fieldname As System.Windows.Forms.Label
    Friend WithEvents FieldName2 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZHELPBUTTON As System.Windows.Forms.Button
End Class
