<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormWizardDatagraphs
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardDatagraphs))
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button
        Me.WIZNEXTBUTTON = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.CHKgraphcum3 = New System.Windows.Forms.CheckBox
        Me.Picture3 = New System.Windows.Forms.PictureBox
        Me.CHKgraphcum2 = New System.Windows.Forms.CheckBox
        Me.CHKgraphcum1 = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RBGraph1bar = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.RBgraph1line = New System.Windows.Forms.RadioButton
        Me.CBvaluesetalignment = New System.Windows.Forms.ComboBox
        Me.RBGraph1WideBar = New System.Windows.Forms.RadioButton
        Me.CHKShowGraph1 = New System.Windows.Forms.CheckBox
        Me.CHKDg1overlay = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.CBcosttype1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBcosttype3 = New System.Windows.Forms.ComboBox
        Me.CBcosttype2 = New System.Windows.Forms.ComboBox
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(632, 1031)
        Me.WIZFINISHBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZFINISHBUTTON.TabIndex = 16
        Me.WIZFINISHBUTTON.Text = "finish"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(328, 1031)
        Me.WIZCANCELBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZCANCELBUTTON.TabIndex = 15
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZBACKBUTTON
        '
        Me.WIZBACKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZBACKBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(26, 1031)
        Me.WIZBACKBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZBACKBUTTON.TabIndex = 14
        Me.WIZBACKBUTTON.Text = "<< back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'WIZNEXTBUTTON
        '
        Me.WIZNEXTBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZNEXTBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZNEXTBUTTON.Location = New System.Drawing.Point(915, 1031)
        Me.WIZNEXTBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZNEXTBUTTON.Name = "WIZNEXTBUTTON"
        Me.WIZNEXTBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZNEXTBUTTON.TabIndex = 17
        Me.WIZNEXTBUTTON.Text = "next >>"
        Me.WIZNEXTBUTTON.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label5.Location = New System.Drawing.Point(294, 14)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(521, 36)
        Me.Label5.TabIndex = 267
        Me.Label5.Text = "Project to Milestones Wizard - Add a graph"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CHKgraphcum3
        '
        Me.CHKgraphcum3.BackColor = System.Drawing.Color.Transparent
        Me.CHKgraphcum3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKgraphcum3.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKgraphcum3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKgraphcum3.Location = New System.Drawing.Point(890, 923)
        Me.CHKgraphcum3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CHKgraphcum3.Name = "CHKgraphcum3"
        Me.CHKgraphcum3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKgraphcum3.Size = New System.Drawing.Size(165, 29)
        Me.CHKgraphcum3.TabIndex = 13
        Me.CHKgraphcum3.Text = "Cumulative"
        Me.CHKgraphcum3.UseVisualStyleBackColor = False
        '
        'Picture3
        '
        Me.Picture3.BackColor = System.Drawing.Color.White
        Me.Picture3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture3.ErrorImage = Nothing
        Me.Picture3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture3.Location = New System.Drawing.Point(26, 57)
        Me.Picture3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Picture3.Name = "Picture3"
        Me.Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture3.Size = New System.Drawing.Size(1044, 709)
        Me.Picture3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture3.TabIndex = 263
        Me.Picture3.TabStop = False
        '
        'CHKgraphcum2
        '
        Me.CHKgraphcum2.BackColor = System.Drawing.Color.Transparent
        Me.CHKgraphcum2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKgraphcum2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKgraphcum2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKgraphcum2.Location = New System.Drawing.Point(890, 880)
        Me.CHKgraphcum2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CHKgraphcum2.Name = "CHKgraphcum2"
        Me.CHKgraphcum2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKgraphcum2.Size = New System.Drawing.Size(165, 29)
        Me.CHKgraphcum2.TabIndex = 12
        Me.CHKgraphcum2.Text = "Cumulative"
        Me.CHKgraphcum2.UseVisualStyleBackColor = False
        '
        'CHKgraphcum1
        '
        Me.CHKgraphcum1.BackColor = System.Drawing.Color.Transparent
        Me.CHKgraphcum1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKgraphcum1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKgraphcum1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKgraphcum1.Location = New System.Drawing.Point(890, 837)
        Me.CHKgraphcum1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CHKgraphcum1.Name = "CHKgraphcum1"
        Me.CHKgraphcum1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKgraphcum1.Size = New System.Drawing.Size(165, 29)
        Me.CHKgraphcum1.TabIndex = 11
        Me.CHKgraphcum1.Text = "Cumulative"
        Me.CHKgraphcum1.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBGraph1bar)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.RBgraph1line)
        Me.GroupBox1.Controls.Add(Me.CBvaluesetalignment)
        Me.GroupBox1.Controls.Add(Me.RBGraph1WideBar)
        Me.GroupBox1.Controls.Add(Me.CHKShowGraph1)
        Me.GroupBox1.Controls.Add(Me.CHKDg1overlay)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 778)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(490, 222)
        Me.GroupBox1.TabIndex = 273
        Me.GroupBox1.TabStop = False
        '
        'RBGraph1bar
        '
        Me.RBGraph1bar.BackColor = System.Drawing.Color.Transparent
        Me.RBGraph1bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.RBGraph1bar.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBGraph1bar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RBGraph1bar.Location = New System.Drawing.Point(15, 117)
        Me.RBGraph1bar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RBGraph1bar.Name = "RBGraph1bar"
        Me.RBGraph1bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RBGraph1bar.Size = New System.Drawing.Size(75, 35)
        Me.RBGraph1bar.TabIndex = 275
        Me.RBGraph1bar.Tag = "Graph2Type"
        Me.RBGraph1bar.Text = "Bar"
        Me.RBGraph1bar.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label4.Location = New System.Drawing.Point(15, 31)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 28)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Alignment:"
        '
        'RBgraph1line
        '
        Me.RBgraph1line.BackColor = System.Drawing.Color.Transparent
        Me.RBgraph1line.Cursor = System.Windows.Forms.Cursors.Default
        Me.RBgraph1line.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBgraph1line.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RBgraph1line.Location = New System.Drawing.Point(148, 117)
        Me.RBgraph1line.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RBgraph1line.Name = "RBgraph1line"
        Me.RBgraph1line.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RBgraph1line.Size = New System.Drawing.Size(86, 35)
        Me.RBgraph1line.TabIndex = 276
        Me.RBgraph1line.Text = "Line"
        Me.RBgraph1line.UseVisualStyleBackColor = False
        '
        'CBvaluesetalignment
        '
        Me.CBvaluesetalignment.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBvaluesetalignment.ForeColor = System.Drawing.Color.Black
        Me.CBvaluesetalignment.FormattingEnabled = True
        Me.CBvaluesetalignment.Items.AddRange(New Object() {"Daily", "Weekly", "Monthly", "Quarterly"})
        Me.CBvaluesetalignment.Location = New System.Drawing.Point(140, 31)
        Me.CBvaluesetalignment.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBvaluesetalignment.Name = "CBvaluesetalignment"
        Me.CBvaluesetalignment.Size = New System.Drawing.Size(204, 28)
        Me.CBvaluesetalignment.TabIndex = 1
        '
        'RBGraph1WideBar
        '
        Me.RBGraph1WideBar.BackColor = System.Drawing.Color.Transparent
        Me.RBGraph1WideBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.RBGraph1WideBar.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBGraph1WideBar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RBGraph1WideBar.Location = New System.Drawing.Point(292, 117)
        Me.RBGraph1WideBar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RBGraph1WideBar.Name = "RBGraph1WideBar"
        Me.RBGraph1WideBar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RBGraph1WideBar.Size = New System.Drawing.Size(136, 35)
        Me.RBGraph1WideBar.TabIndex = 278
        Me.RBGraph1WideBar.Text = "Wide Bar"
        Me.RBGraph1WideBar.UseVisualStyleBackColor = False
        '
        'CHKShowGraph1
        '
        Me.CHKShowGraph1.BackColor = System.Drawing.Color.Transparent
        Me.CHKShowGraph1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKShowGraph1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CHKShowGraph1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKShowGraph1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKShowGraph1.Location = New System.Drawing.Point(20, 72)
        Me.CHKShowGraph1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CHKShowGraph1.Name = "CHKShowGraph1"
        Me.CHKShowGraph1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKShowGraph1.Size = New System.Drawing.Size(272, 35)
        Me.CHKShowGraph1.TabIndex = 2
        Me.CHKShowGraph1.Text = "Show graph 1"
        Me.CHKShowGraph1.UseVisualStyleBackColor = False
        '
        'CHKDg1overlay
        '
        Me.CHKDg1overlay.BackColor = System.Drawing.Color.Transparent
        Me.CHKDg1overlay.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKDg1overlay.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKDg1overlay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKDg1overlay.Location = New System.Drawing.Point(20, 162)
        Me.CHKDg1overlay.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CHKDg1overlay.Name = "CHKDg1overlay"
        Me.CHKDg1overlay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKDg1overlay.Size = New System.Drawing.Size(243, 51)
        Me.CHKDg1overlay.TabIndex = 7
        Me.CHKDg1overlay.Text = "Overlay  on schedule"
        Me.CHKDg1overlay.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.CBcosttype1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.CBcosttype3)
        Me.GroupBox2.Controls.Add(Me.CBcosttype2)
        Me.GroupBox2.Location = New System.Drawing.Point(550, 774)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Size = New System.Drawing.Size(519, 225)
        Me.GroupBox2.TabIndex = 274
        Me.GroupBox2.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.TextBox1.Location = New System.Drawing.Point(42, 25)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(336, 28)
        Me.TextBox1.TabIndex = 43
        Me.TextBox1.Text = "3 fields to graph:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 152)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(22, 25)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "3: "
        '
        'CBcosttype1
        '
        Me.CBcosttype1.BackColor = System.Drawing.Color.White
        Me.CBcosttype1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcosttype1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBcosttype1.ForeColor = System.Drawing.Color.Black
        Me.CBcosttype1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.CBcosttype1.Location = New System.Drawing.Point(42, 63)
        Me.CBcosttype1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcosttype1.Name = "CBcosttype1"
        Me.CBcosttype1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcosttype1.Size = New System.Drawing.Size(286, 28)
        Me.CBcosttype1.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 109)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(22, 25)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "2: "
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 66)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(22, 25)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "1: "
        '
        'CBcosttype3
        '
        Me.CBcosttype3.BackColor = System.Drawing.SystemColors.Window
        Me.CBcosttype3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcosttype3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBcosttype3.ForeColor = System.Drawing.Color.Black
        Me.CBcosttype3.Location = New System.Drawing.Point(39, 149)
        Me.CBcosttype3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcosttype3.Name = "CBcosttype3"
        Me.CBcosttype3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcosttype3.Size = New System.Drawing.Size(286, 28)
        Me.CBcosttype3.TabIndex = 10
        '
        'CBcosttype2
        '
        Me.CBcosttype2.BackColor = System.Drawing.SystemColors.Window
        Me.CBcosttype2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcosttype2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBcosttype2.ForeColor = System.Drawing.Color.Black
        Me.CBcosttype2.Location = New System.Drawing.Point(40, 106)
        Me.CBcosttype2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcosttype2.Name = "CBcosttype2"
        Me.CBcosttype2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcosttype2.Size = New System.Drawing.Size(286, 28)
        Me.CBcosttype2.TabIndex = 9
        '
        'FormWizardDatagraphs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1092, 1086)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.WIZNEXTBUTTON)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CHKgraphcum3)
        Me.Controls.Add(Me.Picture3)
        Me.Controls.Add(Me.CHKgraphcum2)
        Me.Controls.Add(Me.CHKgraphcum1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormWizardDatagraphs"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZBACKBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZNEXTBUTTON As System.Windows.Forms.Button
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents CHKgraphcum3 As System.Windows.Forms.CheckBox
    Public WithEvents Picture3 As System.Windows.Forms.PictureBox
    Public WithEvents CHKgraphcum2 As System.Windows.Forms.CheckBox
    Public WithEvents CHKgraphcum1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CBvaluesetalignment As System.Windows.Forms.ComboBox
    Public WithEvents CHKShowGraph1 As System.Windows.Forms.CheckBox
    Public WithEvents CHKDg1overlay As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents CBcosttype1 As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents CBcosttype3 As System.Windows.Forms.ComboBox
    Public WithEvents CBcosttype2 As System.Windows.Forms.ComboBox
    Public WithEvents RBGraph1bar As System.Windows.Forms.RadioButton
    Public WithEvents RBgraph1line As System.Windows.Forms.RadioButton
    Public WithEvents RBGraph1WideBar As System.Windows.Forms.RadioButton
End Class
