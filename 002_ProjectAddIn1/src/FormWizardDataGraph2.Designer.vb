<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardDataGraph2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardDataGraph2))
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.WIZNEXTBUTTON = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Picture3 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CHKgraphcum4 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CHKgraphcum5 = New System.Windows.Forms.CheckBox()
        Me.CHKgraphcum6 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RBGraph2WideBar = New System.Windows.Forms.RadioButton()
        Me.RBgraph2line = New System.Windows.Forms.RadioButton()
        Me.RBGraph2Type = New System.Windows.Forms.RadioButton()
        Me.CHKShowGraph2 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CBcosttype4 = New System.Windows.Forms.ComboBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CBcosttype5 = New System.Windows.Forms.ComboBox()
        Me.CBcosttype6 = New System.Windows.Forms.ComboBox()
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(636, 1031)
        Me.WIZFINISHBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZFINISHBUTTON.TabIndex = 14
        Me.WIZFINISHBUTTON.Text = "finish"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.Button2.Location = New System.Drawing.Point(333, 1031)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(135, 45)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(333, 1032)
        Me.WIZCANCELBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZCANCELBUTTON.TabIndex = 278
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.Button1.Location = New System.Drawing.Point(30, 1031)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(135, 45)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "<< back"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'WIZBACKBUTTON
        '
        Me.WIZBACKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZBACKBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WIZBACKBUTTON.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(30, 1032)
        Me.WIZBACKBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZBACKBUTTON.TabIndex = 276
        Me.WIZBACKBUTTON.Text = "<< back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'WIZNEXTBUTTON
        '
        Me.WIZNEXTBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZNEXTBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZNEXTBUTTON.Location = New System.Drawing.Point(920, 1031)
        Me.WIZNEXTBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZNEXTBUTTON.Name = "WIZNEXTBUTTON"
        Me.WIZNEXTBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZNEXTBUTTON.TabIndex = 15
        Me.WIZNEXTBUTTON.Text = "next >>"
        Me.WIZNEXTBUTTON.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(254, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(610, 36)
        Me.Label1.TabIndex = 272
        Me.Label1.Text = "Project to Milestones Wizard - Add a second graph"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Picture3
        '
        Me.Picture3.BackColor = System.Drawing.Color.White
        Me.Picture3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture3.ErrorImage = Nothing
        Me.Picture3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture3.Location = New System.Drawing.Point(30, 51)
        Me.Picture3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Picture3.Name = "Picture3"
        Me.Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture3.Size = New System.Drawing.Size(1044, 709)
        Me.Picture3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture3.TabIndex = 269
        Me.Picture3.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(789, 348)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(22, 25)
        Me.Label4.TabIndex = 270
        Me.Label4.Text = "1: "
        '
        'CHKgraphcum4
        '
        Me.CHKgraphcum4.BackColor = System.Drawing.Color.Transparent
        Me.CHKgraphcum4.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKgraphcum4.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKgraphcum4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKgraphcum4.Location = New System.Drawing.Point(894, 842)
        Me.CHKgraphcum4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CHKgraphcum4.Name = "CHKgraphcum4"
        Me.CHKgraphcum4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKgraphcum4.Size = New System.Drawing.Size(153, 29)
        Me.CHKgraphcum4.TabIndex = 9
        Me.CHKgraphcum4.Text = "Cumulative"
        Me.CHKgraphcum4.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(789, 466)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(22, 25)
        Me.Label3.TabIndex = 271
        Me.Label3.Text = "3: "
        '
        'CHKgraphcum5
        '
        Me.CHKgraphcum5.BackColor = System.Drawing.Color.Transparent
        Me.CHKgraphcum5.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKgraphcum5.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKgraphcum5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKgraphcum5.Location = New System.Drawing.Point(894, 885)
        Me.CHKgraphcum5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CHKgraphcum5.Name = "CHKgraphcum5"
        Me.CHKgraphcum5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKgraphcum5.Size = New System.Drawing.Size(153, 29)
        Me.CHKgraphcum5.TabIndex = 10
        Me.CHKgraphcum5.Text = "Cumulative"
        Me.CHKgraphcum5.UseVisualStyleBackColor = False
        '
        'CHKgraphcum6
        '
        Me.CHKgraphcum6.BackColor = System.Drawing.Color.Transparent
        Me.CHKgraphcum6.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKgraphcum6.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKgraphcum6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKgraphcum6.Location = New System.Drawing.Point(894, 928)
        Me.CHKgraphcum6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CHKgraphcum6.Name = "CHKgraphcum6"
        Me.CHKgraphcum6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKgraphcum6.Size = New System.Drawing.Size(153, 29)
        Me.CHKgraphcum6.TabIndex = 11
        Me.CHKgraphcum6.Text = "Cumulative"
        Me.CHKgraphcum6.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBGraph2WideBar)
        Me.GroupBox1.Controls.Add(Me.RBgraph2line)
        Me.GroupBox1.Controls.Add(Me.RBGraph2Type)
        Me.GroupBox1.Controls.Add(Me.CHKShowGraph2)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 785)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(502, 195)
        Me.GroupBox1.TabIndex = 280
        Me.GroupBox1.TabStop = False
        '
        'RBGraph2WideBar
        '
        Me.RBGraph2WideBar.BackColor = System.Drawing.Color.Transparent
        Me.RBGraph2WideBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.RBGraph2WideBar.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBGraph2WideBar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RBGraph2WideBar.Location = New System.Drawing.Point(346, 46)
        Me.RBGraph2WideBar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RBGraph2WideBar.Name = "RBGraph2WideBar"
        Me.RBGraph2WideBar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RBGraph2WideBar.Size = New System.Drawing.Size(123, 63)
        Me.RBGraph2WideBar.TabIndex = 6
        Me.RBGraph2WideBar.Text = "Wide Bar"
        Me.RBGraph2WideBar.UseVisualStyleBackColor = False
        '
        'RBgraph2line
        '
        Me.RBgraph2line.BackColor = System.Drawing.Color.Transparent
        Me.RBgraph2line.Cursor = System.Windows.Forms.Cursors.Default
        Me.RBgraph2line.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBgraph2line.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RBgraph2line.Location = New System.Drawing.Point(171, 60)
        Me.RBgraph2line.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RBgraph2line.Name = "RBgraph2line"
        Me.RBgraph2line.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RBgraph2line.Size = New System.Drawing.Size(102, 35)
        Me.RBgraph2line.TabIndex = 3
        Me.RBgraph2line.Text = "Line"
        Me.RBgraph2line.UseVisualStyleBackColor = False
        '
        'RBGraph2Type
        '
        Me.RBGraph2Type.BackColor = System.Drawing.Color.Transparent
        Me.RBGraph2Type.Cursor = System.Windows.Forms.Cursors.Default
        Me.RBGraph2Type.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBGraph2Type.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RBGraph2Type.Location = New System.Drawing.Point(28, 60)
        Me.RBGraph2Type.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RBGraph2Type.Name = "RBGraph2Type"
        Me.RBGraph2Type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RBGraph2Type.Size = New System.Drawing.Size(69, 35)
        Me.RBGraph2Type.TabIndex = 2
        Me.RBGraph2Type.Tag = "Graph2Type"
        Me.RBGraph2Type.Text = "Bar"
        Me.RBGraph2Type.UseVisualStyleBackColor = False
        '
        'CHKShowGraph2
        '
        Me.CHKShowGraph2.BackColor = System.Drawing.Color.Transparent
        Me.CHKShowGraph2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKShowGraph2.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.CHKShowGraph2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKShowGraph2.Location = New System.Drawing.Point(10, 12)
        Me.CHKShowGraph2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CHKShowGraph2.Name = "CHKShowGraph2"
        Me.CHKShowGraph2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKShowGraph2.Size = New System.Drawing.Size(234, 34)
        Me.CHKShowGraph2.TabIndex = 1
        Me.CHKShowGraph2.Text = "Show graph 2"
        Me.CHKShowGraph2.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.CBcosttype4)
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Controls.Add(Me.CBcosttype5)
        Me.GroupBox2.Controls.Add(Me.CBcosttype6)
        Me.GroupBox2.Location = New System.Drawing.Point(558, 783)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Size = New System.Drawing.Size(516, 197)
        Me.GroupBox2.TabIndex = 281
        Me.GroupBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 145)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(22, 25)
        Me.Label2.TabIndex = 261
        Me.Label2.Text = "3: "
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 102)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(22, 25)
        Me.Label5.TabIndex = 262
        Me.Label5.Text = "2: "
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 58)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(22, 25)
        Me.Label6.TabIndex = 263
        Me.Label6.Text = "1: "
        '
        'CBcosttype4
        '
        Me.CBcosttype4.BackColor = System.Drawing.SystemColors.Window
        Me.CBcosttype4.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcosttype4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBcosttype4.ForeColor = System.Drawing.Color.Black
        Me.CBcosttype4.Location = New System.Drawing.Point(48, 57)
        Me.CBcosttype4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcosttype4.Name = "CBcosttype4"
        Me.CBcosttype4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcosttype4.Size = New System.Drawing.Size(277, 28)
        Me.CBcosttype4.TabIndex = 6
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.TextBox1.Location = New System.Drawing.Point(48, 18)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(336, 28)
        Me.TextBox1.TabIndex = 48
        Me.TextBox1.Text = "3 fields to graph:"
        '
        'CBcosttype5
        '
        Me.CBcosttype5.BackColor = System.Drawing.SystemColors.Window
        Me.CBcosttype5.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcosttype5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBcosttype5.ForeColor = System.Drawing.Color.Black
        Me.CBcosttype5.Location = New System.Drawing.Point(48, 98)
        Me.CBcosttype5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcosttype5.Name = "CBcosttype5"
        Me.CBcosttype5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcosttype5.Size = New System.Drawing.Size(277, 28)
        Me.CBcosttype5.TabIndex = 7
        '
        'CBcosttype6
        '
        Me.CBcosttype6.BackColor = System.Drawing.SystemColors.Window
        Me.CBcosttype6.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBcosttype6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBcosttype6.ForeColor = System.Drawing.Color.Black
        Me.CBcosttype6.Location = New System.Drawing.Point(48, 145)
        Me.CBcosttype6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcosttype6.Name = "CBcosttype6"
        Me.CBcosttype6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBcosttype6.Size = New System.Drawing.Size(277, 28)
        Me.CBcosttype6.TabIndex = 8
        '
        'FormWizardDataGraph2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1092, 1086)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.WIZNEXTBUTTON)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Picture3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CHKgraphcum4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CHKgraphcum5)
        Me.Controls.Add(Me.CHKgraphcum6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormWizardDataGraph2"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents WIZBACKBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZNEXTBUTTON As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Picture3 As System.Windows.Forms.PictureBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents CHKgraphcum4 As System.Windows.Forms.CheckBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents CHKgraphcum5 As System.Windows.Forms.CheckBox
    Public WithEvents CHKgraphcum6 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents CBcosttype4 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents CBcosttype5 As System.Windows.Forms.ComboBox
    Public WithEvents CBcosttype6 As System.Windows.Forms.ComboBox
    Public WithEvents RBGraph2WideBar As System.Windows.Forms.RadioButton
    Public WithEvents RBgraph2line As System.Windows.Forms.RadioButton
    Public WithEvents RBGraph2Type As System.Windows.Forms.RadioButton
    Public WithEvents CHKShowGraph2 As System.Windows.Forms.CheckBox
End Class
