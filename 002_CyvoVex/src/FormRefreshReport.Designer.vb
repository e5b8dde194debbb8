<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRefreshReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRefreshReport))
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.OK = New System.Windows.Forms.Button()
        Me.PrintReport = New System.Windows.Forms.Button()
        Me.RefreshReportRTB = New System.Windows.Forms.RichTextBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.SuspendLayout()
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'OK
        '
        Me.OK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.OK.Location = New System.Drawing.Point(272, 11)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(75, 23)
        Me.OK.TabIndex = 0
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'PrintReport
        '
        Me.PrintReport.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PrintReport.Location = New System.Drawing.Point(165, 11)
        Me.PrintReport.Name = "PrintReport"
        Me.PrintReport.Size = New System.Drawing.Size(84, 23)
        Me.PrintReport.TabIndex = 1
        Me.PrintReport.Text = "Print Report"
        Me.PrintReport.UseVisualStyleBackColor = True
        '
        'RefreshReportRTB
        '
        Me.RefreshReportRTB.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.RefreshReportRTB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RefreshReportRTB.Cursor = System.Windows.Forms.Cursors.Default
        Me.RefreshReportRTB.DetectUrls = False
        Me.RefreshReportRTB.Location = New System.Drawing.Point(3, 52)
        Me.RefreshReportRTB.Name = "RefreshReportRTB"
        Me.RefreshReportRTB.Size = New System.Drawing.Size(533, 459)
        Me.RefreshReportRTB.TabIndex = 2
        Me.RefreshReportRTB.Text = ""
        '
        'FormRefreshReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(539, 512)
        Me.Controls.Add(Me.RefreshReportRTB)
        Me.Controls.Add(Me.PrintReport)
        Me.Controls.Add(Me.OK)
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormRefreshReport"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Refresh Report"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents PrintReport As System.Windows.Forms.Button
    Friend WithEvents RefreshReportRTB As System.Windows.Forms.RichTextBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument

End Class
