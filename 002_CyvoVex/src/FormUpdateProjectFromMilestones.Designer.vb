<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUpdateProjectFromMilestones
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormUpdateProjectFromMilestones))
        Me.CBRefreshwith = New System.Windows.Forms.ComboBox()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CBUpdateNote = New System.Windows.Forms.CheckBox()
        Me.RBUpdatewithfinishdate = New System.Windows.Forms.RadioButton()
        Me.RBUpdatewithStartDate = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CBProjectFieldtoUpdate = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.WIZUPDATEBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZHELPBUTTON = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CBRefreshwith
        '
        Me.CBRefreshwith.BackColor = System.Drawing.SystemColors.Window
        Me.CBRefreshwith.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBRefreshwith.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBRefreshwith.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBRefreshwith.Items.AddRange(New Object() {"UniqueID", "WBS", "Text1", "Text2", "Text3", "Text4", "Text5", "Text6", "Text7", "Text8", "Text9", "Text10", "Text11", "Text12", "Text13", "Text14", "Text15", "Text16", "Text17", "Text18", "Text19", "Text20", "Text21", "Text22", "Text23", "Text24", "Text25", "Text26", "Text27", "Text28", "Text29", "Text30"})
        Me.CBRefreshwith.Location = New System.Drawing.Point(70, 83)
        Me.CBRefreshwith.Name = "CBRefreshwith"
        Me.CBRefreshwith.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBRefreshwith.Size = New System.Drawing.Size(188, 21)
        Me.CBRefreshwith.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.CBRefreshwith, "Select the identifier used when importing or tagging symbols. ")
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.Color.Transparent
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(42, 57)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(127, 23)
        Me._Label1_0.TabIndex = 13
        Me._Label1_0.Text = "Update Using:"
        Me.ToolTip1.SetToolTip(Me._Label1_0, "the identifier used when importing or tagging symbols.")
        '
        'CBUpdateNote
        '
        Me.CBUpdateNote.AutoSize = True
        Me.CBUpdateNote.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBUpdateNote.Location = New System.Drawing.Point(70, 249)
        Me.CBUpdateNote.Name = "CBUpdateNote"
        Me.CBUpdateNote.Size = New System.Drawing.Size(160, 19)
        Me.CBUpdateNote.TabIndex = 62
        Me.CBUpdateNote.Text = "Update Project note field "
        Me.ToolTip1.SetToolTip(Me.CBUpdateNote, "Update Project note field ")
        Me.CBUpdateNote.UseVisualStyleBackColor = True
        '
        'RBUpdatewithfinishdate
        '
        Me.RBUpdatewithfinishdate.AutoSize = True
        Me.RBUpdatewithfinishdate.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RBUpdatewithfinishdate.Location = New System.Drawing.Point(70, 219)
        Me.RBUpdatewithfinishdate.Name = "RBUpdatewithfinishdate"
        Me.RBUpdatewithfinishdate.Size = New System.Drawing.Size(417, 19)
        Me.RBUpdatewithfinishdate.TabIndex = 60
        Me.RBUpdatewithfinishdate.TabStop = True
        Me.RBUpdatewithfinishdate.Text = "Update Project field with symbol text from symbol tagged with Finish Date"
        Me.ToolTip1.SetToolTip(Me.RBUpdatewithfinishdate, "Update Project field with symbol text from symbol tagged with Finish Date")
        Me.RBUpdatewithfinishdate.UseVisualStyleBackColor = True
        '
        'RBUpdatewithStartDate
        '
        Me.RBUpdatewithStartDate.AutoSize = True
        Me.RBUpdatewithStartDate.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RBUpdatewithStartDate.Location = New System.Drawing.Point(70, 192)
        Me.RBUpdatewithStartDate.Name = "RBUpdatewithStartDate"
        Me.RBUpdatewithStartDate.Size = New System.Drawing.Size(410, 19)
        Me.RBUpdatewithStartDate.TabIndex = 59
        Me.RBUpdatewithStartDate.TabStop = True
        Me.RBUpdatewithStartDate.Text = "Update Project field with symbol text from symbol tagged with Start Date"
        Me.ToolTip1.SetToolTip(Me.RBUpdatewithStartDate, "Update Project field with symbol text from symbol tagged with Start Date")
        Me.RBUpdatewithStartDate.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label2.Location = New System.Drawing.Point(42, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(154, 18)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "Project Field to Update:"
        '
        'CBProjectFieldtoUpdate
        '
        Me.CBProjectFieldtoUpdate.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBProjectFieldtoUpdate.FormattingEnabled = True
        Me.CBProjectFieldtoUpdate.Items.AddRange(New Object() {"Name", "Note", "Text 1", "Text 2", "Text 3", "Text 4", "Text 5", "Text 6", "Text 7", "Text 8", "Text 9", "Text 10", "Text 11", "Text 12", "Text 13", "Text 14", "Text 15", "Text 16", "Text 17", "Text 18", "Text 19", "Text 20", "Text 21", "Text 22", "Text 23", "Text 24", "Text 25", "Text 26", "Text 27", "Text 28", "Text 29", "Text 30"})
        Me.CBProjectFieldtoUpdate.Location = New System.Drawing.Point(70, 154)
        Me.CBProjectFieldtoUpdate.Name = "CBProjectFieldtoUpdate"
        Me.CBProjectFieldtoUpdate.Size = New System.Drawing.Size(245, 21)
        Me.CBProjectFieldtoUpdate.TabIndex = 58
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Calibri", 15.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label10.Location = New System.Drawing.Point(129, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(271, 24)
        Me.Label10.TabIndex = 144
        Me.Label10.Text = "Update Project from Milestones"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'WIZUPDATEBUTTON
        '
        Me.WIZUPDATEBUTTON.Location = New System.Drawing.Point(455, 280)
        Me.WIZUPDATEBUTTON.Name = "WIZUPDATEBUTTON"
        Me.WIZUPDATEBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZUPDATEBUTTON.TabIndex = 281
        Me.WIZUPDATEBUTTON.Text = "UPDATE"
        Me.WIZUPDATEBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(229, 280)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZCANCELBUTTON.TabIndex = 280
        Me.WIZCANCELBUTTON.Text = "CANCEL"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZHELPBUTTON
        '
        Me.WIZHELPBUTTON.Location = New System.Drawing.Point(12, 280)
        Me.WIZHELPBUTTON.Name = "WIZHELPBUTTON"
        Me.WIZHELPBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZHELPBUTTON.TabIndex = 279
        Me.WIZHELPBUTTON.Text = "HELP"
        Me.WIZHELPBUTTON.UseVisualStyleBackColor = True
        '
        'FormUpdateProjectFromMilestones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(528, 321)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZUPDATEBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZHELPBUTTON)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.CBUpdateNote)
        Me.Controls.Add(Me.CBRefreshwith)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me._Label1_0)
        Me.Controls.Add(Me.RBUpdatewithfinishdate)
        Me.Controls.Add(Me.RBUpdatewithStartDate)
        Me.Controls.Add(Me.CBProjectFieldtoUpdate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormUpdateProjectFromMilestones"
        Me.Text = "  "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CBRefreshwith As System.Windows.Forms.ComboBox
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Friend WithEvents CBUpdateNote As System.Windows.Forms.CheckBox
    Friend WithEvents RBUpdatewithfinishdate As System.Windows.Forms.RadioButton
    Friend WithEvents RBUpdatewithStartDate As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CBProjectFieldtoUpdate As System.Windows.Forms.ComboBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents WIZUPDATEBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZHELPBUTTON As System.Windows.Forms.Button
End Class
