<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCodeDefinitions1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCodeDefinitions1))
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.CBListOfSets = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology13 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology12 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology11 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology10 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology9 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology8 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology7 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology6 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology5 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology4 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology3 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology2 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CBCodedSymbology1 = New System.Windows.Forms.ComboBox()
        Me.BTNColor13 = New System.Windows.Forms.Button()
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
        Me.BTNDeleteSettings = New System.Windows.Forms.Button()
        Me.BTNRetrieveSettings = New System.Windows.Forms.Button()
        Me.BTNSavecolorSettings = New System.Windows.Forms.Button()
        Me.Addmorecodes = New System.Windows.Forms.Button()
        Me.CBCodedSymbology15 = New System.Windows.Forms.ComboBox()
        Me.CBCodedSymbology14 = New System.Windows.Forms.ComboBox()
        Me.BTNColor15 = New System.Windows.Forms.Button()
        Me.TBcodedcode15 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle15 = New System.Windows.Forms.TextBox()
        Me.BTNColor14 = New System.Windows.Forms.Button()
        Me.TBcodedcode14 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle14 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.WIZHELPBUTTON = New System.Windows.Forms.Button()
        Me.WIZCLEARBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZOKBUTTON = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CBListOfSets
        '
        Me.CBListOfSets.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBListOfSets.FormattingEnabled = True
        Me.CBListOfSets.Items.AddRange(New Object() {"Set 1", "Set 2", "Set 3", "Set 4", "Set 5", "Set 6", "Set 7", "Set 8", "Set 9", "Set 10"})
        Me.CBListOfSets.Location = New System.Drawing.Point(12, 79)
        Me.CBListOfSets.Name = "CBListOfSets"
        Me.CBListOfSets.Size = New System.Drawing.Size(80, 23)
        Me.CBListOfSets.TabIndex = 0
        Me.CBListOfSets.Text = "Set 1"
        '
        'CBCodedSymbology13
        '
        Me.CBCodedSymbology13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology13.FormattingEnabled = True
        Me.CBCodedSymbology13.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology13.Location = New System.Drawing.Point(488, 392)
        Me.CBCodedSymbology13.Name = "CBCodedSymbology13"
        Me.CBCodedSymbology13.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology13.TabIndex = 91
        '
        'CBCodedSymbology12
        '
        Me.CBCodedSymbology12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology12.FormattingEnabled = True
        Me.CBCodedSymbology12.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology12.Location = New System.Drawing.Point(488, 366)
        Me.CBCodedSymbology12.Name = "CBCodedSymbology12"
        Me.CBCodedSymbology12.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology12.TabIndex = 90
        '
        'CBCodedSymbology11
        '
        Me.CBCodedSymbology11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology11.FormattingEnabled = True
        Me.CBCodedSymbology11.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology11.Location = New System.Drawing.Point(488, 340)
        Me.CBCodedSymbology11.Name = "CBCodedSymbology11"
        Me.CBCodedSymbology11.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology11.TabIndex = 89
        '
        'CBCodedSymbology10
        '
        Me.CBCodedSymbology10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology10.FormattingEnabled = True
        Me.CBCodedSymbology10.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology10.Location = New System.Drawing.Point(488, 314)
        Me.CBCodedSymbology10.Name = "CBCodedSymbology10"
        Me.CBCodedSymbology10.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology10.TabIndex = 88
        '
        'CBCodedSymbology9
        '
        Me.CBCodedSymbology9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology9.FormattingEnabled = True
        Me.CBCodedSymbology9.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology9.Location = New System.Drawing.Point(488, 288)
        Me.CBCodedSymbology9.Name = "CBCodedSymbology9"
        Me.CBCodedSymbology9.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology9.TabIndex = 87
        '
        'CBCodedSymbology8
        '
        Me.CBCodedSymbology8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology8.FormattingEnabled = True
        Me.CBCodedSymbology8.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology8.Location = New System.Drawing.Point(488, 262)
        Me.CBCodedSymbology8.Name = "CBCodedSymbology8"
        Me.CBCodedSymbology8.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology8.TabIndex = 86
        '
        'CBCodedSymbology7
        '
        Me.CBCodedSymbology7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology7.FormattingEnabled = True
        Me.CBCodedSymbology7.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology7.Location = New System.Drawing.Point(488, 236)
        Me.CBCodedSymbology7.Name = "CBCodedSymbology7"
        Me.CBCodedSymbology7.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology7.TabIndex = 85
        '
        'CBCodedSymbology6
        '
        Me.CBCodedSymbology6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology6.FormattingEnabled = True
        Me.CBCodedSymbology6.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology6.Location = New System.Drawing.Point(488, 210)
        Me.CBCodedSymbology6.Name = "CBCodedSymbology6"
        Me.CBCodedSymbology6.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology6.TabIndex = 84
        '
        'CBCodedSymbology5
        '
        Me.CBCodedSymbology5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology5.FormattingEnabled = True
        Me.CBCodedSymbology5.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology5.Location = New System.Drawing.Point(488, 184)
        Me.CBCodedSymbology5.Name = "CBCodedSymbology5"
        Me.CBCodedSymbology5.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology5.TabIndex = 83
        '
        'CBCodedSymbology4
        '
        Me.CBCodedSymbology4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology4.FormattingEnabled = True
        Me.CBCodedSymbology4.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology4.Location = New System.Drawing.Point(488, 158)
        Me.CBCodedSymbology4.Name = "CBCodedSymbology4"
        Me.CBCodedSymbology4.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology4.TabIndex = 82
        '
        'CBCodedSymbology3
        '
        Me.CBCodedSymbology3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology3.FormattingEnabled = True
        Me.CBCodedSymbology3.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology3.Location = New System.Drawing.Point(488, 132)
        Me.CBCodedSymbology3.Name = "CBCodedSymbology3"
        Me.CBCodedSymbology3.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology3.TabIndex = 81
        '
        'CBCodedSymbology2
        '
        Me.CBCodedSymbology2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology2.FormattingEnabled = True
        Me.CBCodedSymbology2.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology2.Location = New System.Drawing.Point(488, 106)
        Me.CBCodedSymbology2.Name = "CBCodedSymbology2"
        Me.CBCodedSymbology2.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology2.TabIndex = 80
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label4.Location = New System.Drawing.Point(485, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 17)
        Me.Label4.TabIndex = 175
        Me.Label4.Text = "Symbology:"
        '
        'CBCodedSymbology1
        '
        Me.CBCodedSymbology1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology1.FormattingEnabled = True
        Me.CBCodedSymbology1.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology1.Location = New System.Drawing.Point(488, 80)
        Me.CBCodedSymbology1.Name = "CBCodedSymbology1"
        Me.CBCodedSymbology1.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology1.TabIndex = 79
        '
        'BTNColor13
        '
        Me.BTNColor13.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor13.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor13.Location = New System.Drawing.Point(417, 391)
        Me.BTNColor13.Name = "BTNColor13"
        Me.BTNColor13.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor13.TabIndex = 66
        Me.BTNColor13.Text = "Change"
        Me.BTNColor13.UseVisualStyleBackColor = False
        '
        'TBcodedcode13
        '
        Me.TBcodedcode13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode13.Location = New System.Drawing.Point(111, 391)
        Me.TBcodedcode13.Name = "TBcodedcode13"
        Me.TBcodedcode13.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode13.TabIndex = 16
        '
        'TBcodedtitle13
        '
        Me.TBcodedtitle13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle13.Location = New System.Drawing.Point(200, 391)
        Me.TBcodedtitle13.Name = "TBcodedtitle13"
        Me.TBcodedtitle13.Size = New System.Drawing.Size(202, 23)
        Me.TBcodedtitle13.TabIndex = 41
        '
        'BTNColor12
        '
        Me.BTNColor12.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor12.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor12.Location = New System.Drawing.Point(417, 365)
        Me.BTNColor12.Name = "BTNColor12"
        Me.BTNColor12.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor12.TabIndex = 65
        Me.BTNColor12.Text = "Change"
        Me.BTNColor12.UseVisualStyleBackColor = False
        '
        'TBcodedcode12
        '
        Me.TBcodedcode12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode12.Location = New System.Drawing.Point(111, 365)
        Me.TBcodedcode12.Name = "TBcodedcode12"
        Me.TBcodedcode12.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode12.TabIndex = 15
        '
        'TBcodedtitle12
        '
        Me.TBcodedtitle12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle12.Location = New System.Drawing.Point(200, 365)
        Me.TBcodedtitle12.Name = "TBcodedtitle12"
        Me.TBcodedtitle12.Size = New System.Drawing.Size(202, 23)
        Me.TBcodedtitle12.TabIndex = 40
        '
        'BTNColor11
        '
        Me.BTNColor11.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor11.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor11.Location = New System.Drawing.Point(417, 339)
        Me.BTNColor11.Name = "BTNColor11"
        Me.BTNColor11.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor11.TabIndex = 64
        Me.BTNColor11.Text = "Change"
        Me.BTNColor11.UseVisualStyleBackColor = False
        '
        'TBcodedcode11
        '
        Me.TBcodedcode11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode11.Location = New System.Drawing.Point(111, 339)
        Me.TBcodedcode11.Name = "TBcodedcode11"
        Me.TBcodedcode11.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode11.TabIndex = 14
        '
        'TBcodedtitle11
        '
        Me.TBcodedtitle11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle11.Location = New System.Drawing.Point(200, 339)
        Me.TBcodedtitle11.Name = "TBcodedtitle11"
        Me.TBcodedtitle11.Size = New System.Drawing.Size(202, 23)
        Me.TBcodedtitle11.TabIndex = 39
        '
        'BTNColor10
        '
        Me.BTNColor10.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor10.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor10.Location = New System.Drawing.Point(417, 313)
        Me.BTNColor10.Name = "BTNColor10"
        Me.BTNColor10.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor10.TabIndex = 63
        Me.BTNColor10.Text = "Change"
        Me.BTNColor10.UseVisualStyleBackColor = False
        '
        'BTNColor9
        '
        Me.BTNColor9.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor9.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor9.Location = New System.Drawing.Point(417, 287)
        Me.BTNColor9.Name = "BTNColor9"
        Me.BTNColor9.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor9.TabIndex = 62
        Me.BTNColor9.Text = "Change"
        Me.BTNColor9.UseVisualStyleBackColor = False
        '
        'BTNColor8
        '
        Me.BTNColor8.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor8.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor8.Location = New System.Drawing.Point(417, 261)
        Me.BTNColor8.Name = "BTNColor8"
        Me.BTNColor8.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor8.TabIndex = 61
        Me.BTNColor8.Text = "Change"
        Me.BTNColor8.UseVisualStyleBackColor = False
        '
        'BTNColor7
        '
        Me.BTNColor7.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor7.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor7.Location = New System.Drawing.Point(417, 235)
        Me.BTNColor7.Name = "BTNColor7"
        Me.BTNColor7.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor7.TabIndex = 60
        Me.BTNColor7.Text = "Change"
        Me.BTNColor7.UseVisualStyleBackColor = False
        '
        'BTNColor6
        '
        Me.BTNColor6.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor6.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor6.Location = New System.Drawing.Point(417, 209)
        Me.BTNColor6.Name = "BTNColor6"
        Me.BTNColor6.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor6.TabIndex = 59
        Me.BTNColor6.Text = "Change"
        Me.BTNColor6.UseVisualStyleBackColor = False
        '
        'BTNColor5
        '
        Me.BTNColor5.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor5.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor5.Location = New System.Drawing.Point(417, 183)
        Me.BTNColor5.Name = "BTNColor5"
        Me.BTNColor5.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor5.TabIndex = 58
        Me.BTNColor5.Text = "Change"
        Me.BTNColor5.UseVisualStyleBackColor = False
        '
        'BTNColor4
        '
        Me.BTNColor4.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor4.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor4.Location = New System.Drawing.Point(417, 157)
        Me.BTNColor4.Name = "BTNColor4"
        Me.BTNColor4.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor4.TabIndex = 57
        Me.BTNColor4.Text = "Change"
        Me.BTNColor4.UseVisualStyleBackColor = False
        '
        'BTNColor3
        '
        Me.BTNColor3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor3.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor3.Location = New System.Drawing.Point(417, 131)
        Me.BTNColor3.Name = "BTNColor3"
        Me.BTNColor3.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor3.TabIndex = 56
        Me.BTNColor3.Text = "Change"
        Me.BTNColor3.UseVisualStyleBackColor = False
        '
        'BTNColor2
        '
        Me.BTNColor2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor2.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor2.Location = New System.Drawing.Point(417, 105)
        Me.BTNColor2.Name = "BTNColor2"
        Me.BTNColor2.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor2.TabIndex = 55
        Me.BTNColor2.Text = "Change"
        Me.BTNColor2.UseVisualStyleBackColor = False
        '
        'BTNColor1
        '
        Me.BTNColor1.BackColor = System.Drawing.Color.White
        Me.BTNColor1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor1.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor1.ForeColor = System.Drawing.Color.Black
        Me.BTNColor1.Location = New System.Drawing.Point(417, 79)
        Me.BTNColor1.Name = "BTNColor1"
        Me.BTNColor1.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor1.TabIndex = 54
        Me.BTNColor1.Text = "Change"
        Me.BTNColor1.UseVisualStyleBackColor = False
        '
        'TBcodedcode10
        '
        Me.TBcodedcode10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode10.Location = New System.Drawing.Point(111, 313)
        Me.TBcodedcode10.Name = "TBcodedcode10"
        Me.TBcodedcode10.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode10.TabIndex = 13
        '
        'TBcodedcode9
        '
        Me.TBcodedcode9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode9.Location = New System.Drawing.Point(111, 287)
        Me.TBcodedcode9.Name = "TBcodedcode9"
        Me.TBcodedcode9.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode9.TabIndex = 12
        '
        'TBcodedcode8
        '
        Me.TBcodedcode8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode8.Location = New System.Drawing.Point(111, 261)
        Me.TBcodedcode8.Name = "TBcodedcode8"
        Me.TBcodedcode8.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode8.TabIndex = 11
        '
        'TBcodedcode7
        '
        Me.TBcodedcode7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode7.Location = New System.Drawing.Point(111, 235)
        Me.TBcodedcode7.Name = "TBcodedcode7"
        Me.TBcodedcode7.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode7.TabIndex = 10
        '
        'TBcodedcode6
        '
        Me.TBcodedcode6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode6.Location = New System.Drawing.Point(111, 209)
        Me.TBcodedcode6.Name = "TBcodedcode6"
        Me.TBcodedcode6.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode6.TabIndex = 9
        '
        'TBcodedcode5
        '
        Me.TBcodedcode5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode5.Location = New System.Drawing.Point(111, 183)
        Me.TBcodedcode5.Name = "TBcodedcode5"
        Me.TBcodedcode5.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode5.TabIndex = 8
        '
        'TBcodedtitle10
        '
        Me.TBcodedtitle10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle10.Location = New System.Drawing.Point(200, 313)
        Me.TBcodedtitle10.Name = "TBcodedtitle10"
        Me.TBcodedtitle10.Size = New System.Drawing.Size(202, 23)
        Me.TBcodedtitle10.TabIndex = 38
        '
        'TBcodedtitle9
        '
        Me.TBcodedtitle9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle9.Location = New System.Drawing.Point(200, 287)
        Me.TBcodedtitle9.Name = "TBcodedtitle9"
        Me.TBcodedtitle9.Size = New System.Drawing.Size(202, 23)
        Me.TBcodedtitle9.TabIndex = 37
        '
        'TBcodedtitle8
        '
        Me.TBcodedtitle8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle8.Location = New System.Drawing.Point(200, 261)
        Me.TBcodedtitle8.Name = "TBcodedtitle8"
        Me.TBcodedtitle8.Size = New System.Drawing.Size(202, 23)
        Me.TBcodedtitle8.TabIndex = 36
        '
        'TBcodedtitle7
        '
        Me.TBcodedtitle7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle7.Location = New System.Drawing.Point(200, 235)
        Me.TBcodedtitle7.Name = "TBcodedtitle7"
        Me.TBcodedtitle7.Size = New System.Drawing.Size(202, 23)
        Me.TBcodedtitle7.TabIndex = 35
        '
        'TBcodedtitle6
        '
        Me.TBcodedtitle6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle6.Location = New System.Drawing.Point(200, 209)
        Me.TBcodedtitle6.Name = "TBcodedtitle6"
        Me.TBcodedtitle6.Size = New System.Drawing.Size(202, 23)
        Me.TBcodedtitle6.TabIndex = 34
        '
        'TBcodedtitle5
        '
        Me.TBcodedtitle5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle5.Location = New System.Drawing.Point(200, 183)
        Me.TBcodedtitle5.Name = "TBcodedtitle5"
        Me.TBcodedtitle5.Size = New System.Drawing.Size(202, 23)
        Me.TBcodedtitle5.TabIndex = 33
        '
        'TBcodedtitle4
        '
        Me.TBcodedtitle4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle4.Location = New System.Drawing.Point(200, 157)
        Me.TBcodedtitle4.Name = "TBcodedtitle4"
        Me.TBcodedtitle4.Size = New System.Drawing.Size(202, 23)
        Me.TBcodedtitle4.TabIndex = 32
        '
        'TBcodedtitle3
        '
        Me.TBcodedtitle3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle3.Location = New System.Drawing.Point(200, 131)
        Me.TBcodedtitle3.Name = "TBcodedtitle3"
        Me.TBcodedtitle3.Size = New System.Drawing.Size(202, 23)
        Me.TBcodedtitle3.TabIndex = 31
        '
        'TBcodedtitle2
        '
        Me.TBcodedtitle2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle2.Location = New System.Drawing.Point(200, 105)
        Me.TBcodedtitle2.Name = "TBcodedtitle2"
        Me.TBcodedtitle2.Size = New System.Drawing.Size(202, 23)
        Me.TBcodedtitle2.TabIndex = 30
        '
        'TBcodedcode4
        '
        Me.TBcodedcode4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode4.Location = New System.Drawing.Point(111, 157)
        Me.TBcodedcode4.Name = "TBcodedcode4"
        Me.TBcodedcode4.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode4.TabIndex = 7
        '
        'TBcodedcode3
        '
        Me.TBcodedcode3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode3.Location = New System.Drawing.Point(111, 131)
        Me.TBcodedcode3.Name = "TBcodedcode3"
        Me.TBcodedcode3.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode3.TabIndex = 6
        '
        'TBcodedcode2
        '
        Me.TBcodedcode2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode2.Location = New System.Drawing.Point(111, 105)
        Me.TBcodedcode2.Name = "TBcodedcode2"
        Me.TBcodedcode2.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode2.TabIndex = 5
        '
        'TBcodedtitle1
        '
        Me.TBcodedtitle1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle1.Location = New System.Drawing.Point(200, 79)
        Me.TBcodedtitle1.Name = "TBcodedtitle1"
        Me.TBcodedtitle1.Size = New System.Drawing.Size(202, 23)
        Me.TBcodedtitle1.TabIndex = 29
        '
        'TBcodedcode1
        '
        Me.TBcodedcode1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode1.Location = New System.Drawing.Point(111, 79)
        Me.TBcodedcode1.Name = "TBcodedcode1"
        Me.TBcodedcode1.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode1.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(414, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 17)
        Me.Label3.TabIndex = 122
        Me.Label3.Text = "Color:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(203, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 17)
        Me.Label2.TabIndex = 123
        Me.Label2.Text = "Use this title:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(108, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 17)
        Me.Label1.TabIndex = 124
        Me.Label1.Text = "For this code:"
        '
        'BTNDeleteSettings
        '
        Me.BTNDeleteSettings.BackColor = System.Drawing.Color.White
        Me.BTNDeleteSettings.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTNDeleteSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNDeleteSettings.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.BTNDeleteSettings.ForeColor = System.Drawing.Color.Black
        Me.BTNDeleteSettings.Location = New System.Drawing.Point(12, 178)
        Me.BTNDeleteSettings.Name = "BTNDeleteSettings"
        Me.BTNDeleteSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTNDeleteSettings.Size = New System.Drawing.Size(80, 28)
        Me.BTNDeleteSettings.TabIndex = 182
        Me.BTNDeleteSettings.Text = "DELETE"
        Me.BTNDeleteSettings.UseVisualStyleBackColor = False
        '
        'BTNRetrieveSettings
        '
        Me.BTNRetrieveSettings.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNRetrieveSettings.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTNRetrieveSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNRetrieveSettings.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.BTNRetrieveSettings.ForeColor = System.Drawing.Color.Black
        Me.BTNRetrieveSettings.Location = New System.Drawing.Point(12, 116)
        Me.BTNRetrieveSettings.Name = "BTNRetrieveSettings"
        Me.BTNRetrieveSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTNRetrieveSettings.Size = New System.Drawing.Size(80, 28)
        Me.BTNRetrieveSettings.TabIndex = 181
        Me.BTNRetrieveSettings.Text = "RETRIEVE"
        Me.BTNRetrieveSettings.UseVisualStyleBackColor = False
        '
        'BTNSavecolorSettings
        '
        Me.BTNSavecolorSettings.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNSavecolorSettings.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTNSavecolorSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNSavecolorSettings.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.BTNSavecolorSettings.ForeColor = System.Drawing.Color.Black
        Me.BTNSavecolorSettings.Location = New System.Drawing.Point(12, 147)
        Me.BTNSavecolorSettings.Name = "BTNSavecolorSettings"
        Me.BTNSavecolorSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTNSavecolorSettings.Size = New System.Drawing.Size(80, 28)
        Me.BTNSavecolorSettings.TabIndex = 180
        Me.BTNSavecolorSettings.Text = "SAVE"
        Me.BTNSavecolorSettings.UseVisualStyleBackColor = False
        '
        'Addmorecodes
        '
        Me.Addmorecodes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Addmorecodes.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Addmorecodes.Location = New System.Drawing.Point(200, 492)
        Me.Addmorecodes.Name = "Addmorecodes"
        Me.Addmorecodes.Size = New System.Drawing.Size(264, 23)
        Me.Addmorecodes.TabIndex = 228
        Me.Addmorecodes.Text = "ADD MORE CODES"
        Me.Addmorecodes.UseVisualStyleBackColor = True
        '
        'CBCodedSymbology15
        '
        Me.CBCodedSymbology15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology15.FormattingEnabled = True
        Me.CBCodedSymbology15.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology15.Location = New System.Drawing.Point(488, 444)
        Me.CBCodedSymbology15.Name = "CBCodedSymbology15"
        Me.CBCodedSymbology15.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology15.TabIndex = 236
        '
        'CBCodedSymbology14
        '
        Me.CBCodedSymbology14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBCodedSymbology14.FormattingEnabled = True
        Me.CBCodedSymbology14.Items.AddRange(New Object() {"Bar: Start + Finish", "Milestone: Start", "Milestone: Finish"})
        Me.CBCodedSymbology14.Location = New System.Drawing.Point(488, 418)
        Me.CBCodedSymbology14.Name = "CBCodedSymbology14"
        Me.CBCodedSymbology14.Size = New System.Drawing.Size(121, 23)
        Me.CBCodedSymbology14.TabIndex = 235
        '
        'BTNColor15
        '
        Me.BTNColor15.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor15.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor15.Location = New System.Drawing.Point(417, 443)
        Me.BTNColor15.Name = "BTNColor15"
        Me.BTNColor15.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor15.TabIndex = 234
        Me.BTNColor15.Text = "Change"
        Me.BTNColor15.UseVisualStyleBackColor = False
        '
        'TBcodedcode15
        '
        Me.TBcodedcode15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode15.Location = New System.Drawing.Point(111, 443)
        Me.TBcodedcode15.Name = "TBcodedcode15"
        Me.TBcodedcode15.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode15.TabIndex = 230
        '
        'TBcodedtitle15
        '
        Me.TBcodedtitle15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle15.Location = New System.Drawing.Point(200, 443)
        Me.TBcodedtitle15.Name = "TBcodedtitle15"
        Me.TBcodedtitle15.Size = New System.Drawing.Size(202, 23)
        Me.TBcodedtitle15.TabIndex = 232
        '
        'BTNColor14
        '
        Me.BTNColor14.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNColor14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNColor14.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BTNColor14.Location = New System.Drawing.Point(417, 417)
        Me.BTNColor14.Name = "BTNColor14"
        Me.BTNColor14.Size = New System.Drawing.Size(59, 23)
        Me.BTNColor14.TabIndex = 233
        Me.BTNColor14.Text = "Change"
        Me.BTNColor14.UseVisualStyleBackColor = False
        '
        'TBcodedcode14
        '
        Me.TBcodedcode14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode14.Location = New System.Drawing.Point(111, 417)
        Me.TBcodedcode14.Name = "TBcodedcode14"
        Me.TBcodedcode14.Size = New System.Drawing.Size(69, 23)
        Me.TBcodedcode14.TabIndex = 229
        '
        'TBcodedtitle14
        '
        Me.TBcodedtitle14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle14.Location = New System.Drawing.Point(200, 417)
        Me.TBcodedtitle14.Name = "TBcodedtitle14"
        Me.TBcodedtitle14.Size = New System.Drawing.Size(202, 23)
        Me.TBcodedtitle14.TabIndex = 231
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label12.Location = New System.Drawing.Point(201, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(206, 26)
        Me.Label12.TabIndex = 241
        Me.Label12.Text = "Set up swimlane codes"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'WIZHELPBUTTON
        '
        Me.WIZHELPBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZHELPBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZHELPBUTTON.Font = New System.Drawing.Font("Calibri", 13.25!)
        Me.WIZHELPBUTTON.Location = New System.Drawing.Point(12, 535)
        Me.WIZHELPBUTTON.Name = "WIZHELPBUTTON"
        Me.WIZHELPBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZHELPBUTTON.TabIndex = 254
        Me.WIZHELPBUTTON.Text = "help"
        Me.WIZHELPBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCLEARBUTTON
        '
        Me.WIZCLEARBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCLEARBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCLEARBUTTON.Font = New System.Drawing.Font("Calibri", 13.25!)
        Me.WIZCLEARBUTTON.Location = New System.Drawing.Point(190, 535)
        Me.WIZCLEARBUTTON.Name = "WIZCLEARBUTTON"
        Me.WIZCLEARBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZCLEARBUTTON.TabIndex = 255
        Me.WIZCLEARBUTTON.Text = "clear"
        Me.WIZCLEARBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.25!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(368, 535)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(67, 29)
        Me.WIZCANCELBUTTON.TabIndex = 256
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZOKBUTTON
        '
        Me.WIZOKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZOKBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZOKBUTTON.Font = New System.Drawing.Font("Calibri", 13.25!)
        Me.WIZOKBUTTON.Location = New System.Drawing.Point(546, 535)
        Me.WIZOKBUTTON.Name = "WIZOKBUTTON"
        Me.WIZOKBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZOKBUTTON.TabIndex = 257
        Me.WIZOKBUTTON.Text = "ok"
        Me.WIZOKBUTTON.UseVisualStyleBackColor = True
        '
        'FormCodeDefinitions1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(621, 569)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZOKBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZCLEARBUTTON)
        Me.Controls.Add(Me.WIZHELPBUTTON)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.CBCodedSymbology15)
        Me.Controls.Add(Me.CBCodedSymbology14)
        Me.Controls.Add(Me.BTNColor15)
        Me.Controls.Add(Me.TBcodedcode15)
        Me.Controls.Add(Me.TBcodedtitle15)
        Me.Controls.Add(Me.BTNColor14)
        Me.Controls.Add(Me.TBcodedcode14)
        Me.Controls.Add(Me.TBcodedtitle14)
        Me.Controls.Add(Me.Addmorecodes)
        Me.Controls.Add(Me.BTNDeleteSettings)
        Me.Controls.Add(Me.BTNRetrieveSettings)
        Me.Controls.Add(Me.BTNSavecolorSettings)
        Me.Controls.Add(Me.CBListOfSets)
        Me.Controls.Add(Me.CBCodedSymbology13)
        Me.Controls.Add(Me.CBCodedSymbology12)
        Me.Controls.Add(Me.CBCodedSymbology11)
        Me.Controls.Add(Me.CBCodedSymbology10)
        Me.Controls.Add(Me.CBCodedSymbology9)
        Me.Controls.Add(Me.CBCodedSymbology8)
        Me.Controls.Add(Me.CBCodedSymbology7)
        Me.Controls.Add(Me.CBCodedSymbology6)
        Me.Controls.Add(Me.CBCodedSymbology5)
        Me.Controls.Add(Me.CBCodedSymbology4)
        Me.Controls.Add(Me.CBCodedSymbology3)
        Me.Controls.Add(Me.CBCodedSymbology2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CBCodedSymbology1)
        Me.Controls.Add(Me.BTNColor13)
        Me.Controls.Add(Me.TBcodedcode13)
        Me.Controls.Add(Me.TBcodedtitle13)
        Me.Controls.Add(Me.BTNColor12)
        Me.Controls.Add(Me.TBcodedcode12)
        Me.Controls.Add(Me.TBcodedtitle12)
        Me.Controls.Add(Me.BTNColor11)
        Me.Controls.Add(Me.TBcodedcode11)
        Me.Controls.Add(Me.TBcodedtitle11)
        Me.Controls.Add(Me.BTNColor10)
        Me.Controls.Add(Me.BTNColor9)
        Me.Controls.Add(Me.BTNColor8)
        Me.Controls.Add(Me.BTNColor7)
        Me.Controls.Add(Me.BTNColor6)
        Me.Controls.Add(Me.BTNColor5)
        Me.Controls.Add(Me.BTNColor4)
        Me.Controls.Add(Me.BTNColor3)
        Me.Controls.Add(Me.BTNColor2)
        Me.Controls.Add(Me.BTNColor1)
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
        Me.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCodeDefinitions1"
        Me.Text = "  "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents CBListOfSets As System.Windows.Forms.ComboBox
    Friend WithEvents CBCodedSymbology13 As System.Windows.Forms.ComboBox
    Friend WithEvents CBCodedSymbology12 As System.Windows.Forms.ComboBox
    Friend WithEvents CBCodedSymbology11 As System.Windows.Forms.ComboBox
    Friend WithEvents CBCodedSymbology10 As System.Windows.Forms.ComboBox
    Friend WithEvents CBCodedSymbology9 As System.Windows.Forms.ComboBox
    Friend WithEvents CBCodedSymbology8 As System.Windows.Forms.ComboBox
    Friend WithEvents CBCodedSymbology7 As System.Windows.Forms.ComboBox
    Friend WithEvents CBCodedSymbology6 As System.Windows.Forms.ComboBox
    Friend WithEvents CBCodedSymbology5 As System.Windows.Forms.ComboBox
    Friend WithEvents CBCodedSymbology4 As System.Windows.Forms.ComboBox
    Friend WithEvents CBCodedSymbology3 As System.Windows.Forms.ComboBox
    Friend WithEvents CBCodedSymbology2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CBCodedSymbology1 As System.Windows.Forms.ComboBox
    Friend WithEvents BTNColor13 As System.Windows.Forms.Button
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
    Public WithEvents BTNSavecolorSettings As System.Windows.Forms.Button
    Public WithEvents BTNRetrieveSettings As System.Windows.Forms.Button
    Public WithEvents BTNDeleteSettings As System.Windows.Forms.Button
    Friend WithEvents Addmorecodes As System.Windows.Forms.Button
    Friend WithEvents CBCodedSymbology15 As System.Windows.Forms.ComboBox
    Friend WithEvents CBCodedSymbology14 As System.Windows.Forms.ComboBox
    Friend WithEvents BTNColor15 As System.Windows.Forms.Button
    Friend WithEvents TBcodedcode15 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle15 As System.Windows.Forms.TextBox
    Friend WithEvents BTNColor14 As System.Windows.Forms.Button
    Friend WithEvents TBcodedcode14 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedtitle14 As System.Windows.Forms.TextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents WIZHELPBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCLEARBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZOKBUTTON As System.Windows.Forms.Button
End Class
