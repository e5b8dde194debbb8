<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCodeDefinitions1More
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
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TBcodedcode16 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle16 = New System.Windows.Forms.TextBox()
        Me.BTNColor16 = New System.Windows.Forms.Button()
        Me.CBCodedSymbology16 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode17 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle17 = New System.Windows.Forms.TextBox()
        Me.BTNColor17 = New System.Windows.Forms.Button()
        Me.CBCodedSymbology17 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode18 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle18 = New System.Windows.Forms.TextBox()
        Me.BTNColor18 = New System.Windows.Forms.Button()
        Me.CBCodedSymbology18 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode19 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle19 = New System.Windows.Forms.TextBox()
        Me.BTNColor19 = New System.Windows.Forms.Button()
        Me.CBCodedSymbology19 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode20 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle20 = New System.Windows.Forms.TextBox()
        Me.BTNColor20 = New System.Windows.Forms.Button()
        Me.CBCodedSymbology20 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode21 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle21 = New System.Windows.Forms.TextBox()
        Me.BTNColor21 = New System.Windows.Forms.Button()
        Me.CBCodedSymbology21 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode22 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle22 = New System.Windows.Forms.TextBox()
        Me.BTNColor22 = New System.Windows.Forms.Button()
        Me.CBCodedSymbology22 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode23 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle23 = New System.Windows.Forms.TextBox()
        Me.BTNColor23 = New System.Windows.Forms.Button()
        Me.CBCodedSymbology23 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode24 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle24 = New System.Windows.Forms.TextBox()
        Me.BTNColor24 = New System.Windows.Forms.Button()
        Me.CBCodedSymbology24 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode25 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle25 = New System.Windows.Forms.TextBox()
        Me.BTNColor25 = New System.Windows.Forms.Button()
        Me.CBCodedSymbology25 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode26 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle26 = New System.Windows.Forms.TextBox()
        Me.BTNColor26 = New System.Windows.Forms.Button()
        Me.CBCodedSymbology26 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode27 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle27 = New System.Windows.Forms.TextBox()
        Me.BTNColor27 = New System.Windows.Forms.Button()
        Me.CBCodedSymbology27 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode28 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle28 = New System.Windows.Forms.TextBox()
        Me.BTNColor28 = New System.Windows.Forms.Button()
        Me.CBCodedSymbology28 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode29 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle29 = New System.Windows.Forms.TextBox()
        Me.BTNColor29 = New System.Windows.Forms.Button()
        Me.CBCodedSymbology29 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode30 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle30 = New System.Windows.Forms.TextBox()
        Me.BTNColor30 = New System.Windows.Forms.Button()
        Me.CBCodedSymbology30 = New System.Windows.Forms.ComboBox()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Calibri", 15.75!)
        Me.Label12.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label12.Location = New System.Drawing.Point(53, 28)
        Me.Label12.Size = New System.Drawing.Size(518, 26)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Project to Milestones Wizard - Set up more swimlane codes"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label12.Name = "Label12"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label7.Location = New System.Drawing.Point(95, 77)
        Me.Label7.Size = New System.Drawing.Size(83, 17)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "For this code:"
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label6.Location = New System.Drawing.Point(183, 77)
        Me.Label6.Size = New System.Drawing.Size(83, 17)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Use this title:"
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label5.Location = New System.Drawing.Point(391, 77)
        Me.Label5.Size = New System.Drawing.Size(83, 17)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Color:"
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label4.Location = New System.Drawing.Point(469, 77)
        Me.Label4.Size = New System.Drawing.Size(83, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Symbology:"
        Me.Label4.Name = "Label4"
        '
        'TBcodedcode16
        '
        Me.TBcodedcode16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode16.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode16.Location = New System.Drawing.Point(98, 99)
        Me.TBcodedcode16.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode16.TabIndex = 10
        Me.TBcodedcode16.Name = "TBcodedcode16"
        '
        'TBcodedtitle16
        '
        Me.TBcodedtitle16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle16.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle16.Location = New System.Drawing.Point(186, 99)
        Me.TBcodedtitle16.Size = New System.Drawing.Size(190, 23)
        Me.TBcodedtitle16.TabIndex = 11
        Me.TBcodedtitle16.Name = "TBcodedtitle16"
        '
        'BTNColor16
        '
        Me.BTNColor16.BackColor = System.Drawing.Color.White
        Me.BTNColor16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor16.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor16.ForeColor = System.Drawing.Color.Black
        Me.BTNColor16.Location = New System.Drawing.Point(394, 99)
        Me.BTNColor16.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor16.TabIndex = 12
        Me.BTNColor16.Text = "Change"
        Me.BTNColor16.UseVisualStyleBackColor = False
        Me.BTNColor16.Name = "BTNColor16"
        '
        'CBCodedSymbology16
        '
        Me.CBCodedSymbology16.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology16.FormattingEnabled = True
        Me.CBCodedSymbology16.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology16.Location = New System.Drawing.Point(472, 99)
        Me.CBCodedSymbology16.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology16.TabIndex = 13
        Me.CBCodedSymbology16.Name = "CBCodedSymbology16"
        '
        'TBcodedcode17
        '
        Me.TBcodedcode17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode17.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode17.Location = New System.Drawing.Point(98, 127)
        Me.TBcodedcode17.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode17.TabIndex = 14
        Me.TBcodedcode17.Name = "TBcodedcode17"
        '
        'TBcodedtitle17
        '
        Me.TBcodedtitle17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle17.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle17.Location = New System.Drawing.Point(186, 127)
        Me.TBcodedtitle17.Size = New System.Drawing.Size(190, 23)
        Me.TBcodedtitle17.TabIndex = 15
        Me.TBcodedtitle17.Name = "TBcodedtitle17"
        '
        'BTNColor17
        '
        Me.BTNColor17.BackColor = System.Drawing.Color.White
        Me.BTNColor17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor17.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor17.ForeColor = System.Drawing.Color.Black
        Me.BTNColor17.Location = New System.Drawing.Point(394, 127)
        Me.BTNColor17.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor17.TabIndex = 16
        Me.BTNColor17.Text = "Change"
        Me.BTNColor17.UseVisualStyleBackColor = False
        Me.BTNColor17.Name = "BTNColor17"
        '
        'CBCodedSymbology17
        '
        Me.CBCodedSymbology17.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology17.FormattingEnabled = True
        Me.CBCodedSymbology17.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology17.Location = New System.Drawing.Point(472, 127)
        Me.CBCodedSymbology17.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology17.TabIndex = 17
        Me.CBCodedSymbology17.Name = "CBCodedSymbology17"
        '
        'TBcodedcode18
        '
        Me.TBcodedcode18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode18.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode18.Location = New System.Drawing.Point(98, 155)
        Me.TBcodedcode18.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode18.TabIndex = 18
        Me.TBcodedcode18.Name = "TBcodedcode18"
        '
        'TBcodedtitle18
        '
        Me.TBcodedtitle18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle18.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle18.Location = New System.Drawing.Point(186, 155)
        Me.TBcodedtitle18.Size = New System.Drawing.Size(190, 23)
        Me.TBcodedtitle18.TabIndex = 19
        Me.TBcodedtitle18.Name = "TBcodedtitle18"
        '
        'BTNColor18
        '
        Me.BTNColor18.BackColor = System.Drawing.Color.White
        Me.BTNColor18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor18.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor18.ForeColor = System.Drawing.Color.Black
        Me.BTNColor18.Location = New System.Drawing.Point(394, 155)
        Me.BTNColor18.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor18.TabIndex = 20
        Me.BTNColor18.Text = "Change"
        Me.BTNColor18.UseVisualStyleBackColor = False
        Me.BTNColor18.Name = "BTNColor18"
        '
        'CBCodedSymbology18
        '
        Me.CBCodedSymbology18.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology18.FormattingEnabled = True
        Me.CBCodedSymbology18.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology18.Location = New System.Drawing.Point(472, 155)
        Me.CBCodedSymbology18.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology18.TabIndex = 21
        Me.CBCodedSymbology18.Name = "CBCodedSymbology18"
        '
        'TBcodedcode19
        '
        Me.TBcodedcode19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode19.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode19.Location = New System.Drawing.Point(98, 183)
        Me.TBcodedcode19.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode19.TabIndex = 22
        Me.TBcodedcode19.Name = "TBcodedcode19"
        '
        'TBcodedtitle19
        '
        Me.TBcodedtitle19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle19.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle19.Location = New System.Drawing.Point(186, 183)
        Me.TBcodedtitle19.Size = New System.Drawing.Size(190, 23)
        Me.TBcodedtitle19.TabIndex = 23
        Me.TBcodedtitle19.Name = "TBcodedtitle19"
        '
        'BTNColor19
        '
        Me.BTNColor19.BackColor = System.Drawing.Color.White
        Me.BTNColor19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor19.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor19.ForeColor = System.Drawing.Color.Black
        Me.BTNColor19.Location = New System.Drawing.Point(394, 183)
        Me.BTNColor19.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor19.TabIndex = 24
        Me.BTNColor19.Text = "Change"
        Me.BTNColor19.UseVisualStyleBackColor = False
        Me.BTNColor19.Name = "BTNColor19"
        '
        'CBCodedSymbology19
        '
        Me.CBCodedSymbology19.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology19.FormattingEnabled = True
        Me.CBCodedSymbology19.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology19.Location = New System.Drawing.Point(472, 183)
        Me.CBCodedSymbology19.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology19.TabIndex = 25
        Me.CBCodedSymbology19.Name = "CBCodedSymbology19"
        '
        'TBcodedcode20
        '
        Me.TBcodedcode20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode20.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode20.Location = New System.Drawing.Point(98, 211)
        Me.TBcodedcode20.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode20.TabIndex = 26
        Me.TBcodedcode20.Name = "TBcodedcode20"
        '
        'TBcodedtitle20
        '
        Me.TBcodedtitle20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle20.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle20.Location = New System.Drawing.Point(186, 211)
        Me.TBcodedtitle20.Size = New System.Drawing.Size(190, 23)
        Me.TBcodedtitle20.TabIndex = 27
        Me.TBcodedtitle20.Name = "TBcodedtitle20"
        '
        'BTNColor20
        '
        Me.BTNColor20.BackColor = System.Drawing.Color.White
        Me.BTNColor20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor20.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor20.ForeColor = System.Drawing.Color.Black
        Me.BTNColor20.Location = New System.Drawing.Point(394, 211)
        Me.BTNColor20.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor20.TabIndex = 28
        Me.BTNColor20.Text = "Change"
        Me.BTNColor20.UseVisualStyleBackColor = False
        Me.BTNColor20.Name = "BTNColor20"
        '
        'CBCodedSymbology20
        '
        Me.CBCodedSymbology20.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology20.FormattingEnabled = True
        Me.CBCodedSymbology20.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology20.Location = New System.Drawing.Point(472, 211)
        Me.CBCodedSymbology20.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology20.TabIndex = 29
        Me.CBCodedSymbology20.Name = "CBCodedSymbology20"
        '
        'TBcodedcode21
        '
        Me.TBcodedcode21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode21.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode21.Location = New System.Drawing.Point(98, 239)
        Me.TBcodedcode21.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode21.TabIndex = 30
        Me.TBcodedcode21.Name = "TBcodedcode21"
        '
        'TBcodedtitle21
        '
        Me.TBcodedtitle21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle21.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle21.Location = New System.Drawing.Point(186, 239)
        Me.TBcodedtitle21.Size = New System.Drawing.Size(190, 23)
        Me.TBcodedtitle21.TabIndex = 31
        Me.TBcodedtitle21.Name = "TBcodedtitle21"
        '
        'BTNColor21
        '
        Me.BTNColor21.BackColor = System.Drawing.Color.White
        Me.BTNColor21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor21.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor21.ForeColor = System.Drawing.Color.Black
        Me.BTNColor21.Location = New System.Drawing.Point(394, 239)
        Me.BTNColor21.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor21.TabIndex = 32
        Me.BTNColor21.Text = "Change"
        Me.BTNColor21.UseVisualStyleBackColor = False
        Me.BTNColor21.Name = "BTNColor21"
        '
        'CBCodedSymbology21
        '
        Me.CBCodedSymbology21.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology21.FormattingEnabled = True
        Me.CBCodedSymbology21.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology21.Location = New System.Drawing.Point(472, 239)
        Me.CBCodedSymbology21.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology21.TabIndex = 33
        Me.CBCodedSymbology21.Name = "CBCodedSymbology21"
        '
        'TBcodedcode22
        '
        Me.TBcodedcode22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode22.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode22.Location = New System.Drawing.Point(98, 267)
        Me.TBcodedcode22.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode22.TabIndex = 34
        Me.TBcodedcode22.Name = "TBcodedcode22"
        '
        'TBcodedtitle22
        '
        Me.TBcodedtitle22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle22.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle22.Location = New System.Drawing.Point(186, 267)
        Me.TBcodedtitle22.Size = New System.Drawing.Size(190, 23)
        Me.TBcodedtitle22.TabIndex = 35
        Me.TBcodedtitle22.Name = "TBcodedtitle22"
        '
        'BTNColor22
        '
        Me.BTNColor22.BackColor = System.Drawing.Color.White
        Me.BTNColor22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor22.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor22.ForeColor = System.Drawing.Color.Black
        Me.BTNColor22.Location = New System.Drawing.Point(394, 267)
        Me.BTNColor22.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor22.TabIndex = 36
        Me.BTNColor22.Text = "Change"
        Me.BTNColor22.UseVisualStyleBackColor = False
        Me.BTNColor22.Name = "BTNColor22"
        '
        'CBCodedSymbology22
        '
        Me.CBCodedSymbology22.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology22.FormattingEnabled = True
        Me.CBCodedSymbology22.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology22.Location = New System.Drawing.Point(472, 267)
        Me.CBCodedSymbology22.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology22.TabIndex = 37
        Me.CBCodedSymbology22.Name = "CBCodedSymbology22"
        '
        'TBcodedcode23
        '
        Me.TBcodedcode23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode23.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode23.Location = New System.Drawing.Point(98, 295)
        Me.TBcodedcode23.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode23.TabIndex = 38
        Me.TBcodedcode23.Name = "TBcodedcode23"
        '
        'TBcodedtitle23
        '
        Me.TBcodedtitle23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle23.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle23.Location = New System.Drawing.Point(186, 295)
        Me.TBcodedtitle23.Size = New System.Drawing.Size(190, 23)
        Me.TBcodedtitle23.TabIndex = 39
        Me.TBcodedtitle23.Name = "TBcodedtitle23"
        '
        'BTNColor23
        '
        Me.BTNColor23.BackColor = System.Drawing.Color.White
        Me.BTNColor23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor23.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor23.ForeColor = System.Drawing.Color.Black
        Me.BTNColor23.Location = New System.Drawing.Point(394, 295)
        Me.BTNColor23.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor23.TabIndex = 40
        Me.BTNColor23.Text = "Change"
        Me.BTNColor23.UseVisualStyleBackColor = False
        Me.BTNColor23.Name = "BTNColor23"
        '
        'CBCodedSymbology23
        '
        Me.CBCodedSymbology23.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology23.FormattingEnabled = True
        Me.CBCodedSymbology23.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology23.Location = New System.Drawing.Point(472, 295)
        Me.CBCodedSymbology23.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology23.TabIndex = 41
        Me.CBCodedSymbology23.Name = "CBCodedSymbology23"
        '
        'TBcodedcode24
        '
        Me.TBcodedcode24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode24.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode24.Location = New System.Drawing.Point(98, 323)
        Me.TBcodedcode24.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode24.TabIndex = 42
        Me.TBcodedcode24.Name = "TBcodedcode24"
        '
        'TBcodedtitle24
        '
        Me.TBcodedtitle24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle24.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle24.Location = New System.Drawing.Point(186, 323)
        Me.TBcodedtitle24.Size = New System.Drawing.Size(190, 23)
        Me.TBcodedtitle24.TabIndex = 43
        Me.TBcodedtitle24.Name = "TBcodedtitle24"
        '
        'BTNColor24
        '
        Me.BTNColor24.BackColor = System.Drawing.Color.White
        Me.BTNColor24.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor24.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor24.ForeColor = System.Drawing.Color.Black
        Me.BTNColor24.Location = New System.Drawing.Point(394, 323)
        Me.BTNColor24.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor24.TabIndex = 44
        Me.BTNColor24.Text = "Change"
        Me.BTNColor24.UseVisualStyleBackColor = False
        Me.BTNColor24.Name = "BTNColor24"
        '
        'CBCodedSymbology24
        '
        Me.CBCodedSymbology24.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology24.FormattingEnabled = True
        Me.CBCodedSymbology24.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology24.Location = New System.Drawing.Point(472, 323)
        Me.CBCodedSymbology24.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology24.TabIndex = 45
        Me.CBCodedSymbology24.Name = "CBCodedSymbology24"
        '
        'TBcodedcode25
        '
        Me.TBcodedcode25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode25.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode25.Location = New System.Drawing.Point(98, 351)
        Me.TBcodedcode25.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode25.TabIndex = 46
        Me.TBcodedcode25.Name = "TBcodedcode25"
        '
        'TBcodedtitle25
        '
        Me.TBcodedtitle25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle25.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle25.Location = New System.Drawing.Point(186, 351)
        Me.TBcodedtitle25.Size = New System.Drawing.Size(190, 23)
        Me.TBcodedtitle25.TabIndex = 47
        Me.TBcodedtitle25.Name = "TBcodedtitle25"
        '
        'BTNColor25
        '
        Me.BTNColor25.BackColor = System.Drawing.Color.White
        Me.BTNColor25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor25.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor25.ForeColor = System.Drawing.Color.Black
        Me.BTNColor25.Location = New System.Drawing.Point(394, 351)
        Me.BTNColor25.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor25.TabIndex = 48
        Me.BTNColor25.Text = "Change"
        Me.BTNColor25.UseVisualStyleBackColor = False
        Me.BTNColor25.Name = "BTNColor25"
        '
        'CBCodedSymbology25
        '
        Me.CBCodedSymbology25.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology25.FormattingEnabled = True
        Me.CBCodedSymbology25.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology25.Location = New System.Drawing.Point(472, 351)
        Me.CBCodedSymbology25.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology25.TabIndex = 49
        Me.CBCodedSymbology25.Name = "CBCodedSymbology25"
        '
        'TBcodedcode26
        '
        Me.TBcodedcode26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode26.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode26.Location = New System.Drawing.Point(98, 379)
        Me.TBcodedcode26.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode26.TabIndex = 50
        Me.TBcodedcode26.Name = "TBcodedcode26"
        '
        'TBcodedtitle26
        '
        Me.TBcodedtitle26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle26.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle26.Location = New System.Drawing.Point(186, 379)
        Me.TBcodedtitle26.Size = New System.Drawing.Size(190, 23)
        Me.TBcodedtitle26.TabIndex = 51
        Me.TBcodedtitle26.Name = "TBcodedtitle26"
        '
        'BTNColor26
        '
        Me.BTNColor26.BackColor = System.Drawing.Color.White
        Me.BTNColor26.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor26.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor26.ForeColor = System.Drawing.Color.Black
        Me.BTNColor26.Location = New System.Drawing.Point(394, 379)
        Me.BTNColor26.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor26.TabIndex = 52
        Me.BTNColor26.Text = "Change"
        Me.BTNColor26.UseVisualStyleBackColor = False
        Me.BTNColor26.Name = "BTNColor26"
        '
        'CBCodedSymbology26
        '
        Me.CBCodedSymbology26.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology26.FormattingEnabled = True
        Me.CBCodedSymbology26.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology26.Location = New System.Drawing.Point(472, 379)
        Me.CBCodedSymbology26.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology26.TabIndex = 53
        Me.CBCodedSymbology26.Name = "CBCodedSymbology26"
        '
        'TBcodedcode27
        '
        Me.TBcodedcode27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode27.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode27.Location = New System.Drawing.Point(98, 407)
        Me.TBcodedcode27.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode27.TabIndex = 54
        Me.TBcodedcode27.Name = "TBcodedcode27"
        '
        'TBcodedtitle27
        '
        Me.TBcodedtitle27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle27.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle27.Location = New System.Drawing.Point(186, 407)
        Me.TBcodedtitle27.Size = New System.Drawing.Size(190, 23)
        Me.TBcodedtitle27.TabIndex = 55
        Me.TBcodedtitle27.Name = "TBcodedtitle27"
        '
        'BTNColor27
        '
        Me.BTNColor27.BackColor = System.Drawing.Color.White
        Me.BTNColor27.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor27.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor27.ForeColor = System.Drawing.Color.Black
        Me.BTNColor27.Location = New System.Drawing.Point(394, 407)
        Me.BTNColor27.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor27.TabIndex = 56
        Me.BTNColor27.Text = "Change"
        Me.BTNColor27.UseVisualStyleBackColor = False
        Me.BTNColor27.Name = "BTNColor27"
        '
        'CBCodedSymbology27
        '
        Me.CBCodedSymbology27.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology27.FormattingEnabled = True
        Me.CBCodedSymbology27.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology27.Location = New System.Drawing.Point(472, 407)
        Me.CBCodedSymbology27.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology27.TabIndex = 57
        Me.CBCodedSymbology27.Name = "CBCodedSymbology27"
        '
        'TBcodedcode28
        '
        Me.TBcodedcode28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode28.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode28.Location = New System.Drawing.Point(98, 435)
        Me.TBcodedcode28.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode28.TabIndex = 58
        Me.TBcodedcode28.Name = "TBcodedcode28"
        '
        'TBcodedtitle28
        '
        Me.TBcodedtitle28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle28.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle28.Location = New System.Drawing.Point(186, 435)
        Me.TBcodedtitle28.Size = New System.Drawing.Size(190, 23)
        Me.TBcodedtitle28.TabIndex = 59
        Me.TBcodedtitle28.Name = "TBcodedtitle28"
        '
        'BTNColor28
        '
        Me.BTNColor28.BackColor = System.Drawing.Color.White
        Me.BTNColor28.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor28.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor28.ForeColor = System.Drawing.Color.Black
        Me.BTNColor28.Location = New System.Drawing.Point(394, 435)
        Me.BTNColor28.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor28.TabIndex = 60
        Me.BTNColor28.Text = "Change"
        Me.BTNColor28.UseVisualStyleBackColor = False
        Me.BTNColor28.Name = "BTNColor28"
        '
        'CBCodedSymbology28
        '
        Me.CBCodedSymbology28.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology28.FormattingEnabled = True
        Me.CBCodedSymbology28.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology28.Location = New System.Drawing.Point(472, 435)
        Me.CBCodedSymbology28.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology28.TabIndex = 61
        Me.CBCodedSymbology28.Name = "CBCodedSymbology28"
        '
        'TBcodedcode29
        '
        Me.TBcodedcode29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode29.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode29.Location = New System.Drawing.Point(98, 463)
        Me.TBcodedcode29.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode29.TabIndex = 62
        Me.TBcodedcode29.Name = "TBcodedcode29"
        '
        'TBcodedtitle29
        '
        Me.TBcodedtitle29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle29.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle29.Location = New System.Drawing.Point(186, 463)
        Me.TBcodedtitle29.Size = New System.Drawing.Size(190, 23)
        Me.TBcodedtitle29.TabIndex = 63
        Me.TBcodedtitle29.Name = "TBcodedtitle29"
        '
        'BTNColor29
        '
        Me.BTNColor29.BackColor = System.Drawing.Color.White
        Me.BTNColor29.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor29.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor29.ForeColor = System.Drawing.Color.Black
        Me.BTNColor29.Location = New System.Drawing.Point(394, 463)
        Me.BTNColor29.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor29.TabIndex = 64
        Me.BTNColor29.Text = "Change"
        Me.BTNColor29.UseVisualStyleBackColor = False
        Me.BTNColor29.Name = "BTNColor29"
        '
        'CBCodedSymbology29
        '
        Me.CBCodedSymbology29.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology29.FormattingEnabled = True
        Me.CBCodedSymbology29.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology29.Location = New System.Drawing.Point(472, 463)
        Me.CBCodedSymbology29.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology29.TabIndex = 65
        Me.CBCodedSymbology29.Name = "CBCodedSymbology29"
        '
        'TBcodedcode30
        '
        Me.TBcodedcode30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode30.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode30.Location = New System.Drawing.Point(98, 491)
        Me.TBcodedcode30.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode30.TabIndex = 66
        Me.TBcodedcode30.Name = "TBcodedcode30"
        '
        'TBcodedtitle30
        '
        Me.TBcodedtitle30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle30.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle30.Location = New System.Drawing.Point(186, 491)
        Me.TBcodedtitle30.Size = New System.Drawing.Size(190, 23)
        Me.TBcodedtitle30.TabIndex = 67
        Me.TBcodedtitle30.Name = "TBcodedtitle30"
        '
        'BTNColor30
        '
        Me.BTNColor30.BackColor = System.Drawing.Color.White
        Me.BTNColor30.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor30.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor30.ForeColor = System.Drawing.Color.Black
        Me.BTNColor30.Location = New System.Drawing.Point(394, 491)
        Me.BTNColor30.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor30.TabIndex = 68
        Me.BTNColor30.Text = "Change"
        Me.BTNColor30.UseVisualStyleBackColor = False
        Me.BTNColor30.Name = "BTNColor30"
        '
        'CBCodedSymbology30
        '
        Me.CBCodedSymbology30.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology30.FormattingEnabled = True
        Me.CBCodedSymbology30.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology30.Location = New System.Drawing.Point(472, 491)
        Me.CBCodedSymbology30.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology30.TabIndex = 69
        Me.CBCodedSymbology30.Name = "CBCodedSymbology30"
        '
        'WIZBACKBUTTON
        '
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(282, 536)
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZBACKBUTTON.TabIndex = 70
        Me.WIZBACKBUTTON.Text = "BACK"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        '
        'FormCodeDefinitions1More
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(625, 573)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TBcodedcode16)
        Me.Controls.Add(Me.TBcodedtitle16)
        Me.Controls.Add(Me.BTNColor16)
        Me.Controls.Add(Me.CBCodedSymbology16)
        Me.Controls.Add(Me.TBcodedcode17)
        Me.Controls.Add(Me.TBcodedtitle17)
        Me.Controls.Add(Me.BTNColor17)
        Me.Controls.Add(Me.CBCodedSymbology17)
        Me.Controls.Add(Me.TBcodedcode18)
        Me.Controls.Add(Me.TBcodedtitle18)
        Me.Controls.Add(Me.BTNColor18)
        Me.Controls.Add(Me.CBCodedSymbology18)
        Me.Controls.Add(Me.TBcodedcode19)
        Me.Controls.Add(Me.TBcodedtitle19)
        Me.Controls.Add(Me.BTNColor19)
        Me.Controls.Add(Me.CBCodedSymbology19)
        Me.Controls.Add(Me.TBcodedcode20)
        Me.Controls.Add(Me.TBcodedtitle20)
        Me.Controls.Add(Me.BTNColor20)
        Me.Controls.Add(Me.CBCodedSymbology20)
        Me.Controls.Add(Me.TBcodedcode21)
        Me.Controls.Add(Me.TBcodedtitle21)
        Me.Controls.Add(Me.BTNColor21)
        Me.Controls.Add(Me.CBCodedSymbology21)
        Me.Controls.Add(Me.TBcodedcode22)
        Me.Controls.Add(Me.TBcodedtitle22)
        Me.Controls.Add(Me.BTNColor22)
        Me.Controls.Add(Me.CBCodedSymbology22)
        Me.Controls.Add(Me.TBcodedcode23)
        Me.Controls.Add(Me.TBcodedtitle23)
        Me.Controls.Add(Me.BTNColor23)
        Me.Controls.Add(Me.CBCodedSymbology23)
        Me.Controls.Add(Me.TBcodedcode24)
        Me.Controls.Add(Me.TBcodedtitle24)
        Me.Controls.Add(Me.BTNColor24)
        Me.Controls.Add(Me.CBCodedSymbology24)
        Me.Controls.Add(Me.TBcodedcode25)
        Me.Controls.Add(Me.TBcodedtitle25)
        Me.Controls.Add(Me.BTNColor25)
        Me.Controls.Add(Me.CBCodedSymbology25)
        Me.Controls.Add(Me.TBcodedcode26)
        Me.Controls.Add(Me.TBcodedtitle26)
        Me.Controls.Add(Me.BTNColor26)
        Me.Controls.Add(Me.CBCodedSymbology26)
        Me.Controls.Add(Me.TBcodedcode27)
        Me.Controls.Add(Me.TBcodedtitle27)
        Me.Controls.Add(Me.BTNColor27)
        Me.Controls.Add(Me.CBCodedSymbology27)
        Me.Controls.Add(Me.TBcodedcode28)
        Me.Controls.Add(Me.TBcodedtitle28)
        Me.Controls.Add(Me.BTNColor28)
        Me.Controls.Add(Me.CBCodedSymbology28)
        Me.Controls.Add(Me.TBcodedcode29)
        Me.Controls.Add(Me.TBcodedtitle29)
        Me.Controls.Add(Me.BTNColor29)
        Me.Controls.Add(Me.CBCodedSymbology29)
        Me.Controls.Add(Me.TBcodedcode30)
        Me.Controls.Add(Me.TBcodedtitle30)
        Me.Controls.Add(Me.BTNColor30)
        Me.Controls.Add(Me.CBCodedSymbology30)
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCodeDefinitions1More"
        Me.Text = "  "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TBcodedcode16 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle16 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor16 As System.Windows.Forms.Button
    Friend WithEvents CBCodedSymbology16 As System.Windows.Forms.ComboBox
    Friend WithEvents TBcodedcode17 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle17 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor17 As System.Windows.Forms.Button
    Friend WithEvents CBCodedSymbology17 As System.Windows.Forms.ComboBox
    Friend WithEvents TBcodedcode18 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle18 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor18 As System.Windows.Forms.Button
    Friend WithEvents CBCodedSymbology18 As System.Windows.Forms.ComboBox
    Friend WithEvents TBcodedcode19 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle19 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor19 As System.Windows.Forms.Button
    Friend WithEvents CBCodedSymbology19 As System.Windows.Forms.ComboBox
    Friend WithEvents TBcodedcode20 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle20 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor20 As System.Windows.Forms.Button
    Friend WithEvents CBCodedSymbology20 As System.Windows.Forms.ComboBox
    Friend WithEvents TBcodedcode21 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle21 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor21 As System.Windows.Forms.Button
    Friend WithEvents CBCodedSymbology21 As System.Windows.Forms.ComboBox
    Friend WithEvents TBcodedcode22 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle22 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor22 As System.Windows.Forms.Button
    Friend WithEvents CBCodedSymbology22 As System.Windows.Forms.ComboBox
    Friend WithEvents TBcodedcode23 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle23 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor23 As System.Windows.Forms.Button
    Friend WithEvents CBCodedSymbology23 As System.Windows.Forms.ComboBox
    Friend WithEvents TBcodedcode24 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle24 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor24 As System.Windows.Forms.Button
    Friend WithEvents CBCodedSymbology24 As System.Windows.Forms.ComboBox
    Friend WithEvents TBcodedcode25 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle25 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor25 As System.Windows.Forms.Button
    Friend WithEvents CBCodedSymbology25 As System.Windows.Forms.ComboBox
    Friend WithEvents TBcodedcode26 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle26 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor26 As System.Windows.Forms.Button
    Friend WithEvents CBCodedSymbology26 As System.Windows.Forms.ComboBox
    Friend WithEvents TBcodedcode27 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle27 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor27 As System.Windows.Forms.Button
    Friend WithEvents CBCodedSymbology27 As System.Windows.Forms.ComboBox
    Friend WithEvents TBcodedcode28 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle28 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor28 As System.Windows.Forms.Button
    Friend WithEvents CBCodedSymbology28 As System.Windows.Forms.ComboBox
    Friend WithEvents TBcodedcode29 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle29 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor29 As System.Windows.Forms.Button
    Friend WithEvents CBCodedSymbology29 As System.Windows.Forms.ComboBox
    Friend WithEvents TBcodedcode30 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle30 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor30 As System.Windows.Forms.Button
    Friend WithEvents CBCodedSymbology30 As System.Windows.Forms.ComboBox
    Friend WithEvents WIZBACKBUTTON As System.Windows.Forms.Button
End Class
