<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardChartTypessummaryoptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardChartTypessummaryoptions))
        Me.CHKscattersymbolsvertically = New System.Windows.Forms.CheckBox()
        Me.CBScatterChartNumSyms = New System.Windows.Forms.ComboBox()
        Me.LabelsSymbolsPerRow = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CBExtraListSummary = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'CHKscattersymbolsvertically
        '
        Me.CHKscattersymbolsvertically.AutoSize = True
        Me.CHKscattersymbolsvertically.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKscattersymbolsvertically.Location = New System.Drawing.Point(21, 28)
        Me.CHKscattersymbolsvertically.Name = "CHKscattersymbolsvertically"
        Me.CHKscattersymbolsvertically.Size = New System.Drawing.Size(183, 22)
        Me.CHKscattersymbolsvertically.TabIndex = 259
        Me.CHKscattersymbolsvertically.Text = "Scatter symbols vertically"
        Me.CHKscattersymbolsvertically.UseVisualStyleBackColor = True
        '
        'CBScatterChartNumSyms
        '
        Me.CBScatterChartNumSyms.BackColor = System.Drawing.SystemColors.Window
        Me.CBScatterChartNumSyms.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBScatterChartNumSyms.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CBScatterChartNumSyms.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBScatterChartNumSyms.Items.AddRange(New Object() {"SPI", "Number1", "Number3", "Number4", "Number5", "Number6", "Number7", "Number8", "Number9", "Number10", "Number11", "Number12", "Number13", "Number 14", "Number15", "Number16", "Number17", "Number18 ", "Number19", "Number20"})
        Me.CBScatterChartNumSyms.Location = New System.Drawing.Point(148, 73)
        Me.CBScatterChartNumSyms.Name = "CBScatterChartNumSyms"
        Me.CBScatterChartNumSyms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBScatterChartNumSyms.Size = New System.Drawing.Size(37, 26)
        Me.CBScatterChartNumSyms.TabIndex = 251
        Me.CBScatterChartNumSyms.Visible = False
        '
        'LabelsSymbolsPerRow
        '
        Me.LabelsSymbolsPerRow.BackColor = System.Drawing.Color.Transparent
        Me.LabelsSymbolsPerRow.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelsSymbolsPerRow.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.LabelsSymbolsPerRow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelsSymbolsPerRow.Location = New System.Drawing.Point(21, 73)
        Me.LabelsSymbolsPerRow.Name = "LabelsSymbolsPerRow"
        Me.LabelsSymbolsPerRow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelsSymbolsPerRow.Size = New System.Drawing.Size(121, 19)
        Me.LabelsSymbolsPerRow.TabIndex = 257
        Me.LabelsSymbolsPerRow.Text = "Symbols per row:"
        Me.LabelsSymbolsPerRow.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelsSymbolsPerRow.Visible = False
        '
        'Button2
        '
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.Button2.Location = New System.Drawing.Point(88, 163)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 29)
        Me.Button2.TabIndex = 262
        Me.Button2.Text = "OK"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CBExtraListSummary
        '
        Me.CBExtraListSummary.BackColor = System.Drawing.SystemColors.Window
        Me.CBExtraListSummary.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBExtraListSummary.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CBExtraListSummary.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBExtraListSummary.Location = New System.Drawing.Point(100, 115)
        Me.CBExtraListSummary.Name = "CBExtraListSummary"
        Me.CBExtraListSummary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBExtraListSummary.Size = New System.Drawing.Size(85, 26)
        Me.CBExtraListSummary.TabIndex = 263
        Me.CBExtraListSummary.Visible = False
        '
        'FormWizardChartTypessummaryoptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(269, 204)
        Me.ControlBox = False
        Me.Controls.Add(Me.CBExtraListSummary)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.CHKscattersymbolsvertically)
        Me.Controls.Add(Me.CBScatterChartNumSyms)
        Me.Controls.Add(Me.LabelsSymbolsPerRow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormWizardChartTypessummaryoptions"
        Me.Text = "Summary options"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CHKscattersymbolsvertically As CheckBox
    Public WithEvents CBScatterChartNumSyms As ComboBox
    Public WithEvents LabelsSymbolsPerRow As Label
    Friend WithEvents Button2 As Button
    Public WithEvents CBExtraListSummary As ComboBox
End Class
