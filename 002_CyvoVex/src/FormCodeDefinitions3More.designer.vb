<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCodeDefinitions3More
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCodeDefinitions3More))
        Me.BTNColor25 = New System.Windows.Forms.Button()
        Me.TBcodedtitle25 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode25 = New System.Windows.Forms.TextBox()
        Me.BTNColor24 = New System.Windows.Forms.Button()
        Me.TBcodedtitle24 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode24 = New System.Windows.Forms.TextBox()
        Me.BTNColor23 = New System.Windows.Forms.Button()
        Me.TBcodedtitle23 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode23 = New System.Windows.Forms.TextBox()
        Me.BTNColor22 = New System.Windows.Forms.Button()
        Me.TBcodedtitle22 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode22 = New System.Windows.Forms.TextBox()
        Me.BTNColor21 = New System.Windows.Forms.Button()
        Me.TBcodedtitle21 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode21 = New System.Windows.Forms.TextBox()
        Me.BTNColor17 = New System.Windows.Forms.Button()
        Me.BTNColor18 = New System.Windows.Forms.Button()
        Me.BTNColor19 = New System.Windows.Forms.Button()
        Me.BTNColor20 = New System.Windows.Forms.Button()
        Me.TBcodedtitle20 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle19 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle18 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle17 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle16 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode20 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode19 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode18 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode17 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode16 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.BTNColor26 = New System.Windows.Forms.Button()
        Me.BTNColor28 = New System.Windows.Forms.Button()
        Me.BTNColor29 = New System.Windows.Forms.Button()
        Me.BTNColor30 = New System.Windows.Forms.Button()
        Me.TBcodedtitle30 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle29 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle28 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle27 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle26 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode30 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode29 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode28 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode27 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode26 = New System.Windows.Forms.TextBox()
        Me.BTNColor27 = New System.Windows.Forms.Button()
        Me.BTNColor16 = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BTNColor25
        '
        Me.BTNColor25.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor25.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor25.Location = New System.Drawing.Point(464, 351)
        Me.BTNColor25.Name = "BTNColor25"
        Me.BTNColor25.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor25.TabIndex = 239
        Me.BTNColor25.UseVisualStyleBackColor = False
        '
        'TBcodedtitle25
        '
        Me.TBcodedtitle25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle25.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle25.Location = New System.Drawing.Point(186, 351)
        Me.TBcodedtitle25.Name = "TBcodedtitle25"
        Me.TBcodedtitle25.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle25.TabIndex = 238
        '
        'TBcodedcode25
        '
        Me.TBcodedcode25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode25.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode25.Location = New System.Drawing.Point(98, 351)
        Me.TBcodedcode25.Name = "TBcodedcode25"
        Me.TBcodedcode25.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode25.TabIndex = 237
        '
        'BTNColor24
        '
        Me.BTNColor24.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor24.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor24.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor24.Location = New System.Drawing.Point(464, 323)
        Me.BTNColor24.Name = "BTNColor24"
        Me.BTNColor24.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor24.TabIndex = 236
        Me.BTNColor24.UseVisualStyleBackColor = False
        '
        'TBcodedtitle24
        '
        Me.TBcodedtitle24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle24.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle24.Location = New System.Drawing.Point(186, 323)
        Me.TBcodedtitle24.Name = "TBcodedtitle24"
        Me.TBcodedtitle24.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle24.TabIndex = 235
        '
        'TBcodedcode24
        '
        Me.TBcodedcode24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode24.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode24.Location = New System.Drawing.Point(98, 323)
        Me.TBcodedcode24.Name = "TBcodedcode24"
        Me.TBcodedcode24.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode24.TabIndex = 234
        '
        'BTNColor23
        '
        Me.BTNColor23.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor23.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor23.Location = New System.Drawing.Point(464, 295)
        Me.BTNColor23.Name = "BTNColor23"
        Me.BTNColor23.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor23.TabIndex = 233
        Me.BTNColor23.UseVisualStyleBackColor = False
        '
        'TBcodedtitle23
        '
        Me.TBcodedtitle23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle23.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle23.Location = New System.Drawing.Point(186, 295)
        Me.TBcodedtitle23.Name = "TBcodedtitle23"
        Me.TBcodedtitle23.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle23.TabIndex = 232
        '
        'TBcodedcode23
        '
        Me.TBcodedcode23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode23.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode23.Location = New System.Drawing.Point(98, 295)
        Me.TBcodedcode23.Name = "TBcodedcode23"
        Me.TBcodedcode23.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode23.TabIndex = 231
        '
        'BTNColor22
        '
        Me.BTNColor22.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor22.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor22.Location = New System.Drawing.Point(464, 267)
        Me.BTNColor22.Name = "BTNColor22"
        Me.BTNColor22.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor22.TabIndex = 230
        Me.BTNColor22.UseVisualStyleBackColor = False
        '
        'TBcodedtitle22
        '
        Me.TBcodedtitle22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle22.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle22.Location = New System.Drawing.Point(186, 267)
        Me.TBcodedtitle22.Name = "TBcodedtitle22"
        Me.TBcodedtitle22.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle22.TabIndex = 229
        '
        'TBcodedcode22
        '
        Me.TBcodedcode22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode22.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode22.Location = New System.Drawing.Point(98, 267)
        Me.TBcodedcode22.Name = "TBcodedcode22"
        Me.TBcodedcode22.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode22.TabIndex = 228
        '
        'BTNColor21
        '
        Me.BTNColor21.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor21.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor21.Location = New System.Drawing.Point(464, 239)
        Me.BTNColor21.Name = "BTNColor21"
        Me.BTNColor21.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor21.TabIndex = 227
        Me.BTNColor21.UseVisualStyleBackColor = False
        '
        'TBcodedtitle21
        '
        Me.TBcodedtitle21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle21.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle21.Location = New System.Drawing.Point(186, 239)
        Me.TBcodedtitle21.Name = "TBcodedtitle21"
        Me.TBcodedtitle21.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle21.TabIndex = 226
        '
        'TBcodedcode21
        '
        Me.TBcodedcode21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode21.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode21.Location = New System.Drawing.Point(98, 239)
        Me.TBcodedcode21.Name = "TBcodedcode21"
        Me.TBcodedcode21.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode21.TabIndex = 225
        '
        'BTNColor17
        '
        Me.BTNColor17.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor17.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor17.Location = New System.Drawing.Point(464, 127)
        Me.BTNColor17.Name = "BTNColor17"
        Me.BTNColor17.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor17.TabIndex = 221
        Me.BTNColor17.UseVisualStyleBackColor = False
        '
        'BTNColor18
        '
        Me.BTNColor18.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor18.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor18.Location = New System.Drawing.Point(464, 155)
        Me.BTNColor18.Name = "BTNColor18"
        Me.BTNColor18.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor18.TabIndex = 222
        Me.BTNColor18.UseVisualStyleBackColor = False
        '
        'BTNColor19
        '
        Me.BTNColor19.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor19.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor19.Location = New System.Drawing.Point(464, 183)
        Me.BTNColor19.Name = "BTNColor19"
        Me.BTNColor19.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor19.TabIndex = 223
        Me.BTNColor19.UseVisualStyleBackColor = False
        '
        'BTNColor20
        '
        Me.BTNColor20.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor20.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor20.Location = New System.Drawing.Point(464, 211)
        Me.BTNColor20.Name = "BTNColor20"
        Me.BTNColor20.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor20.TabIndex = 224
        Me.BTNColor20.UseVisualStyleBackColor = False
        '
        'TBcodedtitle20
        '
        Me.TBcodedtitle20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle20.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle20.Location = New System.Drawing.Point(186, 211)
        Me.TBcodedtitle20.Name = "TBcodedtitle20"
        Me.TBcodedtitle20.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle20.TabIndex = 220
        '
        'TBcodedtitle19
        '
        Me.TBcodedtitle19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle19.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle19.Location = New System.Drawing.Point(186, 183)
        Me.TBcodedtitle19.Name = "TBcodedtitle19"
        Me.TBcodedtitle19.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle19.TabIndex = 219
        '
        'TBcodedtitle18
        '
        Me.TBcodedtitle18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle18.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle18.Location = New System.Drawing.Point(186, 155)
        Me.TBcodedtitle18.Name = "TBcodedtitle18"
        Me.TBcodedtitle18.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle18.TabIndex = 218
        '
        'TBcodedtitle17
        '
        Me.TBcodedtitle17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle17.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle17.Location = New System.Drawing.Point(186, 127)
        Me.TBcodedtitle17.Name = "TBcodedtitle17"
        Me.TBcodedtitle17.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle17.TabIndex = 217
        '
        'TBcodedtitle16
        '
        Me.TBcodedtitle16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle16.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle16.Location = New System.Drawing.Point(186, 99)
        Me.TBcodedtitle16.Name = "TBcodedtitle16"
        Me.TBcodedtitle16.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle16.TabIndex = 216
        '
        'TBcodedcode20
        '
        Me.TBcodedcode20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode20.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode20.Location = New System.Drawing.Point(98, 211)
        Me.TBcodedcode20.Name = "TBcodedcode20"
        Me.TBcodedcode20.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode20.TabIndex = 215
        '
        'TBcodedcode19
        '
        Me.TBcodedcode19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode19.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode19.Location = New System.Drawing.Point(98, 183)
        Me.TBcodedcode19.Name = "TBcodedcode19"
        Me.TBcodedcode19.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode19.TabIndex = 214
        '
        'TBcodedcode18
        '
        Me.TBcodedcode18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode18.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode18.Location = New System.Drawing.Point(98, 155)
        Me.TBcodedcode18.Name = "TBcodedcode18"
        Me.TBcodedcode18.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode18.TabIndex = 213
        '
        'TBcodedcode17
        '
        Me.TBcodedcode17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode17.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode17.Location = New System.Drawing.Point(98, 127)
        Me.TBcodedcode17.Name = "TBcodedcode17"
        Me.TBcodedcode17.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode17.TabIndex = 212
        '
        'TBcodedcode16
        '
        Me.TBcodedcode16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode16.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode16.Location = New System.Drawing.Point(98, 99)
        Me.TBcodedcode16.Name = "TBcodedcode16"
        Me.TBcodedcode16.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode16.TabIndex = 211
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.Label5.Location = New System.Drawing.Point(461, 77)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 14)
        Me.Label5.TabIndex = 245
        Me.Label5.Text = "Use this color:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.Label6.Location = New System.Drawing.Point(183, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 14)
        Me.Label6.TabIndex = 246
        Me.Label6.Text = "Use this title:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.Label7.Location = New System.Drawing.Point(95, 77)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 14)
        Me.Label7.TabIndex = 244
        Me.Label7.Text = "For this code:"
        '
        'BTNColor26
        '
        Me.BTNColor26.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor26.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor26.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor26.Location = New System.Drawing.Point(464, 379)
        Me.BTNColor26.Name = "BTNColor26"
        Me.BTNColor26.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor26.TabIndex = 257
        Me.BTNColor26.UseVisualStyleBackColor = False
        '
        'BTNColor28
        '
        Me.BTNColor28.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor28.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor28.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor28.Location = New System.Drawing.Point(464, 435)
        Me.BTNColor28.Name = "BTNColor28"
        Me.BTNColor28.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor28.TabIndex = 258
        Me.BTNColor28.UseVisualStyleBackColor = False
        '
        'BTNColor29
        '
        Me.BTNColor29.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor29.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor29.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor29.Location = New System.Drawing.Point(464, 463)
        Me.BTNColor29.Name = "BTNColor29"
        Me.BTNColor29.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor29.TabIndex = 259
        Me.BTNColor29.UseVisualStyleBackColor = False
        '
        'BTNColor30
        '
        Me.BTNColor30.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor30.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor30.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor30.Location = New System.Drawing.Point(464, 491)
        Me.BTNColor30.Name = "BTNColor30"
        Me.BTNColor30.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor30.TabIndex = 260
        Me.BTNColor30.UseVisualStyleBackColor = False
        '
        'TBcodedtitle30
        '
        Me.TBcodedtitle30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle30.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle30.Location = New System.Drawing.Point(186, 491)
        Me.TBcodedtitle30.Name = "TBcodedtitle30"
        Me.TBcodedtitle30.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle30.TabIndex = 256
        '
        'TBcodedtitle29
        '
        Me.TBcodedtitle29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle29.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle29.Location = New System.Drawing.Point(186, 463)
        Me.TBcodedtitle29.Name = "TBcodedtitle29"
        Me.TBcodedtitle29.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle29.TabIndex = 255
        '
        'TBcodedtitle28
        '
        Me.TBcodedtitle28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle28.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle28.Location = New System.Drawing.Point(186, 435)
        Me.TBcodedtitle28.Name = "TBcodedtitle28"
        Me.TBcodedtitle28.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle28.TabIndex = 254
        '
        'TBcodedtitle27
        '
        Me.TBcodedtitle27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle27.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle27.Location = New System.Drawing.Point(186, 407)
        Me.TBcodedtitle27.Name = "TBcodedtitle27"
        Me.TBcodedtitle27.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle27.TabIndex = 253
        '
        'TBcodedtitle26
        '
        Me.TBcodedtitle26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle26.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle26.Location = New System.Drawing.Point(186, 379)
        Me.TBcodedtitle26.Name = "TBcodedtitle26"
        Me.TBcodedtitle26.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle26.TabIndex = 252
        '
        'TBcodedcode30
        '
        Me.TBcodedcode30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode30.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode30.Location = New System.Drawing.Point(98, 491)
        Me.TBcodedcode30.Name = "TBcodedcode30"
        Me.TBcodedcode30.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode30.TabIndex = 251
        '
        'TBcodedcode29
        '
        Me.TBcodedcode29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode29.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode29.Location = New System.Drawing.Point(98, 463)
        Me.TBcodedcode29.Name = "TBcodedcode29"
        Me.TBcodedcode29.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode29.TabIndex = 250
        '
        'TBcodedcode28
        '
        Me.TBcodedcode28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode28.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode28.Location = New System.Drawing.Point(98, 435)
        Me.TBcodedcode28.Name = "TBcodedcode28"
        Me.TBcodedcode28.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode28.TabIndex = 249
        '
        'TBcodedcode27
        '
        Me.TBcodedcode27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode27.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode27.Location = New System.Drawing.Point(98, 407)
        Me.TBcodedcode27.Name = "TBcodedcode27"
        Me.TBcodedcode27.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode27.TabIndex = 248
        '
        'TBcodedcode26
        '
        Me.TBcodedcode26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode26.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode26.Location = New System.Drawing.Point(98, 379)
        Me.TBcodedcode26.Name = "TBcodedcode26"
        Me.TBcodedcode26.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode26.TabIndex = 247
        '
        'BTNColor27
        '
        Me.BTNColor27.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor27.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor27.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor27.Location = New System.Drawing.Point(464, 407)
        Me.BTNColor27.Name = "BTNColor27"
        Me.BTNColor27.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor27.TabIndex = 261
        Me.BTNColor27.UseVisualStyleBackColor = False
        '
        'BTNColor16
        '
        Me.BTNColor16.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor16.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor16.Location = New System.Drawing.Point(464, 99)
        Me.BTNColor16.Name = "BTNColor16"
        Me.BTNColor16.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor16.TabIndex = 262
        Me.BTNColor16.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Calibri", 15.75!)
        Me.Label12.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label12.Location = New System.Drawing.Point(53, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(518, 26)
        Me.Label12.TabIndex = 264
        Me.Label12.Text = "Project to Milestones Wizard - Set up more swimlane codes"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'WIZBACKBUTTON
        '
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(286, 536)
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZBACKBUTTON.TabIndex = 562
        Me.WIZBACKBUTTON.Text = "BACK"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'FormCodeDefinitions3More
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(625, 573)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.BTNColor16)
        Me.Controls.Add(Me.BTNColor27)
        Me.Controls.Add(Me.BTNColor26)
        Me.Controls.Add(Me.BTNColor28)
        Me.Controls.Add(Me.BTNColor29)
        Me.Controls.Add(Me.BTNColor30)
        Me.Controls.Add(Me.TBcodedtitle30)
        Me.Controls.Add(Me.TBcodedtitle29)
        Me.Controls.Add(Me.TBcodedtitle28)
        Me.Controls.Add(Me.TBcodedtitle27)
        Me.Controls.Add(Me.TBcodedtitle26)
        Me.Controls.Add(Me.TBcodedcode30)
        Me.Controls.Add(Me.TBcodedcode29)
        Me.Controls.Add(Me.TBcodedcode28)
        Me.Controls.Add(Me.TBcodedcode27)
        Me.Controls.Add(Me.TBcodedcode26)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.BTNColor25)
        Me.Controls.Add(Me.TBcodedtitle25)
        Me.Controls.Add(Me.TBcodedcode25)
        Me.Controls.Add(Me.BTNColor24)
        Me.Controls.Add(Me.TBcodedtitle24)
        Me.Controls.Add(Me.TBcodedcode24)
        Me.Controls.Add(Me.BTNColor23)
        Me.Controls.Add(Me.TBcodedtitle23)
        Me.Controls.Add(Me.TBcodedcode23)
        Me.Controls.Add(Me.BTNColor22)
        Me.Controls.Add(Me.TBcodedtitle22)
        Me.Controls.Add(Me.TBcodedcode22)
        Me.Controls.Add(Me.BTNColor21)
        Me.Controls.Add(Me.TBcodedtitle21)
        Me.Controls.Add(Me.TBcodedcode21)
        Me.Controls.Add(Me.BTNColor17)
        Me.Controls.Add(Me.BTNColor18)
        Me.Controls.Add(Me.BTNColor19)
        Me.Controls.Add(Me.BTNColor20)
        Me.Controls.Add(Me.TBcodedtitle20)
        Me.Controls.Add(Me.TBcodedtitle19)
        Me.Controls.Add(Me.TBcodedtitle18)
        Me.Controls.Add(Me.TBcodedtitle17)
        Me.Controls.Add(Me.TBcodedtitle16)
        Me.Controls.Add(Me.TBcodedcode20)
        Me.Controls.Add(Me.TBcodedcode19)
        Me.Controls.Add(Me.TBcodedcode18)
        Me.Controls.Add(Me.TBcodedcode17)
        Me.Controls.Add(Me.TBcodedcode16)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormCodeDefinitions3More"
        Me.Text = "  "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BTNColor25 As Button
    Friend WithEvents TBcodedtitle25 As TextBox
    Friend WithEvents TBcodedcode25 As TextBox
    Friend WithEvents BTNColor24 As Button
    Friend WithEvents TBcodedtitle24 As TextBox
    Friend WithEvents TBcodedcode24 As TextBox
    Friend WithEvents BTNColor23 As Button
    Friend WithEvents TBcodedtitle23 As TextBox
    Friend WithEvents TBcodedcode23 As TextBox
    Friend WithEvents BTNColor22 As Button
    Friend WithEvents TBcodedtitle22 As TextBox
    Friend WithEvents TBcodedcode22 As TextBox
    Friend WithEvents BTNColor21 As Button
    Friend WithEvents TBcodedtitle21 As TextBox
    Friend WithEvents TBcodedcode21 As TextBox
    Friend WithEvents BTNColor17 As Button
    Friend WithEvents BTNColor18 As Button
    Friend WithEvents BTNColor19 As Button
    Friend WithEvents BTNColor20 As Button
    Friend WithEvents TBcodedtitle20 As TextBox
    Friend WithEvents TBcodedtitle19 As TextBox
    Friend WithEvents TBcodedtitle18 As TextBox
    Friend WithEvents TBcodedtitle17 As TextBox
    Friend WithEvents TBcodedtitle16 As TextBox
    Friend WithEvents TBcodedcode20 As TextBox
    Friend WithEvents TBcodedcode19 As TextBox
    Friend WithEvents TBcodedcode18 As TextBox
    Friend WithEvents TBcodedcode17 As TextBox
    Friend WithEvents TBcodedcode16 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents BTNColor26 As Button
    Friend WithEvents BTNColor28 As Button
    Friend WithEvents BTNColor29 As Button
    Friend WithEvents BTNColor30 As Button
    Friend WithEvents TBcodedtitle30 As TextBox
    Friend WithEvents TBcodedtitle29 As TextBox
    Friend WithEvents TBcodedtitle28 As TextBox
    Friend WithEvents TBcodedtitle27 As TextBox
    Friend WithEvents TBcodedtitle26 As TextBox
    Friend WithEvents TBcodedcode30 As TextBox
    Friend WithEvents TBcodedcode29 As TextBox
    Friend WithEvents TBcodedcode28 As TextBox
    Friend WithEvents TBcodedcode27 As TextBox
    Friend WithEvents TBcodedcode26 As TextBox
    Friend WithEvents BTNColor27 As Button
    Friend WithEvents BTNColor16 As Button
    Friend WithEvents ColorDialog1 As ColorDialog
    Public WithEvents Label12 As Label
    Friend WithEvents WIZBACKBUTTON As Button
End Class
