<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCodeDefinitions3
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
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCodeDefinitions3))
        Me.BTNDeleteSettings = New System.Windows.Forms.Button()
        Me.CBListOfSets = New System.Windows.Forms.ComboBox()
        Me.BTNSavecolorSettings = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BTNRetrieveSettings = New System.Windows.Forms.Button()
        Me.BTNColor15 = New System.Windows.Forms.Button()
        Me.TBcodedcode15 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle15 = New System.Windows.Forms.TextBox()
        Me.BTNColor14 = New System.Windows.Forms.Button()
        Me.TBcodedcode14 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle14 = New System.Windows.Forms.TextBox()
        Me.BTNColor13 = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.TBcodedcode13 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle13 = New System.Windows.Forms.TextBox()
        Me.BTNColor12 = New System.Windows.Forms.Button()
        Me.TBcodedcode12 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle12 = New System.Windows.Forms.TextBox()
        Me.BTNColor11 = New System.Windows.Forms.Button()
        Me.TBcodedcode11 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle11 = New System.Windows.Forms.TextBox()
        Me.BTNColor10 = New System.Windows.Forms.Button()
        Me.BTNColor9 = New System.Windows.Forms.Button()
        Me.BTNColor8 = New System.Windows.Forms.Button()
        Me.BTNColor7 = New System.Windows.Forms.Button()
        Me.BTNColor6 = New System.Windows.Forms.Button()
        Me.BTNColor5 = New System.Windows.Forms.Button()
        Me.BTNColor4 = New System.Windows.Forms.Button()
        Me.BTNColor3 = New System.Windows.Forms.Button()
        Me.BTNColor2 = New System.Windows.Forms.Button()
        Me.BTNColor1 = New System.Windows.Forms.Button()
        Me.TBcodedcode10 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode9 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode8 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode7 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode6 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode5 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle10 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle9 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle8 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle7 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle6 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle5 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle4 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle3 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle2 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode4 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode3 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode2 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle1 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Addmorecodes = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.WIZOKBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZCLEARBUTTON = New System.Windows.Forms.Button()
        Me.WIZHELPBUTTON = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BTNDeleteSettings
        '
        Me.BTNDeleteSettings.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNDeleteSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNDeleteSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNDeleteSettings.Location = New System.Drawing.Point(12, 154)
        Me.BTNDeleteSettings.Name = "BTNDeleteSettings"
        Me.BTNDeleteSettings.Size = New System.Drawing.Size(80, 23)
        Me.BTNDeleteSettings.TabIndex = 180
        Me.BTNDeleteSettings.Text = "Delete"
        Me.BTNDeleteSettings.UseVisualStyleBackColor = False
        '
        'CBListOfSets
        '
        Me.CBListOfSets.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBListOfSets.FormattingEnabled = True
        Me.CBListOfSets.Items.AddRange(New Object() {"Set 1", "Set 2", "Set 3", "Set 4", "Set 5", "Set 6", "Set 7", "Set 8", "Set 9", "Set 10"})
        Me.CBListOfSets.Location = New System.Drawing.Point(12, 64)
        Me.CBListOfSets.Name = "CBListOfSets"
        Me.CBListOfSets.Size = New System.Drawing.Size(80, 23)
        Me.CBListOfSets.TabIndex = 179
        Me.CBListOfSets.Text = "Set 1"
        '
        'BTNSavecolorSettings
        '
        Me.BTNSavecolorSettings.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNSavecolorSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNSavecolorSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNSavecolorSettings.Location = New System.Drawing.Point(12, 93)
        Me.BTNSavecolorSettings.Name = "BTNSavecolorSettings"
        Me.BTNSavecolorSettings.Size = New System.Drawing.Size(80, 23)
        Me.BTNSavecolorSettings.TabIndex = 178
        Me.BTNSavecolorSettings.Text = "Save "
        Me.BTNSavecolorSettings.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'BTNRetrieveSettings
        '
        Me.BTNRetrieveSettings.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNRetrieveSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNRetrieveSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNRetrieveSettings.Location = New System.Drawing.Point(12, 123)
        Me.BTNRetrieveSettings.Name = "BTNRetrieveSettings"
        Me.BTNRetrieveSettings.Size = New System.Drawing.Size(80, 23)
        Me.BTNRetrieveSettings.TabIndex = 177
        Me.BTNRetrieveSettings.Text = "Retrieve"
        Me.BTNRetrieveSettings.UseVisualStyleBackColor = False
        '
        'BTNColor15
        '
        Me.BTNColor15.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor15.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor15.Location = New System.Drawing.Point(477, 446)
        Me.BTNColor15.Name = "BTNColor15"
        Me.BTNColor15.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor15.TabIndex = 172
        Me.BTNColor15.UseVisualStyleBackColor = False
        '
        'TBcodedcode15
        '
        Me.TBcodedcode15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode15.Location = New System.Drawing.Point(113, 446)
        Me.TBcodedcode15.Name = "TBcodedcode15"
        Me.TBcodedcode15.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode15.TabIndex = 156
        '
        'TBcodedtitle15
        '
        Me.TBcodedtitle15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle15.Location = New System.Drawing.Point(199, 446)
        Me.TBcodedtitle15.Name = "TBcodedtitle15"
        Me.TBcodedtitle15.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle15.TabIndex = 157
        '
        'BTNColor14
        '
        Me.BTNColor14.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor14.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor14.Location = New System.Drawing.Point(477, 419)
        Me.BTNColor14.Name = "BTNColor14"
        Me.BTNColor14.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor14.TabIndex = 171
        Me.BTNColor14.UseVisualStyleBackColor = False
        '
        'TBcodedcode14
        '
        Me.TBcodedcode14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode14.Location = New System.Drawing.Point(113, 419)
        Me.TBcodedcode14.Name = "TBcodedcode14"
        Me.TBcodedcode14.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode14.TabIndex = 154
        '
        'TBcodedtitle14
        '
        Me.TBcodedtitle14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle14.Location = New System.Drawing.Point(199, 419)
        Me.TBcodedtitle14.Name = "TBcodedtitle14"
        Me.TBcodedtitle14.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle14.TabIndex = 155
        '
        'BTNColor13
        '
        Me.BTNColor13.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor13.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor13.Location = New System.Drawing.Point(477, 392)
        Me.BTNColor13.Name = "BTNColor13"
        Me.BTNColor13.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor13.TabIndex = 170
        Me.BTNColor13.UseVisualStyleBackColor = False
        '
        'TBcodedcode13
        '
        Me.TBcodedcode13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode13.Location = New System.Drawing.Point(113, 392)
        Me.TBcodedcode13.Name = "TBcodedcode13"
        Me.TBcodedcode13.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode13.TabIndex = 152
        '
        'TBcodedtitle13
        '
        Me.TBcodedtitle13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle13.Location = New System.Drawing.Point(199, 392)
        Me.TBcodedtitle13.Name = "TBcodedtitle13"
        Me.TBcodedtitle13.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle13.TabIndex = 153
        '
        'BTNColor12
        '
        Me.BTNColor12.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor12.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor12.Location = New System.Drawing.Point(477, 365)
        Me.BTNColor12.Name = "BTNColor12"
        Me.BTNColor12.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor12.TabIndex = 169
        Me.BTNColor12.UseVisualStyleBackColor = False
        '
        'TBcodedcode12
        '
        Me.TBcodedcode12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode12.Location = New System.Drawing.Point(113, 365)
        Me.TBcodedcode12.Name = "TBcodedcode12"
        Me.TBcodedcode12.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode12.TabIndex = 150
        '
        'TBcodedtitle12
        '
        Me.TBcodedtitle12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle12.Location = New System.Drawing.Point(199, 365)
        Me.TBcodedtitle12.Name = "TBcodedtitle12"
        Me.TBcodedtitle12.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle12.TabIndex = 151
        '
        'BTNColor11
        '
        Me.BTNColor11.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor11.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor11.Location = New System.Drawing.Point(477, 338)
        Me.BTNColor11.Name = "BTNColor11"
        Me.BTNColor11.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor11.TabIndex = 168
        Me.BTNColor11.UseVisualStyleBackColor = False
        '
        'TBcodedcode11
        '
        Me.TBcodedcode11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode11.Location = New System.Drawing.Point(113, 338)
        Me.TBcodedcode11.Name = "TBcodedcode11"
        Me.TBcodedcode11.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode11.TabIndex = 148
        '
        'TBcodedtitle11
        '
        Me.TBcodedtitle11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle11.Location = New System.Drawing.Point(199, 338)
        Me.TBcodedtitle11.Name = "TBcodedtitle11"
        Me.TBcodedtitle11.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle11.TabIndex = 149
        '
        'BTNColor10
        '
        Me.BTNColor10.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor10.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor10.Location = New System.Drawing.Point(477, 311)
        Me.BTNColor10.Name = "BTNColor10"
        Me.BTNColor10.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor10.TabIndex = 167
        Me.BTNColor10.UseVisualStyleBackColor = False
        '
        'BTNColor9
        '
        Me.BTNColor9.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor9.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor9.Location = New System.Drawing.Point(477, 284)
        Me.BTNColor9.Name = "BTNColor9"
        Me.BTNColor9.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor9.TabIndex = 166
        Me.BTNColor9.UseVisualStyleBackColor = False
        '
        'BTNColor8
        '
        Me.BTNColor8.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor8.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor8.Location = New System.Drawing.Point(477, 257)
        Me.BTNColor8.Name = "BTNColor8"
        Me.BTNColor8.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor8.TabIndex = 165
        Me.BTNColor8.UseVisualStyleBackColor = False
        '
        'BTNColor7
        '
        Me.BTNColor7.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor7.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor7.Location = New System.Drawing.Point(477, 230)
        Me.BTNColor7.Name = "BTNColor7"
        Me.BTNColor7.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor7.TabIndex = 164
        Me.BTNColor7.UseVisualStyleBackColor = False
        '
        'BTNColor6
        '
        Me.BTNColor6.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor6.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor6.Location = New System.Drawing.Point(477, 203)
        Me.BTNColor6.Name = "BTNColor6"
        Me.BTNColor6.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor6.TabIndex = 163
        Me.BTNColor6.UseVisualStyleBackColor = False
        '
        'BTNColor5
        '
        Me.BTNColor5.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor5.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor5.Location = New System.Drawing.Point(477, 176)
        Me.BTNColor5.Name = "BTNColor5"
        Me.BTNColor5.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor5.TabIndex = 162
        Me.BTNColor5.UseVisualStyleBackColor = False
        '
        'BTNColor4
        '
        Me.BTNColor4.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor4.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor4.Location = New System.Drawing.Point(477, 149)
        Me.BTNColor4.Name = "BTNColor4"
        Me.BTNColor4.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor4.TabIndex = 161
        Me.BTNColor4.UseVisualStyleBackColor = False
        '
        'BTNColor3
        '
        Me.BTNColor3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor3.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor3.Location = New System.Drawing.Point(477, 122)
        Me.BTNColor3.Name = "BTNColor3"
        Me.BTNColor3.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor3.TabIndex = 160
        Me.BTNColor3.UseVisualStyleBackColor = False
        '
        'BTNColor2
        '
        Me.BTNColor2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor2.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor2.Location = New System.Drawing.Point(477, 95)
        Me.BTNColor2.Name = "BTNColor2"
        Me.BTNColor2.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor2.TabIndex = 159
        Me.BTNColor2.UseVisualStyleBackColor = False
        '
        'BTNColor1
        '
        Me.BTNColor1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor1.Font = New System.Drawing.Font("Segoe UI", 6.25!)
        Me.BTNColor1.Location = New System.Drawing.Point(477, 68)
        Me.BTNColor1.Name = "BTNColor1"
        Me.BTNColor1.Size = New System.Drawing.Size(64, 23)
        Me.BTNColor1.TabIndex = 158
        Me.BTNColor1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BTNColor1.UseVisualStyleBackColor = False
        '
        'TBcodedcode10
        '
        Me.TBcodedcode10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode10.Location = New System.Drawing.Point(113, 311)
        Me.TBcodedcode10.Name = "TBcodedcode10"
        Me.TBcodedcode10.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode10.TabIndex = 146
        '
        'TBcodedcode9
        '
        Me.TBcodedcode9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode9.Location = New System.Drawing.Point(113, 284)
        Me.TBcodedcode9.Name = "TBcodedcode9"
        Me.TBcodedcode9.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode9.TabIndex = 144
        '
        'TBcodedcode8
        '
        Me.TBcodedcode8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode8.Location = New System.Drawing.Point(113, 257)
        Me.TBcodedcode8.Name = "TBcodedcode8"
        Me.TBcodedcode8.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode8.TabIndex = 142
        '
        'TBcodedcode7
        '
        Me.TBcodedcode7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode7.Location = New System.Drawing.Point(113, 230)
        Me.TBcodedcode7.Name = "TBcodedcode7"
        Me.TBcodedcode7.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode7.TabIndex = 140
        '
        'TBcodedcode6
        '
        Me.TBcodedcode6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode6.Location = New System.Drawing.Point(113, 203)
        Me.TBcodedcode6.Name = "TBcodedcode6"
        Me.TBcodedcode6.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode6.TabIndex = 138
        '
        'TBcodedcode5
        '
        Me.TBcodedcode5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode5.Location = New System.Drawing.Point(113, 176)
        Me.TBcodedcode5.Name = "TBcodedcode5"
        Me.TBcodedcode5.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode5.TabIndex = 136
        '
        'TBcodedtitle10
        '
        Me.TBcodedtitle10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle10.Location = New System.Drawing.Point(199, 311)
        Me.TBcodedtitle10.Name = "TBcodedtitle10"
        Me.TBcodedtitle10.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle10.TabIndex = 147
        '
        'TBcodedtitle9
        '
        Me.TBcodedtitle9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle9.Location = New System.Drawing.Point(199, 284)
        Me.TBcodedtitle9.Name = "TBcodedtitle9"
        Me.TBcodedtitle9.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle9.TabIndex = 145
        '
        'TBcodedtitle8
        '
        Me.TBcodedtitle8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle8.Location = New System.Drawing.Point(199, 257)
        Me.TBcodedtitle8.Name = "TBcodedtitle8"
        Me.TBcodedtitle8.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle8.TabIndex = 143
        '
        'TBcodedtitle7
        '
        Me.TBcodedtitle7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle7.Location = New System.Drawing.Point(199, 230)
        Me.TBcodedtitle7.Name = "TBcodedtitle7"
        Me.TBcodedtitle7.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle7.TabIndex = 141
        '
        'TBcodedtitle6
        '
        Me.TBcodedtitle6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle6.Location = New System.Drawing.Point(199, 203)
        Me.TBcodedtitle6.Name = "TBcodedtitle6"
        Me.TBcodedtitle6.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle6.TabIndex = 139
        '
        'TBcodedtitle5
        '
        Me.TBcodedtitle5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle5.Location = New System.Drawing.Point(199, 176)
        Me.TBcodedtitle5.Name = "TBcodedtitle5"
        Me.TBcodedtitle5.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle5.TabIndex = 137
        '
        'TBcodedtitle4
        '
        Me.TBcodedtitle4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle4.Location = New System.Drawing.Point(199, 149)
        Me.TBcodedtitle4.Name = "TBcodedtitle4"
        Me.TBcodedtitle4.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle4.TabIndex = 135
        '
        'TBcodedtitle3
        '
        Me.TBcodedtitle3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle3.Location = New System.Drawing.Point(199, 122)
        Me.TBcodedtitle3.Name = "TBcodedtitle3"
        Me.TBcodedtitle3.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle3.TabIndex = 133
        '
        'TBcodedtitle2
        '
        Me.TBcodedtitle2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle2.Location = New System.Drawing.Point(199, 95)
        Me.TBcodedtitle2.Name = "TBcodedtitle2"
        Me.TBcodedtitle2.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle2.TabIndex = 131
        '
        'TBcodedcode4
        '
        Me.TBcodedcode4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode4.Location = New System.Drawing.Point(113, 149)
        Me.TBcodedcode4.Name = "TBcodedcode4"
        Me.TBcodedcode4.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode4.TabIndex = 134
        '
        'TBcodedcode3
        '
        Me.TBcodedcode3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode3.Location = New System.Drawing.Point(113, 122)
        Me.TBcodedcode3.Name = "TBcodedcode3"
        Me.TBcodedcode3.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode3.TabIndex = 132
        '
        'TBcodedcode2
        '
        Me.TBcodedcode2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode2.Location = New System.Drawing.Point(113, 95)
        Me.TBcodedcode2.Name = "TBcodedcode2"
        Me.TBcodedcode2.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode2.TabIndex = 130
        '
        'TBcodedtitle1
        '
        Me.TBcodedtitle1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle1.Location = New System.Drawing.Point(199, 68)
        Me.TBcodedtitle1.Name = "TBcodedtitle1"
        Me.TBcodedtitle1.Size = New System.Drawing.Size(260, 23)
        Me.TBcodedtitle1.TabIndex = 129
        '
        'TBcodedcode1
        '
        Me.TBcodedcode1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode1.Location = New System.Drawing.Point(113, 68)
        Me.TBcodedcode1.Name = "TBcodedcode1"
        Me.TBcodedcode1.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode1.TabIndex = 128
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.Location = New System.Drawing.Point(474, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 15)
        Me.Label3.TabIndex = 126
        Me.Label3.Text = "Use this color:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(196, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 15)
        Me.Label2.TabIndex = 127
        Me.Label2.Text = "Use this title:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(110, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 15)
        Me.Label1.TabIndex = 125
        Me.Label1.Text = "For this code:"
        '
        'Addmorecodes
        '
        Me.Addmorecodes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Addmorecodes.Location = New System.Drawing.Point(199, 487)
        Me.Addmorecodes.Name = "Addmorecodes"
        Me.Addmorecodes.Size = New System.Drawing.Size(264, 23)
        Me.Addmorecodes.TabIndex = 229
        Me.Addmorecodes.Text = "ADD MORE CODES"
        Me.Addmorecodes.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Calibri", 15.75!)
        Me.Label12.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label12.Location = New System.Drawing.Point(78, 11)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(468, 26)
        Me.Label12.TabIndex = 245
        Me.Label12.Text = "Project to Milestones Wizard - Set up swimlane codes"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'WIZOKBUTTON
        '
        Me.WIZOKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZOKBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZOKBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZOKBUTTON.Location = New System.Drawing.Point(552, 536)
        Me.WIZOKBUTTON.Name = "WIZOKBUTTON"
        Me.WIZOKBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZOKBUTTON.TabIndex = 442
        Me.WIZOKBUTTON.Text = "ok"
        Me.WIZOKBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(374, 536)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZCANCELBUTTON.TabIndex = 441
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCLEARBUTTON
        '
        Me.WIZCLEARBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCLEARBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCLEARBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCLEARBUTTON.Location = New System.Drawing.Point(196, 536)
        Me.WIZCLEARBUTTON.Name = "WIZCLEARBUTTON"
        Me.WIZCLEARBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZCLEARBUTTON.TabIndex = 440
        Me.WIZCLEARBUTTON.Text = "clear"
        Me.WIZCLEARBUTTON.UseVisualStyleBackColor = True
        '
        'WIZHELPBUTTON
        '
        Me.WIZHELPBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZHELPBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZHELPBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZHELPBUTTON.Location = New System.Drawing.Point(18, 536)
        Me.WIZHELPBUTTON.Name = "WIZHELPBUTTON"
        Me.WIZHELPBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZHELPBUTTON.TabIndex = 439
        Me.WIZHELPBUTTON.Text = "help"
        Me.WIZHELPBUTTON.UseVisualStyleBackColor = True
        '
        'FormCodeDefinitions3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(625, 573)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZOKBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZCLEARBUTTON)
        Me.Controls.Add(Me.WIZHELPBUTTON)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Addmorecodes)
        Me.Controls.Add(Me.BTNColor1)
        Me.Controls.Add(Me.BTNColor2)
        Me.Controls.Add(Me.BTNColor3)
        Me.Controls.Add(Me.BTNColor4)
        Me.Controls.Add(Me.BTNColor5)
        Me.Controls.Add(Me.BTNColor6)
        Me.Controls.Add(Me.BTNColor7)
        Me.Controls.Add(Me.BTNColor8)
        Me.Controls.Add(Me.BTNColor9)
        Me.Controls.Add(Me.BTNColor10)
        Me.Controls.Add(Me.BTNColor11)
        Me.Controls.Add(Me.BTNColor12)
        Me.Controls.Add(Me.BTNColor13)
        Me.Controls.Add(Me.BTNColor14)
        Me.Controls.Add(Me.BTNColor15)
        Me.Controls.Add(Me.BTNDeleteSettings)
        Me.Controls.Add(Me.CBListOfSets)
        Me.Controls.Add(Me.BTNSavecolorSettings)
        Me.Controls.Add(Me.BTNRetrieveSettings)
        Me.Controls.Add(Me.TBcodedcode15)
        Me.Controls.Add(Me.TBcodedtitle15)
        Me.Controls.Add(Me.TBcodedcode14)
        Me.Controls.Add(Me.TBcodedtitle14)
        Me.Controls.Add(Me.TBcodedcode13)
        Me.Controls.Add(Me.TBcodedtitle13)
        Me.Controls.Add(Me.TBcodedcode12)
        Me.Controls.Add(Me.TBcodedtitle12)
        Me.Controls.Add(Me.TBcodedcode11)
        Me.Controls.Add(Me.TBcodedtitle11)
        Me.Controls.Add(Me.TBcodedcode10)
        Me.Controls.Add(Me.TBcodedcode9)
        Me.Controls.Add(Me.TBcodedcode8)
        Me.Controls.Add(Me.TBcodedcode7)
        Me.Controls.Add(Me.TBcodedcode6)
        Me.Controls.Add(Me.TBcodedcode5)
        Me.Controls.Add(Me.TBcodedtitle10)
        Me.Controls.Add(Me.TBcodedtitle9)
        Me.Controls.Add(Me.TBcodedtitle8)
        Me.Controls.Add(Me.TBcodedtitle7)
        Me.Controls.Add(Me.TBcodedtitle6)
        Me.Controls.Add(Me.TBcodedtitle5)
        Me.Controls.Add(Me.TBcodedtitle4)
        Me.Controls.Add(Me.TBcodedtitle3)
        Me.Controls.Add(Me.TBcodedtitle2)
        Me.Controls.Add(Me.TBcodedcode4)
        Me.Controls.Add(Me.TBcodedcode3)
        Me.Controls.Add(Me.TBcodedcode2)
        Me.Controls.Add(Me.TBcodedtitle1)
        Me.Controls.Add(Me.TBcodedcode1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCodeDefinitions3"
        Me.Text = "  "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BTNDeleteSettings As System.Windows.Forms.Button
    Friend WithEvents CBListOfSets As System.Windows.Forms.ComboBox
    Friend WithEvents BTNSavecolorSettings As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BTNRetrieveSettings As System.Windows.Forms.Button
    Friend WithEvents BTNColor15 As System.Windows.Forms.Button
    Friend WithEvents TBcodedcode15 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle15 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor14 As System.Windows.Forms.Button
    Friend WithEvents TBcodedcode14 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle14 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor13 As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents TBcodedcode13 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle13 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor12 As System.Windows.Forms.Button
    Friend WithEvents TBcodedcode12 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle12 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor11 As System.Windows.Forms.Button
    Friend WithEvents TBcodedcode11 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle11 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor10 As System.Windows.Forms.Button
    Friend WithEvents BTNColor9 As System.Windows.Forms.Button
    Friend WithEvents BTNColor8 As System.Windows.Forms.Button
    Friend WithEvents BTNColor7 As System.Windows.Forms.Button
    Friend WithEvents BTNColor6 As System.Windows.Forms.Button
    Friend WithEvents BTNColor5 As System.Windows.Forms.Button
    Friend WithEvents BTNColor4 As System.Windows.Forms.Button
    Friend WithEvents BTNColor3 As System.Windows.Forms.Button
    Friend WithEvents BTNColor2 As System.Windows.Forms.Button
    Friend WithEvents BTNColor1 As System.Windows.Forms.Button
    Friend WithEvents TBcodedcode10 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode9 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode8 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode7 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode6 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode5 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle10 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle9 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle8 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle7 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle6 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle5 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle4 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle3 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle2 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode4 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode3 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode2 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle1 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Addmorecodes As System.Windows.Forms.Button
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents WIZOKBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCLEARBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZHELPBUTTON As System.Windows.Forms.Button
End Class
