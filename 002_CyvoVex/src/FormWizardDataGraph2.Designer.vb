<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardDataGraph2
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Picture3 = New System.Windows.Forms.PictureBox()
        Me.CHKShowGraph2 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CBcosttype4 = New System.Windows.Forms.ComboBox()
        Me.CHKgraphcum4 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CBcosttype5 = New System.Windows.Forms.ComboBox()
        Me.CHKgraphcum5 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CBcosttype6 = New System.Windows.Forms.ComboBox()
        Me.CHKgraphcum6 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RBGraph2Line = New System.Windows.Forms.RadioButton()
        Me.RBGraph2Bar = New System.Windows.Forms.RadioButton()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.WIZHELPBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZNEXTBUTTON = New System.Windows.Forms.Button()
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 15.75!)
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.Size = New System.Drawing.Size(120, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Data graph 2"
        Me.Label1.Name = "Label1"
        '
        'Picture3
        '
        Me.Picture3.BackColor = System.Drawing.Color.White
        Me.Picture3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture3.Location = New System.Drawing.Point(16, 40)
        Me.Picture3.Size = New System.Drawing.Size(696, 461)
        Me.Picture3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture3.TabIndex = 1
        Me.Picture3.TabStop = False
        Me.Picture3.Name = "Picture3"
        '
        'CHKShowGraph2
        '
        Me.CHKShowGraph2.AutoSize = True
        Me.CHKShowGraph2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKShowGraph2.Location = New System.Drawing.Point(16, 508)
        Me.CHKShowGraph2.Size = New System.Drawing.Size(160, 22)
        Me.CHKShowGraph2.TabIndex = 2
        Me.CHKShowGraph2.Text = "Show data graph 2"
        Me.CHKShowGraph2.UseVisualStyleBackColor = True
        Me.CHKShowGraph2.Name = "CHKShowGraph2"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CBcosttype4)
        Me.GroupBox1.Controls.Add(Me.CHKgraphcum4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CBcosttype5)
        Me.GroupBox1.Controls.Add(Me.CHKgraphcum5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CBcosttype6)
        Me.GroupBox1.Controls.Add(Me.CHKgraphcum6)
        Me.GroupBox1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 535)
        Me.GroupBox1.Size = New System.Drawing.Size(420, 125)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Value sets on graph 2"
        Me.GroupBox1.Name = "GroupBox1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 28)
        Me.Label2.Size = New System.Drawing.Size(75, 18)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Value set 4:"
        Me.Label2.Name = "Label2"
        '
        'CBcosttype4
        '
        Me.CBcosttype4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBcosttype4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBcosttype4.FormattingEnabled = True
        Me.CBcosttype4.Location = New System.Drawing.Point(95, 25)
        Me.CBcosttype4.Size = New System.Drawing.Size(200, 23)
        Me.CBcosttype4.TabIndex = 11
        Me.CBcosttype4.Name = "CBcosttype4"
        '
        'CHKgraphcum4
        '
        Me.CHKgraphcum4.AutoSize = True
        Me.CHKgraphcum4.Location = New System.Drawing.Point(310, 26)
        Me.CHKgraphcum4.Size = New System.Drawing.Size(95, 22)
        Me.CHKgraphcum4.TabIndex = 12
        Me.CHKgraphcum4.Text = "Cumulative"
        Me.CHKgraphcum4.UseVisualStyleBackColor = True
        Me.CHKgraphcum4.Name = "CHKgraphcum4"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 60)
        Me.Label3.Size = New System.Drawing.Size(75, 18)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Value set 5:"
        Me.Label3.Name = "Label3"
        '
        'CBcosttype5
        '
        Me.CBcosttype5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBcosttype5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBcosttype5.FormattingEnabled = True
        Me.CBcosttype5.Location = New System.Drawing.Point(95, 57)
        Me.CBcosttype5.Size = New System.Drawing.Size(200, 23)
        Me.CBcosttype5.TabIndex = 14
        Me.CBcosttype5.Name = "CBcosttype5"
        '
        'CHKgraphcum5
        '
        Me.CHKgraphcum5.AutoSize = True
        Me.CHKgraphcum5.Location = New System.Drawing.Point(310, 58)
        Me.CHKgraphcum5.Size = New System.Drawing.Size(95, 22)
        Me.CHKgraphcum5.TabIndex = 15
        Me.CHKgraphcum5.Text = "Cumulative"
        Me.CHKgraphcum5.UseVisualStyleBackColor = True
        Me.CHKgraphcum5.Name = "CHKgraphcum5"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 92)
        Me.Label4.Size = New System.Drawing.Size(75, 18)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Value set 6:"
        Me.Label4.Name = "Label4"
        '
        'CBcosttype6
        '
        Me.CBcosttype6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBcosttype6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBcosttype6.FormattingEnabled = True
        Me.CBcosttype6.Location = New System.Drawing.Point(95, 89)
        Me.CBcosttype6.Size = New System.Drawing.Size(200, 23)
        Me.CBcosttype6.TabIndex = 17
        Me.CBcosttype6.Name = "CBcosttype6"
        '
        'CHKgraphcum6
        '
        Me.CHKgraphcum6.AutoSize = True
        Me.CHKgraphcum6.Location = New System.Drawing.Point(310, 90)
        Me.CHKgraphcum6.Size = New System.Drawing.Size(95, 22)
        Me.CHKgraphcum6.TabIndex = 18
        Me.CHKgraphcum6.Text = "Cumulative"
        Me.CHKgraphcum6.UseVisualStyleBackColor = True
        Me.CHKgraphcum6.Name = "CHKgraphcum6"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RBGraph2Line)
        Me.GroupBox2.Controls.Add(Me.RBGraph2Bar)
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.GroupBox2.Location = New System.Drawing.Point(450, 535)
        Me.GroupBox2.Size = New System.Drawing.Size(262, 125)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Graph 2"
        Me.GroupBox2.Name = "GroupBox2"
        '
        'RBGraph2Line
        '
        Me.RBGraph2Line.AutoSize = True
        Me.RBGraph2Line.Location = New System.Drawing.Point(12, 24)
        Me.RBGraph2Line.Size = New System.Drawing.Size(60, 22)
        Me.RBGraph2Line.TabIndex = 20
        Me.RBGraph2Line.TabStop = True
        Me.RBGraph2Line.Text = "Lines"
        Me.RBGraph2Line.UseVisualStyleBackColor = True
        Me.RBGraph2Line.Name = "RBGraph2Line"
        '
        'RBGraph2Bar
        '
        Me.RBGraph2Bar.AutoSize = True
        Me.RBGraph2Bar.Location = New System.Drawing.Point(12, 50)
        Me.RBGraph2Bar.Size = New System.Drawing.Size(55, 22)
        Me.RBGraph2Bar.TabIndex = 21
        Me.RBGraph2Bar.Text = "Bars"
        Me.RBGraph2Bar.UseVisualStyleBackColor = True
        Me.RBGraph2Bar.Name = "RBGraph2Bar"
        '
        'WIZBACKBUTTON
        '
        Me.WIZBACKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZBACKBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZBACKBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(16, 670)
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZBACKBUTTON.TabIndex = 30
        Me.WIZBACKBUTTON.Text = "<< back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        '
        'WIZHELPBUTTON
        '
        Me.WIZHELPBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZHELPBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZHELPBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZHELPBUTTON.Location = New System.Drawing.Point(117, 670)
        Me.WIZHELPBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZHELPBUTTON.TabIndex = 31
        Me.WIZHELPBUTTON.Text = "help"
        Me.WIZHELPBUTTON.UseVisualStyleBackColor = True
        Me.WIZHELPBUTTON.Name = "WIZHELPBUTTON"
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(218, 670)
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZCANCELBUTTON.TabIndex = 32
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(420, 670)
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZFINISHBUTTON.TabIndex = 33
        Me.WIZFINISHBUTTON.Text = "finish"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        '
        'WIZNEXTBUTTON
        '
        Me.WIZNEXTBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZNEXTBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZNEXTBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZNEXTBUTTON.Location = New System.Drawing.Point(609, 670)
        Me.WIZNEXTBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZNEXTBUTTON.TabIndex = 34
        Me.WIZNEXTBUTTON.Text = "next >>"
        Me.WIZNEXTBUTTON.UseVisualStyleBackColor = True
        Me.WIZNEXTBUTTON.Name = "WIZNEXTBUTTON"
        '
        'FormWizardDataGraph2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(728, 706)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Picture3)
        Me.Controls.Add(Me.CHKShowGraph2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.WIZHELPBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZNEXTBUTTON)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormWizardDataGraph2"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Picture3 As System.Windows.Forms.PictureBox
    Friend WithEvents CHKShowGraph2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CBcosttype4 As System.Windows.Forms.ComboBox
    Friend WithEvents CHKgraphcum4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBcosttype5 As System.Windows.Forms.ComboBox
    Friend WithEvents CHKgraphcum5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CBcosttype6 As System.Windows.Forms.ComboBox
    Friend WithEvents CHKgraphcum6 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RBGraph2Line As System.Windows.Forms.RadioButton
    Friend WithEvents RBGraph2Bar As System.Windows.Forms.RadioButton
    Friend WithEvents WIZBACKBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZHELPBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZNEXTBUTTON As System.Windows.Forms.Button
End Class
