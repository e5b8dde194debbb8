<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomConstructs
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(disposing As Boolean)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCustomConstructs))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSymbol1 = New System.Windows.Forms.Button()
        Me.btnSymbol2 = New System.Windows.Forms.Button()
        Me.btnSymbol3 = New System.Windows.Forms.Button()
        Me.btnSymbol4 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbPercentCompleteField = New System.Windows.Forms.ComboBox()
        Me.btnConnector2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.btnConnector3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.btnConnector1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LabelPercentComplete = New System.Windows.Forms.Label()
        Me.LabelGetTemplate = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.VerticalLevelTop6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LabelDateField6 = New System.Windows.Forms.Label()
        Me.LabelLevel6 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.VerticalLevelTop5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LabelDateField5 = New System.Windows.Forms.Label()
        Me.LabelLevel5 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.VerticalLevelTop7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LabelDateField7 = New System.Windows.Forms.Label()
        Me.LabelLevel7 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.VerticalLevelTop4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LabelDateField4 = New System.Windows.Forms.Label()
        Me.LabelLevel4 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.VerticalLevelTop3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LabelDateField3 = New System.Windows.Forms.Label()
        Me.LabelLevel3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.VerticalLevelTop2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelLevel2 = New System.Windows.Forms.Label()
        Me.LabelDateField2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelLevel1 = New System.Windows.Forms.Label()
        Me.LabelDateField1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.VerticalLevelTop1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnLoadTemplate = New System.Windows.Forms.Button()
        Me.btnSymbol7 = New System.Windows.Forms.Button()
        Me.btnSymbol6 = New System.Windows.Forms.Button()
        Me.btnConnector6 = New System.Windows.Forms.PictureBox()
        Me.btnSymbol5 = New System.Windows.Forms.Button()
        Me.btnConnector4 = New System.Windows.Forms.PictureBox()
        Me.btnConnector5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.btnConnector2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnConnector3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnConnector1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.btnConnector6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnConnector4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnConnector5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnOK.Location = New System.Drawing.Point(516, 392)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 41
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnCancel.Location = New System.Drawing.Point(387, 392)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 40
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnSymbol1
        '
        Me.btnSymbol1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSymbol1.FlatAppearance.BorderSize = 0
        Me.btnSymbol1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSymbol1.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnSymbol1.Location = New System.Drawing.Point(22, 117)
        Me.btnSymbol1.Name = "btnSymbol1"
        Me.btnSymbol1.Size = New System.Drawing.Size(20, 20)
        Me.btnSymbol1.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnSymbol1, "Click to customize this symbol.")
        Me.btnSymbol1.UseVisualStyleBackColor = True
        '
        'btnSymbol2
        '
        Me.btnSymbol2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSymbol2.FlatAppearance.BorderSize = 0
        Me.btnSymbol2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSymbol2.Location = New System.Drawing.Point(154, 117)
        Me.btnSymbol2.Name = "btnSymbol2"
        Me.btnSymbol2.Size = New System.Drawing.Size(20, 20)
        Me.btnSymbol2.TabIndex = 44
        Me.btnSymbol2.UseVisualStyleBackColor = True
        '
        'btnSymbol3
        '
        Me.btnSymbol3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSymbol3.FlatAppearance.BorderSize = 0
        Me.btnSymbol3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSymbol3.Location = New System.Drawing.Point(286, 117)
        Me.btnSymbol3.Name = "btnSymbol3"
        Me.btnSymbol3.Size = New System.Drawing.Size(20, 20)
        Me.btnSymbol3.TabIndex = 45
        Me.ToolTip1.SetToolTip(Me.btnSymbol3, "Click to customize this symbol.")
        Me.btnSymbol3.UseVisualStyleBackColor = True
        '
        'btnSymbol4
        '
        Me.btnSymbol4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSymbol4.FlatAppearance.BorderSize = 0
        Me.btnSymbol4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSymbol4.Location = New System.Drawing.Point(418, 117)
        Me.btnSymbol4.Name = "btnSymbol4"
        Me.btnSymbol4.Size = New System.Drawing.Size(20, 20)
        Me.btnSymbol4.TabIndex = 46
        Me.ToolTip1.SetToolTip(Me.btnSymbol4, "Click to customize this symbol.")
        Me.btnSymbol4.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.cbPercentCompleteField)
        Me.GroupBox1.Controls.Add(Me.btnConnector2)
        Me.GroupBox1.Controls.Add(Me.PictureBox10)
        Me.GroupBox1.Controls.Add(Me.btnConnector3)
        Me.GroupBox1.Controls.Add(Me.PictureBox9)
        Me.GroupBox1.Controls.Add(Me.btnConnector1)
        Me.GroupBox1.Controls.Add(Me.PictureBox7)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.LabelPercentComplete)
        Me.GroupBox1.Controls.Add(Me.LabelGetTemplate)
        Me.GroupBox1.Controls.Add(Me.Panel7)
        Me.GroupBox1.Controls.Add(Me.Panel6)
        Me.GroupBox1.Controls.Add(Me.Panel5)
        Me.GroupBox1.Controls.Add(Me.Panel4)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btnLoadTemplate)
        Me.GroupBox1.Controls.Add(Me.btnSymbol7)
        Me.GroupBox1.Controls.Add(Me.btnSymbol6)
        Me.GroupBox1.Controls.Add(Me.btnConnector6)
        Me.GroupBox1.Controls.Add(Me.btnSymbol5)
        Me.GroupBox1.Controls.Add(Me.btnSymbol2)
        Me.GroupBox1.Controls.Add(Me.btnSymbol4)
        Me.GroupBox1.Controls.Add(Me.btnSymbol3)
        Me.GroupBox1.Controls.Add(Me.btnSymbol1)
        Me.GroupBox1.Controls.Add(Me.btnConnector4)
        Me.GroupBox1.Controls.Add(Me.btnConnector5)
        Me.GroupBox1.Controls.Add(Me.PictureBox11)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.PictureBox5)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(956, 367)
        Me.GroupBox1.TabIndex = 50
        Me.GroupBox1.TabStop = False
        '
        'cbPercentCompleteField
        '
        Me.cbPercentCompleteField.FormattingEnabled = True
        Me.cbPercentCompleteField.Items.AddRange(New Object() {"% Complete", "% Work Complete", "Number 1", "Number 10", "Number 11", "Number 12", "Number 13", "Number 14", "Number 15", "Number 16", "Number 17", "Number 18", "Number 19", "Number 2", "Number 20", "Number 3", "Number 4", "Number 5", "Number 6", "Number 7", "Number 8", "Number 9", "Physical % Complete"})
        Me.cbPercentCompleteField.Location = New System.Drawing.Point(408, 322)
        Me.cbPercentCompleteField.Name = "cbPercentCompleteField"
        Me.cbPercentCompleteField.Size = New System.Drawing.Size(121, 21)
        Me.cbPercentCompleteField.TabIndex = 187
        '
        'btnConnector2
        '
        Me.btnConnector2.BackColor = System.Drawing.Color.White
        Me.btnConnector2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnConnector2.Location = New System.Drawing.Point(184, 117)
        Me.btnConnector2.Name = "btnConnector2"
        Me.btnConnector2.Size = New System.Drawing.Size(90, 20)
        Me.btnConnector2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnConnector2.TabIndex = 185
        Me.btnConnector2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnConnector2, "Click to customize this bar.")
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.DimGray
        Me.PictureBox10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox10.Location = New System.Drawing.Point(185, 117)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(93, 24)
        Me.PictureBox10.TabIndex = 186
        Me.PictureBox10.TabStop = False
        '
        'btnConnector3
        '
        Me.btnConnector3.BackColor = System.Drawing.Color.White
        Me.btnConnector3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnConnector3.Location = New System.Drawing.Point(315, 117)
        Me.btnConnector3.Name = "btnConnector3"
        Me.btnConnector3.Size = New System.Drawing.Size(90, 20)
        Me.btnConnector3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnConnector3.TabIndex = 183
        Me.btnConnector3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnConnector3, "Click to customize this bar.")
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.DimGray
        Me.PictureBox9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox9.Location = New System.Drawing.Point(316, 117)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(93, 24)
        Me.PictureBox9.TabIndex = 184
        Me.PictureBox9.TabStop = False
        '
        'btnConnector1
        '
        Me.btnConnector1.BackColor = System.Drawing.Color.White
        Me.btnConnector1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnConnector1.Location = New System.Drawing.Point(52, 117)
        Me.btnConnector1.Name = "btnConnector1"
        Me.btnConnector1.Size = New System.Drawing.Size(90, 20)
        Me.btnConnector1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnConnector1.TabIndex = 181
        Me.btnConnector1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnConnector1, "Click to customize this bar.")
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.DimGray
        Me.PictureBox7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox7.Location = New System.Drawing.Point(53, 117)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(93, 24)
        Me.PictureBox7.TabIndex = 182
        Me.PictureBox7.TabStop = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(119, 60)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(719, 17)
        Me.Label19.TabIndex = 174
        Me.Label19.Text = "If bars are desired between symbols, click the bar in between the symbols to cust" & _
            "omize.  Similarly, the bar can be deleted."
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(223, 43)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(511, 17)
        Me.Label17.TabIndex = 173
        Me.Label17.Text = "Add up to 7 symbols.  Customize by clicking on the symbol directly below the numb" & _
            "er."
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(817, 88)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 17)
        Me.Label16.TabIndex = 172
        Me.Label16.Text = "7"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(685, 88)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 17)
        Me.Label15.TabIndex = 171
        Me.Label15.Text = "6"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(553, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(15, 17)
        Me.Label14.TabIndex = 170
        Me.Label14.Text = "5"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(421, 88)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 17)
        Me.Label13.TabIndex = 169
        Me.Label13.Text = "4"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(289, 88)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 17)
        Me.Label12.TabIndex = 168
        Me.Label12.Text = "3"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(157, 88)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 17)
        Me.Label11.TabIndex = 167
        Me.Label11.Text = "2"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(26, 88)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(13, 17)
        Me.Label18.TabIndex = 166
        Me.Label18.Text = "1"
        '
        'LabelPercentComplete
        '
        Me.LabelPercentComplete.AutoSize = True
        Me.LabelPercentComplete.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPercentComplete.Location = New System.Drawing.Point(406, 304)
        Me.LabelPercentComplete.Name = "LabelPercentComplete"
        Me.LabelPercentComplete.Size = New System.Drawing.Size(129, 15)
        Me.LabelPercentComplete.TabIndex = 158
        Me.LabelPercentComplete.Text = "Percent complete field:"
        '
        'LabelGetTemplate
        '
        Me.LabelGetTemplate.AutoSize = True
        Me.LabelGetTemplate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGetTemplate.Location = New System.Drawing.Point(328, 250)
        Me.LabelGetTemplate.Name = "LabelGetTemplate"
        Me.LabelGetTemplate.Size = New System.Drawing.Size(298, 15)
        Me.LabelGetTemplate.TabIndex = 157
        Me.LabelGetTemplate.Text = "Open a schedule with a needed toolbox and formatting"
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.VerticalLevelTop6)
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Controls.Add(Me.LabelDateField6)
        Me.Panel7.Controls.Add(Me.LabelLevel6)
        Me.Panel7.Location = New System.Drawing.Point(683, 147)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(118, 93)
        Me.Panel7.TabIndex = 156
        '
        'VerticalLevelTop6
        '
        Me.VerticalLevelTop6.AutoSize = True
        Me.VerticalLevelTop6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.VerticalLevelTop6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.VerticalLevelTop6.Location = New System.Drawing.Point(4, 48)
        Me.VerticalLevelTop6.Name = "VerticalLevelTop6"
        Me.VerticalLevelTop6.Size = New System.Drawing.Size(75, 15)
        Me.VerticalLevelTop6.TabIndex = 151
        Me.VerticalLevelTop6.Text = "Vertical level:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label8.Location = New System.Drawing.Point(4, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 15)
        Me.Label8.TabIndex = 151
        Me.Label8.Text = "Date field:"
        '
        'LabelDateField6
        '
        Me.LabelDateField6.AutoSize = True
        Me.LabelDateField6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelDateField6.Location = New System.Drawing.Point(4, 24)
        Me.LabelDateField6.Name = "LabelDateField6"
        Me.LabelDateField6.Size = New System.Drawing.Size(36, 15)
        Me.LabelDateField6.TabIndex = 61
        Me.LabelDateField6.Text = "None"
        Me.LabelDateField6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelLevel6
        '
        Me.LabelLevel6.AutoSize = True
        Me.LabelLevel6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelLevel6.Location = New System.Drawing.Point(4, 68)
        Me.LabelLevel6.Name = "LabelLevel6"
        Me.LabelLevel6.Size = New System.Drawing.Size(72, 15)
        Me.LabelLevel6.TabIndex = 92
        Me.LabelLevel6.Text = "Default level"
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.VerticalLevelTop5)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.LabelDateField5)
        Me.Panel6.Controls.Add(Me.LabelLevel5)
        Me.Panel6.Location = New System.Drawing.Point(551, 147)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(118, 93)
        Me.Panel6.TabIndex = 156
        '
        'VerticalLevelTop5
        '
        Me.VerticalLevelTop5.AutoSize = True
        Me.VerticalLevelTop5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.VerticalLevelTop5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.VerticalLevelTop5.Location = New System.Drawing.Point(4, 48)
        Me.VerticalLevelTop5.Name = "VerticalLevelTop5"
        Me.VerticalLevelTop5.Size = New System.Drawing.Size(75, 15)
        Me.VerticalLevelTop5.TabIndex = 150
        Me.VerticalLevelTop5.Text = "Vertical level:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label7.Location = New System.Drawing.Point(4, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 15)
        Me.Label7.TabIndex = 150
        Me.Label7.Text = "Date field:"
        '
        'LabelDateField5
        '
        Me.LabelDateField5.AutoSize = True
        Me.LabelDateField5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelDateField5.Location = New System.Drawing.Point(4, 24)
        Me.LabelDateField5.Name = "LabelDateField5"
        Me.LabelDateField5.Size = New System.Drawing.Size(36, 15)
        Me.LabelDateField5.TabIndex = 59
        Me.LabelDateField5.Text = "None"
        '
        'LabelLevel5
        '
        Me.LabelLevel5.AutoSize = True
        Me.LabelLevel5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelLevel5.Location = New System.Drawing.Point(4, 68)
        Me.LabelLevel5.Name = "LabelLevel5"
        Me.LabelLevel5.Size = New System.Drawing.Size(72, 15)
        Me.LabelLevel5.TabIndex = 91
        Me.LabelLevel5.Text = "Default level"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.VerticalLevelTop7)
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Controls.Add(Me.LabelDateField7)
        Me.Panel5.Controls.Add(Me.LabelLevel7)
        Me.Panel5.Location = New System.Drawing.Point(815, 146)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(118, 93)
        Me.Panel5.TabIndex = 155
        '
        'VerticalLevelTop7
        '
        Me.VerticalLevelTop7.AutoSize = True
        Me.VerticalLevelTop7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.VerticalLevelTop7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.VerticalLevelTop7.Location = New System.Drawing.Point(4, 48)
        Me.VerticalLevelTop7.Name = "VerticalLevelTop7"
        Me.VerticalLevelTop7.Size = New System.Drawing.Size(75, 15)
        Me.VerticalLevelTop7.TabIndex = 152
        Me.VerticalLevelTop7.Text = "Vertical level:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label9.Location = New System.Drawing.Point(4, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 15)
        Me.Label9.TabIndex = 152
        Me.Label9.Text = "Date field:"
        '
        'LabelDateField7
        '
        Me.LabelDateField7.AutoSize = True
        Me.LabelDateField7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelDateField7.Location = New System.Drawing.Point(4, 24)
        Me.LabelDateField7.Name = "LabelDateField7"
        Me.LabelDateField7.Size = New System.Drawing.Size(36, 15)
        Me.LabelDateField7.TabIndex = 62
        Me.LabelDateField7.Text = "None"
        Me.LabelDateField7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LabelLevel7
        '
        Me.LabelLevel7.AutoSize = True
        Me.LabelLevel7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelLevel7.Location = New System.Drawing.Point(4, 68)
        Me.LabelLevel7.Name = "LabelLevel7"
        Me.LabelLevel7.Size = New System.Drawing.Size(72, 15)
        Me.LabelLevel7.TabIndex = 93
        Me.LabelLevel7.Text = "Default level"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.VerticalLevelTop4)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.LabelDateField4)
        Me.Panel4.Controls.Add(Me.LabelLevel4)
        Me.Panel4.Location = New System.Drawing.Point(419, 147)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(118, 93)
        Me.Panel4.TabIndex = 155
        '
        'VerticalLevelTop4
        '
        Me.VerticalLevelTop4.AutoSize = True
        Me.VerticalLevelTop4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.VerticalLevelTop4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.VerticalLevelTop4.Location = New System.Drawing.Point(4, 48)
        Me.VerticalLevelTop4.Name = "VerticalLevelTop4"
        Me.VerticalLevelTop4.Size = New System.Drawing.Size(75, 15)
        Me.VerticalLevelTop4.TabIndex = 149
        Me.VerticalLevelTop4.Text = "Vertical level:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label6.Location = New System.Drawing.Point(4, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 15)
        Me.Label6.TabIndex = 149
        Me.Label6.Text = "Date field:"
        '
        'LabelDateField4
        '
        Me.LabelDateField4.AutoSize = True
        Me.LabelDateField4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelDateField4.Location = New System.Drawing.Point(4, 24)
        Me.LabelDateField4.Name = "LabelDateField4"
        Me.LabelDateField4.Size = New System.Drawing.Size(84, 15)
        Me.LabelDateField4.TabIndex = 53
        Me.LabelDateField4.Text = "Baseline Finish"
        '
        'LabelLevel4
        '
        Me.LabelLevel4.AutoSize = True
        Me.LabelLevel4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelLevel4.Location = New System.Drawing.Point(4, 68)
        Me.LabelLevel4.Name = "LabelLevel4"
        Me.LabelLevel4.Size = New System.Drawing.Size(72, 15)
        Me.LabelLevel4.TabIndex = 90
        Me.LabelLevel4.Text = "Default level"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.VerticalLevelTop3)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.LabelDateField3)
        Me.Panel3.Controls.Add(Me.LabelLevel3)
        Me.Panel3.Location = New System.Drawing.Point(287, 147)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(118, 93)
        Me.Panel3.TabIndex = 154
        '
        'VerticalLevelTop3
        '
        Me.VerticalLevelTop3.AutoSize = True
        Me.VerticalLevelTop3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.VerticalLevelTop3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.VerticalLevelTop3.Location = New System.Drawing.Point(4, 48)
        Me.VerticalLevelTop3.Name = "VerticalLevelTop3"
        Me.VerticalLevelTop3.Size = New System.Drawing.Size(75, 15)
        Me.VerticalLevelTop3.TabIndex = 148
        Me.VerticalLevelTop3.Text = "Vertical level:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label5.Location = New System.Drawing.Point(4, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 15)
        Me.Label5.TabIndex = 148
        Me.Label5.Text = "Date field:"
        '
        'LabelDateField3
        '
        Me.LabelDateField3.AutoSize = True
        Me.LabelDateField3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelDateField3.Location = New System.Drawing.Point(4, 24)
        Me.LabelDateField3.Name = "LabelDateField3"
        Me.LabelDateField3.Size = New System.Drawing.Size(38, 15)
        Me.LabelDateField3.TabIndex = 52
        Me.LabelDateField3.Text = "Finish"
        '
        'LabelLevel3
        '
        Me.LabelLevel3.AutoSize = True
        Me.LabelLevel3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelLevel3.Location = New System.Drawing.Point(4, 68)
        Me.LabelLevel3.Name = "LabelLevel3"
        Me.LabelLevel3.Size = New System.Drawing.Size(72, 15)
        Me.LabelLevel3.TabIndex = 89
        Me.LabelLevel3.Text = "Default level"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.VerticalLevelTop2)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.LabelLevel2)
        Me.Panel2.Controls.Add(Me.LabelDateField2)
        Me.Panel2.Location = New System.Drawing.Point(155, 147)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(118, 93)
        Me.Panel2.TabIndex = 153
        '
        'VerticalLevelTop2
        '
        Me.VerticalLevelTop2.AutoSize = True
        Me.VerticalLevelTop2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.VerticalLevelTop2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.VerticalLevelTop2.Location = New System.Drawing.Point(4, 48)
        Me.VerticalLevelTop2.Name = "VerticalLevelTop2"
        Me.VerticalLevelTop2.Size = New System.Drawing.Size(75, 15)
        Me.VerticalLevelTop2.TabIndex = 147
        Me.VerticalLevelTop2.Text = "Vertical level:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label4.Location = New System.Drawing.Point(4, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 15)
        Me.Label4.TabIndex = 147
        Me.Label4.Text = "Date field:"
        '
        'LabelLevel2
        '
        Me.LabelLevel2.AutoSize = True
        Me.LabelLevel2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelLevel2.Location = New System.Drawing.Point(4, 68)
        Me.LabelLevel2.Name = "LabelLevel2"
        Me.LabelLevel2.Size = New System.Drawing.Size(72, 15)
        Me.LabelLevel2.TabIndex = 88
        Me.LabelLevel2.Text = "Default level"
        '
        'LabelDateField2
        '
        Me.LabelDateField2.AutoSize = True
        Me.LabelDateField2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelDateField2.Location = New System.Drawing.Point(4, 24)
        Me.LabelDateField2.Name = "LabelDateField2"
        Me.LabelDateField2.Size = New System.Drawing.Size(77, 15)
        Me.LabelDateField2.TabIndex = 51
        Me.LabelDateField2.Text = "Baseline Start"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.LabelLevel1)
        Me.Panel1.Controls.Add(Me.LabelDateField1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.VerticalLevelTop1)
        Me.Panel1.Location = New System.Drawing.Point(23, 146)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(118, 93)
        Me.Panel1.TabIndex = 152
        '
        'LabelLevel1
        '
        Me.LabelLevel1.AutoSize = True
        Me.LabelLevel1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelLevel1.Location = New System.Drawing.Point(4, 68)
        Me.LabelLevel1.Name = "LabelLevel1"
        Me.LabelLevel1.Size = New System.Drawing.Size(44, 15)
        Me.LabelLevel1.TabIndex = 102
        Me.LabelLevel1.Text = "Middle"
        '
        'LabelDateField1
        '
        Me.LabelDateField1.AutoSize = True
        Me.LabelDateField1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelDateField1.Location = New System.Drawing.Point(4, 24)
        Me.LabelDateField1.Name = "LabelDateField1"
        Me.LabelDateField1.Size = New System.Drawing.Size(31, 15)
        Me.LabelDateField1.TabIndex = 101
        Me.LabelDateField1.Text = "Start"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(4, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 15)
        Me.Label2.TabIndex = 145
        Me.Label2.Text = "Date field:"
        '
        'VerticalLevelTop1
        '
        Me.VerticalLevelTop1.AutoSize = True
        Me.VerticalLevelTop1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.VerticalLevelTop1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.VerticalLevelTop1.Location = New System.Drawing.Point(4, 48)
        Me.VerticalLevelTop1.Name = "VerticalLevelTop1"
        Me.VerticalLevelTop1.Size = New System.Drawing.Size(75, 15)
        Me.VerticalLevelTop1.TabIndex = 146
        Me.VerticalLevelTop1.Text = "Vertical level:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(339, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(246, 20)
        Me.Label1.TabIndex = 85
        Me.Label1.Text = "Design your own import symbology"
        '
        'btnLoadTemplate
        '
        Me.btnLoadTemplate.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnLoadTemplate.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnLoadTemplate.Location = New System.Drawing.Point(414, 270)
        Me.btnLoadTemplate.Name = "btnLoadTemplate"
        Me.btnLoadTemplate.Size = New System.Drawing.Size(110, 23)
        Me.btnLoadTemplate.TabIndex = 63
        Me.btnLoadTemplate.Text = "Get Template"
        Me.ToolTip1.SetToolTip(Me.btnLoadTemplate, "Open a schedule which has a previously established toolbox.")
        Me.btnLoadTemplate.UseVisualStyleBackColor = False
        '
        'btnSymbol7
        '
        Me.btnSymbol7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSymbol7.FlatAppearance.BorderSize = 0
        Me.btnSymbol7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSymbol7.Location = New System.Drawing.Point(814, 117)
        Me.btnSymbol7.Name = "btnSymbol7"
        Me.btnSymbol7.Size = New System.Drawing.Size(20, 20)
        Me.btnSymbol7.TabIndex = 60
        Me.btnSymbol7.UseVisualStyleBackColor = True
        '
        'btnSymbol6
        '
        Me.btnSymbol6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSymbol6.FlatAppearance.BorderSize = 0
        Me.btnSymbol6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSymbol6.Location = New System.Drawing.Point(682, 117)
        Me.btnSymbol6.Name = "btnSymbol6"
        Me.btnSymbol6.Size = New System.Drawing.Size(20, 20)
        Me.btnSymbol6.TabIndex = 57
        Me.ToolTip1.SetToolTip(Me.btnSymbol6, "Click to customize this symbol.")
        Me.btnSymbol6.UseVisualStyleBackColor = True
        '
        'btnConnector6
        '
        Me.btnConnector6.BackColor = System.Drawing.Color.White
        Me.btnConnector6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnConnector6.Location = New System.Drawing.Point(712, 117)
        Me.btnConnector6.Name = "btnConnector6"
        Me.btnConnector6.Size = New System.Drawing.Size(90, 20)
        Me.btnConnector6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnConnector6.TabIndex = 58
        Me.btnConnector6.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnConnector6, "Click to customize this bar.")
        '
        'btnSymbol5
        '
        Me.btnSymbol5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSymbol5.FlatAppearance.BorderSize = 0
        Me.btnSymbol5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSymbol5.Location = New System.Drawing.Point(550, 117)
        Me.btnSymbol5.Name = "btnSymbol5"
        Me.btnSymbol5.Size = New System.Drawing.Size(20, 20)
        Me.btnSymbol5.TabIndex = 55
        Me.ToolTip1.SetToolTip(Me.btnSymbol5, "Click to customize this symbol.")
        Me.btnSymbol5.UseVisualStyleBackColor = True
        '
        'btnConnector4
        '
        Me.btnConnector4.BackColor = System.Drawing.Color.White
        Me.btnConnector4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnConnector4.Location = New System.Drawing.Point(449, 117)
        Me.btnConnector4.Name = "btnConnector4"
        Me.btnConnector4.Size = New System.Drawing.Size(90, 20)
        Me.btnConnector4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnConnector4.TabIndex = 54
        Me.btnConnector4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnConnector4, "Click to customize this bar.")
        '
        'btnConnector5
        '
        Me.btnConnector5.BackColor = System.Drawing.Color.White
        Me.btnConnector5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnConnector5.Location = New System.Drawing.Point(580, 117)
        Me.btnConnector5.Name = "btnConnector5"
        Me.btnConnector5.Size = New System.Drawing.Size(90, 20)
        Me.btnConnector5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnConnector5.TabIndex = 56
        Me.btnConnector5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnConnector5, "Click to customize this bar.")
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.DimGray
        Me.PictureBox11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox11.Location = New System.Drawing.Point(450, 117)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(93, 24)
        Me.PictureBox11.TabIndex = 114
        Me.PictureBox11.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.DimGray
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(581, 117)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(93, 24)
        Me.PictureBox1.TabIndex = 175
        Me.PictureBox1.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.DimGray
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox5.Location = New System.Drawing.Point(713, 117)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(93, 24)
        Me.PictureBox5.TabIndex = 179
        Me.PictureBox5.TabStop = False
        '
        'frmCustomConstructs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(978, 429)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCustomConstructs"
        Me.Text = "Custom symbology"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.btnConnector2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnConnector3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnConnector1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.btnConnector6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnConnector4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnConnector5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnSymbol1 As Button
    Friend WithEvents btnSymbol2 As Button
    Friend WithEvents btnSymbol3 As Button
    Friend WithEvents btnSymbol4 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents LabelDateField4 As Label
    Friend WithEvents LabelDateField3 As Label
    Friend WithEvents LabelDateField2 As Label
    Friend WithEvents LabelDateField7 As Label
    Friend WithEvents LabelDateField6 As Label
    Friend WithEvents btnSymbol7 As Button
    Friend WithEvents btnSymbol6 As Button
    Friend WithEvents LabelDateField5 As Label
    Friend WithEvents btnConnector6 As PictureBox
    Friend WithEvents btnSymbol5 As Button
    Friend WithEvents btnConnector4 As PictureBox
    Friend WithEvents btnConnector5 As PictureBox
    Friend WithEvents btnLoadTemplate As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents LabelLevel7 As Label
    Friend WithEvents LabelLevel6 As Label
    Friend WithEvents LabelLevel5 As Label
    Friend WithEvents LabelLevel4 As Label
    Friend WithEvents LabelLevel3 As Label
    Friend WithEvents LabelLevel2 As Label
    Friend WithEvents LabelDateField1 As Label
    Friend WithEvents LabelLevel1 As Label
    Friend WithEvents PictureBox11 As PictureBox
    Friend WithEvents VerticalLevelTop1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label19 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents LabelPercentComplete As Label
    Friend WithEvents LabelGetTemplate As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents VerticalLevelTop6 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents VerticalLevelTop5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents VerticalLevelTop7 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents VerticalLevelTop4 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents VerticalLevelTop3 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents VerticalLevelTop2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents btnConnector2 As PictureBox
    Friend WithEvents PictureBox10 As PictureBox
    Friend WithEvents btnConnector3 As PictureBox
    Friend WithEvents PictureBox9 As PictureBox
    Friend WithEvents btnConnector1 As PictureBox
    Friend WithEvents PictureBox7 As PictureBox
    Friend WithEvents cbPercentCompleteField As ComboBox
End Class
