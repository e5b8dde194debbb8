Partial Class FormCodedSelect2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.BTNDeleteSettings = New System.Windows.Forms.Button()
        Me.PICComboRow15 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow14 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow13 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow12 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow11 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow10 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow9 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow8 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow7 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow6 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow5 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow4 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow3 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow2 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UPDOWNToolbox15 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox14 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox13 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox12 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox11 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox10 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox9 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox8 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox7 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox6 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox4 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox5 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox3 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox2 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox1 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow15 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow14 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow13 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow12 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow11 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow10 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow9 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow8 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow7 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow6 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow4 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow5 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow3 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow2 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow1 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BTNColorsettings = New System.Windows.Forms.ComboBox()
        Me.BTNSavecolorSettings = New System.Windows.Forms.Button()
        Me.BTNRetrieveSettings = New System.Windows.Forms.Button()
        Me.CBcodedsymbology15 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology14 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology13 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology12 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology11 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology10 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology9 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology8 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology7 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology6 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology5 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology4 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology3 = New System.Windows.Forms.ComboBox()
        Me.CBcodedsymbology2 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CBcodedsymbology1 = New System.Windows.Forms.ComboBox()
        Me.BTNClear = New System.Windows.Forms.Button()
        Me.BTNHelp = New System.Windows.Forms.Button()
        Me.BTNcancel = New System.Windows.Forms.Button()
        Me.TBcodedcode15 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode14 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode13 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode12 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode11 = New System.Windows.Forms.TextBox()
        Me.BTNOK = New System.Windows.Forms.Button()
        Me.TBcodedcode10 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode9 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode8 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode7 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode6 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode5 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode4 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode3 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode2 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.PICComboRow15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BTNDeleteSettings
        '
        Me.BTNDeleteSettings.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNDeleteSettings.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNDeleteSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNDeleteSettings.Location = New System.Drawing.Point(416, 18)
        Me.BTNDeleteSettings.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNDeleteSettings.Name = "BTNDeleteSettings"
        Me.BTNDeleteSettings.Size = New System.Drawing.Size(112, 35)
        Me.BTNDeleteSettings.TabIndex = 342
        Me.BTNDeleteSettings.Text = "Delete"
        Me.BTNDeleteSettings.UseVisualStyleBackColor = False
        '
        'PICComboRow15
        '
        Me.PICComboRow15.Location = New System.Drawing.Point(590, 658)
        Me.PICComboRow15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow15.Name = "PICComboRow15"
        Me.PICComboRow15.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow15.TabIndex = 341
        Me.PICComboRow15.TabStop = False
        '
        'PICComboRow14
        '
        Me.PICComboRow14.Location = New System.Drawing.Point(590, 618)
        Me.PICComboRow14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow14.Name = "PICComboRow14"
        Me.PICComboRow14.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow14.TabIndex = 340
        Me.PICComboRow14.TabStop = False
        '
        'PICComboRow13
        '
        Me.PICComboRow13.Location = New System.Drawing.Point(590, 578)
        Me.PICComboRow13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow13.Name = "PICComboRow13"
        Me.PICComboRow13.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow13.TabIndex = 339
        Me.PICComboRow13.TabStop = False
        '
        'PICComboRow12
        '
        Me.PICComboRow12.Location = New System.Drawing.Point(590, 538)
        Me.PICComboRow12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow12.Name = "PICComboRow12"
        Me.PICComboRow12.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow12.TabIndex = 338
        Me.PICComboRow12.TabStop = False
        '
        'PICComboRow11
        '
        Me.PICComboRow11.Location = New System.Drawing.Point(590, 498)
        Me.PICComboRow11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow11.Name = "PICComboRow11"
        Me.PICComboRow11.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow11.TabIndex = 337
        Me.PICComboRow11.TabStop = False
        '
        'PICComboRow10
        '
        Me.PICComboRow10.Location = New System.Drawing.Point(590, 458)
        Me.PICComboRow10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow10.Name = "PICComboRow10"
        Me.PICComboRow10.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow10.TabIndex = 336
        Me.PICComboRow10.TabStop = False
        '
        'PICComboRow9
        '
        Me.PICComboRow9.Location = New System.Drawing.Point(590, 418)
        Me.PICComboRow9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow9.Name = "PICComboRow9"
        Me.PICComboRow9.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow9.TabIndex = 335
        Me.PICComboRow9.TabStop = False
        '
        'PICComboRow8
        '
        Me.PICComboRow8.Location = New System.Drawing.Point(590, 378)
        Me.PICComboRow8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow8.Name = "PICComboRow8"
        Me.PICComboRow8.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow8.TabIndex = 334
        Me.PICComboRow8.TabStop = False
        '
        'PICComboRow7
        '
        Me.PICComboRow7.Location = New System.Drawing.Point(590, 338)
        Me.PICComboRow7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow7.Name = "PICComboRow7"
        Me.PICComboRow7.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow7.TabIndex = 333
        Me.PICComboRow7.TabStop = False
        '
        'PICComboRow6
        '
        Me.PICComboRow6.Location = New System.Drawing.Point(590, 298)
        Me.PICComboRow6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow6.Name = "PICComboRow6"
        Me.PICComboRow6.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow6.TabIndex = 332
        Me.PICComboRow6.TabStop = False
        '
        'PICComboRow5
        '
        Me.PICComboRow5.Location = New System.Drawing.Point(590, 258)
        Me.PICComboRow5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow5.Name = "PICComboRow5"
        Me.PICComboRow5.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow5.TabIndex = 331
        Me.PICComboRow5.TabStop = False
        '
        'PICComboRow4
        '
        Me.PICComboRow4.Location = New System.Drawing.Point(590, 218)
        Me.PICComboRow4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow4.Name = "PICComboRow4"
        Me.PICComboRow4.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow4.TabIndex = 330
        Me.PICComboRow4.TabStop = False
        '
        'PICComboRow3
        '
        Me.PICComboRow3.Location = New System.Drawing.Point(590, 178)
        Me.PICComboRow3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow3.Name = "PICComboRow3"
        Me.PICComboRow3.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow3.TabIndex = 329
        Me.PICComboRow3.TabStop = False
        '
        'PICComboRow2
        '
        Me.PICComboRow2.Location = New System.Drawing.Point(590, 138)
        Me.PICComboRow2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow2.Name = "PICComboRow2"
        Me.PICComboRow2.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow2.TabIndex = 328
        Me.PICComboRow2.TabStop = False
        '
        'PICComboRow1
        '
        Me.PICComboRow1.Location = New System.Drawing.Point(590, 98)
        Me.PICComboRow1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow1.Name = "PICComboRow1"
        Me.PICComboRow1.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow1.TabIndex = 327
        Me.PICComboRow1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(490, 66)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 25)
        Me.Label2.TabIndex = 326
        Me.Label2.Text = "Toolbox Row:"
        '
        'UPDOWNToolbox15
        '
        Me.UPDOWNToolbox15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox15.Location = New System.Drawing.Point(520, 658)
        Me.UPDOWNToolbox15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox15.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox15.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox15.Name = "UPDOWNToolbox15"
        Me.UPDOWNToolbox15.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox15.TabIndex = 325
        Me.UPDOWNToolbox15.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox14
        '
        Me.UPDOWNToolbox14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox14.Location = New System.Drawing.Point(520, 618)
        Me.UPDOWNToolbox14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox14.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox14.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox14.Name = "UPDOWNToolbox14"
        Me.UPDOWNToolbox14.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox14.TabIndex = 324
        Me.UPDOWNToolbox14.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox13
        '
        Me.UPDOWNToolbox13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox13.Location = New System.Drawing.Point(520, 578)
        Me.UPDOWNToolbox13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox13.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox13.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox13.Name = "UPDOWNToolbox13"
        Me.UPDOWNToolbox13.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox13.TabIndex = 323
        Me.UPDOWNToolbox13.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox12
        '
        Me.UPDOWNToolbox12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox12.Location = New System.Drawing.Point(520, 538)
        Me.UPDOWNToolbox12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox12.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox12.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox12.Name = "UPDOWNToolbox12"
        Me.UPDOWNToolbox12.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox12.TabIndex = 322
        Me.UPDOWNToolbox12.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox11
        '
        Me.UPDOWNToolbox11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox11.Location = New System.Drawing.Point(520, 498)
        Me.UPDOWNToolbox11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox11.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox11.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox11.Name = "UPDOWNToolbox11"
        Me.UPDOWNToolbox11.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox11.TabIndex = 321
        Me.UPDOWNToolbox11.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox10
        '
        Me.UPDOWNToolbox10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox10.Location = New System.Drawing.Point(520, 458)
        Me.UPDOWNToolbox10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox10.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox10.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox10.Name = "UPDOWNToolbox10"
        Me.UPDOWNToolbox10.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox10.TabIndex = 320
        Me.UPDOWNToolbox10.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox9
        '
        Me.UPDOWNToolbox9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox9.Location = New System.Drawing.Point(520, 418)
        Me.UPDOWNToolbox9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox9.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox9.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox9.Name = "UPDOWNToolbox9"
        Me.UPDOWNToolbox9.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox9.TabIndex = 319
        Me.UPDOWNToolbox9.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox8
        '
        Me.UPDOWNToolbox8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox8.Location = New System.Drawing.Point(520, 378)
        Me.UPDOWNToolbox8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox8.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox8.Name = "UPDOWNToolbox8"
        Me.UPDOWNToolbox8.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox8.TabIndex = 318
        Me.UPDOWNToolbox8.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox7
        '
        Me.UPDOWNToolbox7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox7.Location = New System.Drawing.Point(520, 338)
        Me.UPDOWNToolbox7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox7.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox7.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox7.Name = "UPDOWNToolbox7"
        Me.UPDOWNToolbox7.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox7.TabIndex = 317
        Me.UPDOWNToolbox7.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox6
        '
        Me.UPDOWNToolbox6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox6.Location = New System.Drawing.Point(520, 298)
        Me.UPDOWNToolbox6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox6.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox6.Name = "UPDOWNToolbox6"
        Me.UPDOWNToolbox6.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox6.TabIndex = 316
        Me.UPDOWNToolbox6.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox4
        '
        Me.UPDOWNToolbox4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox4.Location = New System.Drawing.Point(520, 218)
        Me.UPDOWNToolbox4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox4.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox4.Name = "UPDOWNToolbox4"
        Me.UPDOWNToolbox4.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox4.TabIndex = 315
        Me.UPDOWNToolbox4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox5
        '
        Me.UPDOWNToolbox5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox5.Location = New System.Drawing.Point(520, 258)
        Me.UPDOWNToolbox5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox5.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox5.Name = "UPDOWNToolbox5"
        Me.UPDOWNToolbox5.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox5.TabIndex = 314
        Me.UPDOWNToolbox5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox3
        '
        Me.UPDOWNToolbox3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox3.Location = New System.Drawing.Point(520, 178)
        Me.UPDOWNToolbox3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox3.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox3.Name = "UPDOWNToolbox3"
        Me.UPDOWNToolbox3.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox3.TabIndex = 313
        Me.UPDOWNToolbox3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox2
        '
        Me.UPDOWNToolbox2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox2.Location = New System.Drawing.Point(520, 138)
        Me.UPDOWNToolbox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox2.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox2.Name = "UPDOWNToolbox2"
        Me.UPDOWNToolbox2.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox2.TabIndex = 312
        Me.UPDOWNToolbox2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox1
        '
        Me.UPDOWNToolbox1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox1.Location = New System.Drawing.Point(520, 98)
        Me.UPDOWNToolbox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox1.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox1.Name = "UPDOWNToolbox1"
        Me.UPDOWNToolbox1.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox1.TabIndex = 311
        Me.UPDOWNToolbox1.TabStop = False
        Me.UPDOWNToolbox1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNMilestonesRow15
        '
        Me.UPDOWNMilestonesRow15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow15.Location = New System.Drawing.Point(192, 658)
        Me.UPDOWNMilestonesRow15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow15.Name = "UPDOWNMilestonesRow15"
        Me.UPDOWNMilestonesRow15.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow15.TabIndex = 310
        '
        'UPDOWNMilestonesRow14
        '
        Me.UPDOWNMilestonesRow14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow14.Location = New System.Drawing.Point(192, 618)
        Me.UPDOWNMilestonesRow14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow14.Name = "UPDOWNMilestonesRow14"
        Me.UPDOWNMilestonesRow14.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow14.TabIndex = 309
        '
        'UPDOWNMilestonesRow13
        '
        Me.UPDOWNMilestonesRow13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow13.Location = New System.Drawing.Point(192, 578)
        Me.UPDOWNMilestonesRow13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow13.Name = "UPDOWNMilestonesRow13"
        Me.UPDOWNMilestonesRow13.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow13.TabIndex = 308
        '
        'UPDOWNMilestonesRow12
        '
        Me.UPDOWNMilestonesRow12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow12.Location = New System.Drawing.Point(192, 538)
        Me.UPDOWNMilestonesRow12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow12.Name = "UPDOWNMilestonesRow12"
        Me.UPDOWNMilestonesRow12.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow12.TabIndex = 307
        '
        'UPDOWNMilestonesRow11
        '
        Me.UPDOWNMilestonesRow11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow11.Location = New System.Drawing.Point(192, 498)
        Me.UPDOWNMilestonesRow11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow11.Name = "UPDOWNMilestonesRow11"
        Me.UPDOWNMilestonesRow11.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow11.TabIndex = 306
        '
        'UPDOWNMilestonesRow10
        '
        Me.UPDOWNMilestonesRow10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow10.Location = New System.Drawing.Point(192, 458)
        Me.UPDOWNMilestonesRow10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow10.Name = "UPDOWNMilestonesRow10"
        Me.UPDOWNMilestonesRow10.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow10.TabIndex = 305
        '
        'UPDOWNMilestonesRow9
        '
        Me.UPDOWNMilestonesRow9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow9.Location = New System.Drawing.Point(192, 418)
        Me.UPDOWNMilestonesRow9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow9.Name = "UPDOWNMilestonesRow9"
        Me.UPDOWNMilestonesRow9.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow9.TabIndex = 304
        '
        'UPDOWNMilestonesRow8
        '
        Me.UPDOWNMilestonesRow8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow8.Location = New System.Drawing.Point(192, 378)
        Me.UPDOWNMilestonesRow8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow8.Name = "UPDOWNMilestonesRow8"
        Me.UPDOWNMilestonesRow8.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow8.TabIndex = 303
        '
        'UPDOWNMilestonesRow7
        '
        Me.UPDOWNMilestonesRow7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow7.Location = New System.Drawing.Point(192, 338)
        Me.UPDOWNMilestonesRow7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow7.Name = "UPDOWNMilestonesRow7"
        Me.UPDOWNMilestonesRow7.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow7.TabIndex = 302
        '
        'UPDOWNMilestonesRow6
        '
        Me.UPDOWNMilestonesRow6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow6.Location = New System.Drawing.Point(192, 298)
        Me.UPDOWNMilestonesRow6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow6.Name = "UPDOWNMilestonesRow6"
        Me.UPDOWNMilestonesRow6.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow6.TabIndex = 301
        '
        'UPDOWNMilestonesRow4
        '
        Me.UPDOWNMilestonesRow4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow4.Location = New System.Drawing.Point(192, 218)
        Me.UPDOWNMilestonesRow4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow4.Name = "UPDOWNMilestonesRow4"
        Me.UPDOWNMilestonesRow4.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow4.TabIndex = 300
        '
        'UPDOWNMilestonesRow5
        '
        Me.UPDOWNMilestonesRow5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow5.Location = New System.Drawing.Point(192, 258)
        Me.UPDOWNMilestonesRow5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow5.Name = "UPDOWNMilestonesRow5"
        Me.UPDOWNMilestonesRow5.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow5.TabIndex = 299
        '
        'UPDOWNMilestonesRow3
        '
        Me.UPDOWNMilestonesRow3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow3.Location = New System.Drawing.Point(192, 178)
        Me.UPDOWNMilestonesRow3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow3.Name = "UPDOWNMilestonesRow3"
        Me.UPDOWNMilestonesRow3.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow3.TabIndex = 298
        '
        'UPDOWNMilestonesRow2
        '
        Me.UPDOWNMilestonesRow2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow2.Location = New System.Drawing.Point(192, 138)
        Me.UPDOWNMilestonesRow2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow2.Name = "UPDOWNMilestonesRow2"
        Me.UPDOWNMilestonesRow2.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow2.TabIndex = 297
        '
        'UPDOWNMilestonesRow1
        '
        Me.UPDOWNMilestonesRow1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow1.Location = New System.Drawing.Point(192, 98)
        Me.UPDOWNMilestonesRow1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow1.Name = "UPDOWNMilestonesRow1"
        Me.UPDOWNMilestonesRow1.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow1.TabIndex = 296
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.Location = New System.Drawing.Point(188, 66)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 25)
        Me.Label3.TabIndex = 295
        Me.Label3.Text = "Row:"
        '
        'BTNColorsettings
        '
        Me.BTNColorsettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNColorsettings.FormattingEnabled = True
        Me.BTNColorsettings.Items.AddRange(New Object() {"Set 1", "Set 2", "Set 3", "Set 4", "Set 5", "Set 6", "Set 7", "Set 8", "Set 9", "Set 10"})
        Me.BTNColorsettings.Location = New System.Drawing.Point(45, 20)
        Me.BTNColorsettings.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNColorsettings.Name = "BTNColorsettings"
        Me.BTNColorsettings.Size = New System.Drawing.Size(102, 33)
        Me.BTNColorsettings.TabIndex = 294
        Me.BTNColorsettings.Text = "Set 1"
        '
        'BTNSavecolorSettings
        '
        Me.BTNSavecolorSettings.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNSavecolorSettings.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNSavecolorSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNSavecolorSettings.Location = New System.Drawing.Point(172, 20)
        Me.BTNSavecolorSettings.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNSavecolorSettings.Name = "BTNSavecolorSettings"
        Me.BTNSavecolorSettings.Size = New System.Drawing.Size(112, 35)
        Me.BTNSavecolorSettings.TabIndex = 293
        Me.BTNSavecolorSettings.Text = "Save "
        Me.BTNSavecolorSettings.UseVisualStyleBackColor = False
        '
        'BTNRetrieveSettings
        '
        Me.BTNRetrieveSettings.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNRetrieveSettings.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNRetrieveSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNRetrieveSettings.Location = New System.Drawing.Point(294, 20)
        Me.BTNRetrieveSettings.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNRetrieveSettings.Name = "BTNRetrieveSettings"
        Me.BTNRetrieveSettings.Size = New System.Drawing.Size(112, 35)
        Me.BTNRetrieveSettings.TabIndex = 292
        Me.BTNRetrieveSettings.Text = "Retrieve"
        Me.BTNRetrieveSettings.UseVisualStyleBackColor = False
        '
        'CBcodedsymbology15
        '
        Me.CBcodedsymbology15.FormattingEnabled = True
        Me.CBcodedsymbology15.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology15.Location = New System.Drawing.Point(294, 658)
        Me.CBcodedsymbology15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology15.Name = "CBcodedsymbology15"
        Me.CBcodedsymbology15.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology15.TabIndex = 291
        Me.CBcodedsymbology15.Text = "Milestone: Finish"
        '
        'CBcodedsymbology14
        '
        Me.CBcodedsymbology14.FormattingEnabled = True
        Me.CBcodedsymbology14.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology14.Location = New System.Drawing.Point(294, 618)
        Me.CBcodedsymbology14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology14.Name = "CBcodedsymbology14"
        Me.CBcodedsymbology14.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology14.TabIndex = 290
        Me.CBcodedsymbology14.Text = "Milestone: Finish"
        '
        'CBcodedsymbology13
        '
        Me.CBcodedsymbology13.FormattingEnabled = True
        Me.CBcodedsymbology13.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology13.Location = New System.Drawing.Point(294, 578)
        Me.CBcodedsymbology13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology13.Name = "CBcodedsymbology13"
        Me.CBcodedsymbology13.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology13.TabIndex = 289
        Me.CBcodedsymbology13.Text = "Milestone: Finish"
        '
        'CBcodedsymbology12
        '
        Me.CBcodedsymbology12.FormattingEnabled = True
        Me.CBcodedsymbology12.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology12.Location = New System.Drawing.Point(294, 538)
        Me.CBcodedsymbology12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology12.Name = "CBcodedsymbology12"
        Me.CBcodedsymbology12.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology12.TabIndex = 288
        Me.CBcodedsymbology12.Text = "Milestone: Finish"
        '
        'CBcodedsymbology11
        '
        Me.CBcodedsymbology11.FormattingEnabled = True
        Me.CBcodedsymbology11.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology11.Location = New System.Drawing.Point(294, 498)
        Me.CBcodedsymbology11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology11.Name = "CBcodedsymbology11"
        Me.CBcodedsymbology11.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology11.TabIndex = 287
        Me.CBcodedsymbology11.Text = "Milestone: Finish"
        '
        'CBcodedsymbology10
        '
        Me.CBcodedsymbology10.FormattingEnabled = True
        Me.CBcodedsymbology10.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology10.Location = New System.Drawing.Point(294, 458)
        Me.CBcodedsymbology10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology10.Name = "CBcodedsymbology10"
        Me.CBcodedsymbology10.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology10.TabIndex = 286
        Me.CBcodedsymbology10.Text = "Milestone: Finish"
        '
        'CBcodedsymbology9
        '
        Me.CBcodedsymbology9.FormattingEnabled = True
        Me.CBcodedsymbology9.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology9.Location = New System.Drawing.Point(294, 418)
        Me.CBcodedsymbology9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology9.Name = "CBcodedsymbology9"
        Me.CBcodedsymbology9.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology9.TabIndex = 285
        Me.CBcodedsymbology9.Text = "Milestone: Finish"
        '
        'CBcodedsymbology8
        '
        Me.CBcodedsymbology8.FormattingEnabled = True
        Me.CBcodedsymbology8.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology8.Location = New System.Drawing.Point(294, 378)
        Me.CBcodedsymbology8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology8.Name = "CBcodedsymbology8"
        Me.CBcodedsymbology8.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology8.TabIndex = 284
        Me.CBcodedsymbology8.Text = "Milestone: Finish"
        '
        'CBcodedsymbology7
        '
        Me.CBcodedsymbology7.FormattingEnabled = True
        Me.CBcodedsymbology7.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology7.Location = New System.Drawing.Point(294, 338)
        Me.CBcodedsymbology7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology7.Name = "CBcodedsymbology7"
        Me.CBcodedsymbology7.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology7.TabIndex = 283
        Me.CBcodedsymbology7.Text = "Milestone: Finish"
        '
        'CBcodedsymbology6
        '
        Me.CBcodedsymbology6.FormattingEnabled = True
        Me.CBcodedsymbology6.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology6.Location = New System.Drawing.Point(294, 298)
        Me.CBcodedsymbology6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology6.Name = "CBcodedsymbology6"
        Me.CBcodedsymbology6.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology6.TabIndex = 282
        Me.CBcodedsymbology6.Text = "Milestone: Finish"
        '
        'CBcodedsymbology5
        '
        Me.CBcodedsymbology5.FormattingEnabled = True
        Me.CBcodedsymbology5.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology5.Location = New System.Drawing.Point(294, 258)
        Me.CBcodedsymbology5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology5.Name = "CBcodedsymbology5"
        Me.CBcodedsymbology5.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology5.TabIndex = 281
        Me.CBcodedsymbology5.Text = "Milestone: Finish"
        '
        'CBcodedsymbology4
        '
        Me.CBcodedsymbology4.FormattingEnabled = True
        Me.CBcodedsymbology4.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology4.Location = New System.Drawing.Point(294, 218)
        Me.CBcodedsymbology4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology4.Name = "CBcodedsymbology4"
        Me.CBcodedsymbology4.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology4.TabIndex = 280
        Me.CBcodedsymbology4.Text = "Milestone: Finish"
        '
        'CBcodedsymbology3
        '
        Me.CBcodedsymbology3.FormattingEnabled = True
        Me.CBcodedsymbology3.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology3.Location = New System.Drawing.Point(294, 178)
        Me.CBcodedsymbology3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology3.Name = "CBcodedsymbology3"
        Me.CBcodedsymbology3.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology3.TabIndex = 279
        Me.CBcodedsymbology3.Text = "Milestone: Finish"
        '
        'CBcodedsymbology2
        '
        Me.CBcodedsymbology2.FormattingEnabled = True
        Me.CBcodedsymbology2.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology2.Location = New System.Drawing.Point(294, 138)
        Me.CBcodedsymbology2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology2.Name = "CBcodedsymbology2"
        Me.CBcodedsymbology2.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology2.TabIndex = 278
        Me.CBcodedsymbology2.Text = "Milestone: Finish"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label4.Location = New System.Drawing.Point(291, 66)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(107, 25)
        Me.Label4.TabIndex = 277
        Me.Label4.Text = "Symbology:"
        '
        'CBcodedsymbology1
        '
        Me.CBcodedsymbology1.FormattingEnabled = True
        Me.CBcodedsymbology1.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology1.Location = New System.Drawing.Point(294, 98)
        Me.CBcodedsymbology1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology1.MaxDropDownItems = 11
        Me.CBcodedsymbology1.Name = "CBcodedsymbology1"
        Me.CBcodedsymbology1.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology1.TabIndex = 276
        Me.CBcodedsymbology1.Text = "Milestone: Finish"
        '
        'BTNClear
        '
        Me.BTNClear.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNClear.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNClear.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNClear.Location = New System.Drawing.Point(166, 711)
        Me.BTNClear.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNClear.Name = "BTNClear"
        Me.BTNClear.Size = New System.Drawing.Size(96, 37)
        Me.BTNClear.TabIndex = 275
        Me.BTNClear.Text = "Clear"
        Me.BTNClear.UseVisualStyleBackColor = False
        '
        'BTNHelp
        '
        Me.BTNHelp.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNHelp.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTNHelp.Location = New System.Drawing.Point(45, 711)
        Me.BTNHelp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNHelp.Name = "BTNHelp"
        Me.BTNHelp.Size = New System.Drawing.Size(96, 37)
        Me.BTNHelp.TabIndex = 272
        Me.BTNHelp.Text = "Help"
        Me.BTNHelp.UseVisualStyleBackColor = False
        '
        'BTNcancel
        '
        Me.BTNcancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNcancel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.BTNcancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNcancel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNcancel.Location = New System.Drawing.Point(508, 711)
        Me.BTNcancel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNcancel.Name = "BTNcancel"
        Me.BTNcancel.Size = New System.Drawing.Size(96, 37)
        Me.BTNcancel.TabIndex = 273
        Me.BTNcancel.Text = "Cancel"
        Me.BTNcancel.UseVisualStyleBackColor = False
        '
        'TBcodedcode15
        '
        Me.TBcodedcode15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode15.Location = New System.Drawing.Point(45, 658)
        Me.TBcodedcode15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode15.Name = "TBcodedcode15"
        Me.TBcodedcode15.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode15.TabIndex = 271
        '
        'TBcodedcode14
        '
        Me.TBcodedcode14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode14.Location = New System.Drawing.Point(45, 618)
        Me.TBcodedcode14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode14.Name = "TBcodedcode14"
        Me.TBcodedcode14.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode14.TabIndex = 270
        '
        'TBcodedcode13
        '
        Me.TBcodedcode13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode13.Location = New System.Drawing.Point(45, 578)
        Me.TBcodedcode13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode13.Name = "TBcodedcode13"
        Me.TBcodedcode13.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode13.TabIndex = 269
        '
        'TBcodedcode12
        '
        Me.TBcodedcode12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode12.Location = New System.Drawing.Point(45, 538)
        Me.TBcodedcode12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode12.Name = "TBcodedcode12"
        Me.TBcodedcode12.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode12.TabIndex = 268
        '
        'TBcodedcode11
        '
        Me.TBcodedcode11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode11.Location = New System.Drawing.Point(45, 498)
        Me.TBcodedcode11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode11.Name = "TBcodedcode11"
        Me.TBcodedcode11.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode11.TabIndex = 267
        '
        'BTNOK
        '
        Me.BTNOK.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNOK.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.BTNOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BTNOK.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNOK.Location = New System.Drawing.Point(630, 711)
        Me.BTNOK.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNOK.Name = "BTNOK"
        Me.BTNOK.Size = New System.Drawing.Size(96, 37)
        Me.BTNOK.TabIndex = 274
        Me.BTNOK.Text = "OK"
        Me.BTNOK.UseVisualStyleBackColor = False
        '
        'TBcodedcode10
        '
        Me.TBcodedcode10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode10.Location = New System.Drawing.Point(45, 458)
        Me.TBcodedcode10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode10.Name = "TBcodedcode10"
        Me.TBcodedcode10.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode10.TabIndex = 266
        '
        'TBcodedcode9
        '
        Me.TBcodedcode9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode9.Location = New System.Drawing.Point(45, 418)
        Me.TBcodedcode9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode9.Name = "TBcodedcode9"
        Me.TBcodedcode9.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode9.TabIndex = 265
        '
        'TBcodedcode8
        '
        Me.TBcodedcode8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode8.Location = New System.Drawing.Point(45, 378)
        Me.TBcodedcode8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode8.Name = "TBcodedcode8"
        Me.TBcodedcode8.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode8.TabIndex = 264
        '
        'TBcodedcode7
        '
        Me.TBcodedcode7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode7.Location = New System.Drawing.Point(45, 338)
        Me.TBcodedcode7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode7.Name = "TBcodedcode7"
        Me.TBcodedcode7.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode7.TabIndex = 263
        '
        'TBcodedcode6
        '
        Me.TBcodedcode6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode6.Location = New System.Drawing.Point(45, 298)
        Me.TBcodedcode6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode6.Name = "TBcodedcode6"
        Me.TBcodedcode6.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode6.TabIndex = 262
        '
        'TBcodedcode5
        '
        Me.TBcodedcode5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode5.Location = New System.Drawing.Point(45, 258)
        Me.TBcodedcode5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode5.Name = "TBcodedcode5"
        Me.TBcodedcode5.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode5.TabIndex = 261
        '
        'TBcodedcode4
        '
        Me.TBcodedcode4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode4.Location = New System.Drawing.Point(45, 218)
        Me.TBcodedcode4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode4.Name = "TBcodedcode4"
        Me.TBcodedcode4.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode4.TabIndex = 260
        '
        'TBcodedcode3
        '
        Me.TBcodedcode3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode3.Location = New System.Drawing.Point(45, 178)
        Me.TBcodedcode3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode3.Name = "TBcodedcode3"
        Me.TBcodedcode3.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode3.TabIndex = 259
        '
        'TBcodedcode2
        '
        Me.TBcodedcode2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode2.Location = New System.Drawing.Point(45, 138)
        Me.TBcodedcode2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode2.Name = "TBcodedcode2"
        Me.TBcodedcode2.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode2.TabIndex = 258
        '
        'TBcodedcode1
        '
        Me.TBcodedcode1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode1.Location = New System.Drawing.Point(45, 98)
        Me.TBcodedcode1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode1.Name = "TBcodedcode1"
        Me.TBcodedcode1.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode1.TabIndex = 257
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(30, 66)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 25)
        Me.Label1.TabIndex = 256
        Me.Label1.Text = "For this code:"
        '
        'FormCodedSelect2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(771, 765)
        Me.ControlBox = False
        Me.Controls.Add(Me.BTNDeleteSettings)
        Me.Controls.Add(Me.PICComboRow15)
        Me.Controls.Add(Me.PICComboRow14)
        Me.Controls.Add(Me.PICComboRow13)
        Me.Controls.Add(Me.PICComboRow12)
        Me.Controls.Add(Me.PICComboRow11)
        Me.Controls.Add(Me.PICComboRow10)
        Me.Controls.Add(Me.PICComboRow9)
        Me.Controls.Add(Me.PICComboRow8)
        Me.Controls.Add(Me.PICComboRow7)
        Me.Controls.Add(Me.PICComboRow6)
        Me.Controls.Add(Me.PICComboRow5)
        Me.Controls.Add(Me.PICComboRow4)
        Me.Controls.Add(Me.PICComboRow3)
        Me.Controls.Add(Me.PICComboRow2)
        Me.Controls.Add(Me.PICComboRow1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.UPDOWNToolbox15)
        Me.Controls.Add(Me.UPDOWNToolbox14)
        Me.Controls.Add(Me.UPDOWNToolbox13)
        Me.Controls.Add(Me.UPDOWNToolbox12)
        Me.Controls.Add(Me.UPDOWNToolbox11)
        Me.Controls.Add(Me.UPDOWNToolbox10)
        Me.Controls.Add(Me.UPDOWNToolbox9)
        Me.Controls.Add(Me.UPDOWNToolbox8)
        Me.Controls.Add(Me.UPDOWNToolbox7)
        Me.Controls.Add(Me.UPDOWNToolbox6)
        Me.Controls.Add(Me.UPDOWNToolbox4)
        Me.Controls.Add(Me.UPDOWNToolbox5)
        Me.Controls.Add(Me.UPDOWNToolbox3)
        Me.Controls.Add(Me.UPDOWNToolbox2)
        Me.Controls.Add(Me.UPDOWNToolbox1)
        Me.Controls.Add(Me.UPDOWNMilestonesRow15)
        Me.Controls.Add(Me.UPDOWNMilestonesRow14)
        Me.Controls.Add(Me.UPDOWNMilestonesRow13)
        Me.Controls.Add(Me.UPDOWNMilestonesRow12)
        Me.Controls.Add(Me.UPDOWNMilestonesRow11)
        Me.Controls.Add(Me.UPDOWNMilestonesRow10)
        Me.Controls.Add(Me.UPDOWNMilestonesRow9)
        Me.Controls.Add(Me.UPDOWNMilestonesRow8)
        Me.Controls.Add(Me.UPDOWNMilestonesRow7)
        Me.Controls.Add(Me.UPDOWNMilestonesRow6)
        Me.Controls.Add(Me.UPDOWNMilestonesRow4)
        Me.Controls.Add(Me.UPDOWNMilestonesRow5)
        Me.Controls.Add(Me.UPDOWNMilestonesRow3)
        Me.Controls.Add(Me.UPDOWNMilestonesRow2)
        Me.Controls.Add(Me.UPDOWNMilestonesRow1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BTNColorsettings)
        Me.Controls.Add(Me.BTNSavecolorSettings)
        Me.Controls.Add(Me.BTNRetrieveSettings)
        Me.Controls.Add(Me.CBcodedsymbology15)
        Me.Controls.Add(Me.CBcodedsymbology14)
        Me.Controls.Add(Me.CBcodedsymbology13)
        Me.Controls.Add(Me.CBcodedsymbology12)
        Me.Controls.Add(Me.CBcodedsymbology11)
        Me.Controls.Add(Me.CBcodedsymbology10)
        Me.Controls.Add(Me.CBcodedsymbology9)
        Me.Controls.Add(Me.CBcodedsymbology8)
        Me.Controls.Add(Me.CBcodedsymbology7)
        Me.Controls.Add(Me.CBcodedsymbology6)
        Me.Controls.Add(Me.CBcodedsymbology5)
        Me.Controls.Add(Me.CBcodedsymbology4)
        Me.Controls.Add(Me.CBcodedsymbology3)
        Me.Controls.Add(Me.CBcodedsymbology2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CBcodedsymbology1)
        Me.Controls.Add(Me.BTNClear)
        Me.Controls.Add(Me.BTNHelp)
        Me.Controls.Add(Me.BTNcancel)
        Me.Controls.Add(Me.TBcodedcode15)
        Me.Controls.Add(Me.TBcodedcode14)
        Me.Controls.Add(Me.TBcodedcode13)
        Me.Controls.Add(Me.TBcodedcode12)
        Me.Controls.Add(Me.TBcodedcode11)
        Me.Controls.Add(Me.BTNOK)
        Me.Controls.Add(Me.TBcodedcode10)
        Me.Controls.Add(Me.TBcodedcode9)
        Me.Controls.Add(Me.TBcodedcode8)
        Me.Controls.Add(Me.TBcodedcode7)
        Me.Controls.Add(Me.TBcodedcode6)
        Me.Controls.Add(Me.TBcodedcode5)
        Me.Controls.Add(Me.TBcodedcode4)
        Me.Controls.Add(Me.TBcodedcode3)
        Me.Controls.Add(Me.TBcodedcode2)
        Me.Controls.Add(Me.TBcodedcode1)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormCodedSelect2"
        Me.Text = "Coded titles, colors and symbology"
        CType(Me.PICComboRow15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
