<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardSymbologyOptions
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Schedulepic = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CHKcriticaltasksRed = New System.Windows.Forms.CheckBox()
        Me.CHKganttshowdependencies = New System.Windows.Forms.CheckBox()
        Me.CHKShadeSymbolsAndBars = New System.Windows.Forms.CheckBox()
        Me.CHKsetpercentcompleteforindividualbars = New System.Windows.Forms.CheckBox()
        Me.CHKDateLine = New System.Windows.Forms.CheckBox()
        Me.CHKStatusLine = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RBProjectSummaryDates = New System.Windows.Forms.RadioButton()
        Me.RBMilestonesSummaryDates = New System.Windows.Forms.RadioButton()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZHELPBUTTON = New System.Windows.Forms.Button()
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZNEXTBUTTON = New System.Windows.Forms.Button()
        CType(Me.Schedulepic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label4.Location = New System.Drawing.Point(12, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(704, 26)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Symbology options"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Schedulepic
        '
        Me.Schedulepic.BackColor = System.Drawing.Color.White
        Me.Schedulepic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Schedulepic.Location = New System.Drawing.Point(19, 42)
        Me.Schedulepic.Name = "Schedulepic"
        Me.Schedulepic.Size = New System.Drawing.Size(692, 400)
        Me.Schedulepic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Schedulepic.TabIndex = 1
        Me.Schedulepic.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CHKcriticaltasksRed)
        Me.GroupBox1.Controls.Add(Me.CHKganttshowdependencies)
        Me.GroupBox1.Controls.Add(Me.CHKShadeSymbolsAndBars)
        Me.GroupBox1.Controls.Add(Me.CHKsetpercentcompleteforindividualbars)
        Me.GroupBox1.Controls.Add(Me.CHKDateLine)
        Me.GroupBox1.Controls.Add(Me.CHKStatusLine)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 452)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(440, 110)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Options"
        '
        'CHKcriticaltasksRed
        '
        Me.CHKcriticaltasksRed.Location = New System.Drawing.Point(12, 22)
        Me.CHKcriticaltasksRed.Name = "CHKcriticaltasksRed"
        Me.CHKcriticaltasksRed.Size = New System.Drawing.Size(200, 22)
        Me.CHKcriticaltasksRed.TabIndex = 0
        Me.CHKcriticaltasksRed.Text = "Color critical tasks red"
        Me.CHKcriticaltasksRed.UseVisualStyleBackColor = True
        '
        'CHKganttshowdependencies
        '
        Me.CHKganttshowdependencies.Location = New System.Drawing.Point(12, 50)
        Me.CHKganttshowdependencies.Name = "CHKganttshowdependencies"
        Me.CHKganttshowdependencies.Size = New System.Drawing.Size(200, 22)
        Me.CHKganttshowdependencies.TabIndex = 1
        Me.CHKganttshowdependencies.Text = "Show dependencies"
        Me.CHKganttshowdependencies.UseVisualStyleBackColor = True
        '
        'CHKShadeSymbolsAndBars
        '
        Me.CHKShadeSymbolsAndBars.Location = New System.Drawing.Point(12, 78)
        Me.CHKShadeSymbolsAndBars.Name = "CHKShadeSymbolsAndBars"
        Me.CHKShadeSymbolsAndBars.Size = New System.Drawing.Size(210, 22)
        Me.CHKShadeSymbolsAndBars.TabIndex = 2
        Me.CHKShadeSymbolsAndBars.Text = "Shade symbols and bars to status"
        Me.CHKShadeSymbolsAndBars.UseVisualStyleBackColor = True
        '
        'CHKsetpercentcompleteforindividualbars
        '
        Me.CHKsetpercentcompleteforindividualbars.Location = New System.Drawing.Point(228, 22)
        Me.CHKsetpercentcompleteforindividualbars.Name = "CHKsetpercentcompleteforindividualbars"
        Me.CHKsetpercentcompleteforindividualbars.Size = New System.Drawing.Size(206, 22)
        Me.CHKsetpercentcompleteforindividualbars.TabIndex = 3
        Me.CHKsetpercentcompleteforindividualbars.Text = "Set % complete for each bar"
        Me.CHKsetpercentcompleteforindividualbars.UseVisualStyleBackColor = True
        '
        'CHKDateLine
        '
        Me.CHKDateLine.Location = New System.Drawing.Point(228, 50)
        Me.CHKDateLine.Name = "CHKDateLine"
        Me.CHKDateLine.Size = New System.Drawing.Size(206, 22)
        Me.CHKDateLine.TabIndex = 4
        Me.CHKDateLine.Text = "Show current date line"
        Me.CHKDateLine.UseVisualStyleBackColor = True
        '
        'CHKStatusLine
        '
        Me.CHKStatusLine.Location = New System.Drawing.Point(228, 78)
        Me.CHKStatusLine.Name = "CHKStatusLine"
        Me.CHKStatusLine.Size = New System.Drawing.Size(206, 22)
        Me.CHKStatusLine.TabIndex = 5
        Me.CHKStatusLine.Text = "Show status date line"
        Me.CHKStatusLine.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RBProjectSummaryDates)
        Me.GroupBox2.Controls.Add(Me.RBMilestonesSummaryDates)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox2.Location = New System.Drawing.Point(471, 452)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(240, 110)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Summary bars"
        '
        'RBProjectSummaryDates
        '
        Me.RBProjectSummaryDates.Location = New System.Drawing.Point(12, 28)
        Me.RBProjectSummaryDates.Name = "RBProjectSummaryDates"
        Me.RBProjectSummaryDates.Size = New System.Drawing.Size(220, 22)
        Me.RBProjectSummaryDates.TabIndex = 0
        Me.RBProjectSummaryDates.Text = "Use Project's summary dates"
        Me.RBProjectSummaryDates.UseVisualStyleBackColor = True
        '
        'RBMilestonesSummaryDates
        '
        Me.RBMilestonesSummaryDates.Location = New System.Drawing.Point(12, 60)
        Me.RBMilestonesSummaryDates.Name = "RBMilestonesSummaryDates"
        Me.RBMilestonesSummaryDates.Size = New System.Drawing.Size(220, 22)
        Me.RBMilestonesSummaryDates.TabIndex = 1
        Me.RBMilestonesSummaryDates.Text = "Summarize the tasks shown"
        Me.RBMilestonesSummaryDates.UseVisualStyleBackColor = True
        '
        'WIZBACKBUTTON
        '
        Me.WIZBACKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZBACKBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZBACKBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(16, 580)
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZBACKBUTTON.TabIndex = 4
        Me.WIZBACKBUTTON.Text = "<< back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(167, 580)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZCANCELBUTTON.TabIndex = 5
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZHELPBUTTON
        '
        Me.WIZHELPBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZHELPBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZHELPBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZHELPBUTTON.Location = New System.Drawing.Point(318, 580)
        Me.WIZHELPBUTTON.Name = "WIZHELPBUTTON"
        Me.WIZHELPBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZHELPBUTTON.TabIndex = 6
        Me.WIZHELPBUTTON.Text = "help"
        Me.WIZHELPBUTTON.UseVisualStyleBackColor = True
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(469, 580)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZFINISHBUTTON.TabIndex = 7
        Me.WIZFINISHBUTTON.Text = "finish"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'WIZNEXTBUTTON
        '
        Me.WIZNEXTBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZNEXTBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZNEXTBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZNEXTBUTTON.Location = New System.Drawing.Point(620, 580)
        Me.WIZNEXTBUTTON.Name = "WIZNEXTBUTTON"
        Me.WIZNEXTBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZNEXTBUTTON.TabIndex = 8
        Me.WIZNEXTBUTTON.Text = "next >>"
        Me.WIZNEXTBUTTON.UseVisualStyleBackColor = True
        '
        'FormWizardSymbologyOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(728, 622)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Schedulepic)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZHELPBUTTON)
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZNEXTBUTTON)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormWizardSymbologyOptions"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.Schedulepic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Schedulepic As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents CHKcriticaltasksRed As System.Windows.Forms.CheckBox
    Public WithEvents CHKganttshowdependencies As System.Windows.Forms.CheckBox
    Public WithEvents CHKShadeSymbolsAndBars As System.Windows.Forms.CheckBox
    Public WithEvents CHKsetpercentcompleteforindividualbars As System.Windows.Forms.CheckBox
    Public WithEvents CHKDateLine As System.Windows.Forms.CheckBox
    Public WithEvents CHKStatusLine As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents RBProjectSummaryDates As System.Windows.Forms.RadioButton
    Public WithEvents RBMilestonesSummaryDates As System.Windows.Forms.RadioButton
    Friend WithEvents WIZBACKBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZHELPBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZNEXTBUTTON As System.Windows.Forms.Button
End Class
