<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCustomConstructsChooseBar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCustomConstructsChooseBar))
        Me.BTNBar1 = New System.Windows.Forms.Button()
        Me.noconnector = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RBChooseConnector = New System.Windows.Forms.RadioButton()
        Me.RBNoConnector = New System.Windows.Forms.RadioButton()
        Me.UPDOWNToolbox1 = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        CType(Me.noconnector, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BTNBar1
        '
        Me.BTNBar1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTNBar1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTNBar1.FlatAppearance.BorderSize = 0
        Me.BTNBar1.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNBar1.Location = New System.Drawing.Point(204, 136)
        Me.BTNBar1.Name = "BTNBar1"
        Me.BTNBar1.Size = New System.Drawing.Size(96, 17)
        Me.BTNBar1.TabIndex = 2
        Me.BTNBar1.UseVisualStyleBackColor = True
        '
        'noconnector
        '
        Me.noconnector.BackgroundImage = Global.CyvoVex.My.Resources.Resources.nobar
        Me.noconnector.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.noconnector.InitialImage = CType(resources.GetObject("noconnector.InitialImage"), System.Drawing.Image)
        Me.noconnector.Location = New System.Drawing.Point(125, 169)
        Me.noconnector.Name = "noconnector"
        Me.noconnector.Size = New System.Drawing.Size(117, 21)
        Me.noconnector.TabIndex = 260
        Me.noconnector.TabStop = False
        Me.noconnector.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(204, 96)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(96, 17)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 257
        Me.PictureBox1.TabStop = False
        '
        'RBChooseConnector
        '
        Me.RBChooseConnector.AutoSize = True
        Me.RBChooseConnector.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RBChooseConnector.Location = New System.Drawing.Point(68, 97)
        Me.RBChooseConnector.Name = "RBChooseConnector"
        Me.RBChooseConnector.Size = New System.Drawing.Size(122, 19)
        Me.RBChooseConnector.TabIndex = 0
        Me.RBChooseConnector.TabStop = True
        Me.RBChooseConnector.Text = "Choose connector"
        Me.RBChooseConnector.UseVisualStyleBackColor = True
        '
        'RBNoConnector
        '
        Me.RBNoConnector.AutoSize = True
        Me.RBNoConnector.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RBNoConnector.Location = New System.Drawing.Point(68, 61)
        Me.RBNoConnector.Name = "RBNoConnector"
        Me.RBNoConnector.Size = New System.Drawing.Size(98, 19)
        Me.RBNoConnector.TabIndex = 255
        Me.RBNoConnector.TabStop = True
        Me.RBNoConnector.Text = "No connector"
        Me.RBNoConnector.UseVisualStyleBackColor = True
        '
        'UPDOWNToolbox1
        '
        Me.UPDOWNToolbox1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox1.Location = New System.Drawing.Point(144, 130)
        Me.UPDOWNToolbox1.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox1.Name = "UPDOWNToolbox1"
        Me.UPDOWNToolbox1.Size = New System.Drawing.Size(47, 23)
        Me.UPDOWNToolbox1.TabIndex = 1
        Me.UPDOWNToolbox1.TabStop = False
        Me.UPDOWNToolbox1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Calibri", 15.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label6.Location = New System.Drawing.Point(106, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(115, 24)
        Me.Label6.TabIndex = 278
        Me.Label6.Text = "Choose a bar"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(204, 213)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZFINISHBUTTON.TabIndex = 287
        Me.WIZFINISHBUTTON.Text = "OK"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(52, 213)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZCANCELBUTTON.TabIndex = 286
        Me.WIZCANCELBUTTON.Text = "CANCEL"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'FormCustomConstructsChooseBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(351, 254)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.BTNBar1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.RBChooseConnector)
        Me.Controls.Add(Me.noconnector)
        Me.Controls.Add(Me.RBNoConnector)
        Me.Controls.Add(Me.UPDOWNToolbox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormCustomConstructsChooseBar"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.noconnector, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As Windows.Forms.PictureBox
    Friend WithEvents RBChooseConnector As Windows.Forms.RadioButton
    Friend WithEvents RBNoConnector As Windows.Forms.RadioButton
    Friend WithEvents UPDOWNToolbox1 As Windows.Forms.NumericUpDown
    Friend WithEvents noconnector As Windows.Forms.PictureBox
    Friend WithEvents BTNBar1 As Windows.Forms.Button
    Public WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents WIZFINISHBUTTON As Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As Windows.Forms.Button
End Class
