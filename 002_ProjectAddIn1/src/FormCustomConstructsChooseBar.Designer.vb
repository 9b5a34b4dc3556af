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
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BTNBar1 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RBChooseConnector = New System.Windows.Forms.RadioButton()
        Me.noconnector = New System.Windows.Forms.PictureBox()
        Me.RBNoConnector = New System.Windows.Forms.RadioButton()
        Me.UPDOWNToolbox1 = New System.Windows.Forms.NumericUpDown()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.noconnector, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(308, 325)
        Me.WIZFINISHBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZFINISHBUTTON.TabIndex = 296
        Me.WIZFINISHBUTTON.Text = "OK"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(80, 325)
        Me.WIZCANCELBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZCANCELBUTTON.TabIndex = 295
        Me.WIZCANCELBUTTON.Text = "Cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Calibri", 15.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label6.Location = New System.Drawing.Point(160, 29)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(173, 37)
        Me.Label6.TabIndex = 294
        Me.Label6.Text = "Choose a bar"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BTNBar1
        '
        Me.BTNBar1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTNBar1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTNBar1.FlatAppearance.BorderSize = 0
        Me.BTNBar1.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNBar1.Location = New System.Drawing.Point(308, 206)
        Me.BTNBar1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNBar1.Name = "BTNBar1"
        Me.BTNBar1.Size = New System.Drawing.Size(144, 26)
        Me.BTNBar1.TabIndex = 290
        Me.BTNBar1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(308, 145)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(144, 26)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 292
        Me.PictureBox1.TabStop = False
        '
        'RBChooseConnector
        '
        Me.RBChooseConnector.AutoSize = True
        Me.RBChooseConnector.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RBChooseConnector.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RBChooseConnector.Location = New System.Drawing.Point(104, 146)
        Me.RBChooseConnector.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RBChooseConnector.Name = "RBChooseConnector"
        Me.RBChooseConnector.Size = New System.Drawing.Size(179, 29)
        Me.RBChooseConnector.TabIndex = 288
        Me.RBChooseConnector.TabStop = True
        Me.RBChooseConnector.Text = "Choose connector"
        Me.RBChooseConnector.UseVisualStyleBackColor = True
        '
        'noconnector
        '
        Me.noconnector.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.noconnector.InitialImage = CType(resources.GetObject("noconnector.InitialImage"), System.Drawing.Image)
        Me.noconnector.Location = New System.Drawing.Point(189, 257)
        Me.noconnector.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.noconnector.Name = "noconnector"
        Me.noconnector.Size = New System.Drawing.Size(176, 32)
        Me.noconnector.TabIndex = 293
        Me.noconnector.TabStop = False
        Me.noconnector.Visible = False
        '
        'RBNoConnector
        '
        Me.RBNoConnector.AutoSize = True
        Me.RBNoConnector.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RBNoConnector.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RBNoConnector.Location = New System.Drawing.Point(104, 91)
        Me.RBNoConnector.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RBNoConnector.Name = "RBNoConnector"
        Me.RBNoConnector.Size = New System.Drawing.Size(143, 29)
        Me.RBNoConnector.TabIndex = 291
        Me.RBNoConnector.TabStop = True
        Me.RBNoConnector.Text = "No connector"
        Me.RBNoConnector.UseVisualStyleBackColor = True
        '
        'UPDOWNToolbox1
        '
        Me.UPDOWNToolbox1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox1.Location = New System.Drawing.Point(218, 197)
        Me.UPDOWNToolbox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox1.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox1.Name = "UPDOWNToolbox1"
        Me.UPDOWNToolbox1.Size = New System.Drawing.Size(70, 31)
        Me.UPDOWNToolbox1.TabIndex = 289
        Me.UPDOWNToolbox1.TabStop = False
        Me.UPDOWNToolbox1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FormCustomConstructsChooseBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(532, 397)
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
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormCustomConstructsChooseBar"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.noconnector, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BTNBar1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RBChooseConnector As System.Windows.Forms.RadioButton
    Friend WithEvents noconnector As System.Windows.Forms.PictureBox
    Friend WithEvents RBNoConnector As System.Windows.Forms.RadioButton
    Friend WithEvents UPDOWNToolbox1 As System.Windows.Forms.NumericUpDown
End Class
