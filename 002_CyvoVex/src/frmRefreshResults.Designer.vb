<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRefreshResults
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRefreshResults))
        Me.RefreshResultsRTB = New System.Windows.Forms.RichTextBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.ViewPrintReport = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'RefreshResultsRTB
        '
        Me.RefreshResultsRTB.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.RefreshResultsRTB.Location = New System.Drawing.Point(33, 27)
        Me.RefreshResultsRTB.Name = "RefreshResultsRTB"
        Me.RefreshResultsRTB.Size = New System.Drawing.Size(404, 165)
        Me.RefreshResultsRTB.TabIndex = 0
        Me.RefreshResultsRTB.Text = ""
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(122, 226)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(75, 23)
        Me.OK.TabIndex = 1
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'ViewPrintReport
        '
        Me.ViewPrintReport.Location = New System.Drawing.Point(238, 226)
        Me.ViewPrintReport.Name = "ViewPrintReport"
        Me.ViewPrintReport.Size = New System.Drawing.Size(144, 23)
        Me.ViewPrintReport.TabIndex = 2
        Me.ViewPrintReport.Text = "View/Print Report"
        Me.ViewPrintReport.UseVisualStyleBackColor = True
        '
        'frmRefreshResults
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(473, 271)
        Me.ControlBox = False
        Me.Controls.Add(Me.ViewPrintReport)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.RefreshResultsRTB)
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmRefreshResults"
        Me.RightToLeftLayout = True
        Me.Text = "Refresh Results"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RefreshResultsRTB As System.Windows.Forms.RichTextBox
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents ViewPrintReport As System.Windows.Forms.Button
End Class
