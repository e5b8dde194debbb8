<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAboutThisFormatdlg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAboutThisFormatdlg))
        Me.Aboutbox = New System.Windows.Forms.RichTextBox()
        Me.BTNOK = New System.Windows.Forms.Button()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.BTNHelp = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Aboutbox
        '
        Me.Aboutbox.Location = New System.Drawing.Point(12, 12)
        Me.Aboutbox.Name = "Aboutbox"
        Me.Aboutbox.Size = New System.Drawing.Size(550, 414)
        Me.Aboutbox.TabIndex = 0
        Me.Aboutbox.Text = ""
        '
        'BTNOK
        '
        Me.BTNOK.AutoSize = True
        Me.BTNOK.BackColor = System.Drawing.Color.White
        Me.BTNOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNOK.Location = New System.Drawing.Point(152, 478)
        Me.BTNOK.Name = "BTNOK"
        Me.BTNOK.Size = New System.Drawing.Size(128, 27)
        Me.BTNOK.TabIndex = 1
        Me.BTNOK.Text = "OK"
        Me.BTNOK.UseVisualStyleBackColor = False
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\temp\projecthelp.chm"
        '
        'BTNHelp
        '
        Me.BTNHelp.BackColor = System.Drawing.Color.White
        Me.BTNHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNHelp.Location = New System.Drawing.Point(310, 478)
        Me.BTNHelp.Name = "BTNHelp"
        Me.BTNHelp.Size = New System.Drawing.Size(128, 27)
        Me.BTNHelp.TabIndex = 2
        Me.BTNHelp.Text = "HELP"
        Me.BTNHelp.UseVisualStyleBackColor = False
        '
        'FormAboutThisFormatdlg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(574, 529)
        Me.ControlBox = False
        Me.Controls.Add(Me.BTNHelp)
        Me.Controls.Add(Me.BTNOK)
        Me.Controls.Add(Me.Aboutbox)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.HelpProvider1.SetHelpString(Me, "testxxx")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormAboutThisFormatdlg"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "  "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Aboutbox As RichTextBox
    Friend WithEvents BTNOK As Button
    Friend WithEvents HelpProvider1 As HelpProvider
    Friend WithEvents BTNHelp As Button
End Class
