<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardColorTheme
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

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardColorTheme))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CHKLeaveOutGridlines = New System.Windows.Forms.CheckBox()
        Me.CHKHighlights = New System.Windows.Forms.CheckBox()
        Me.CHKToolBoxColors = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CBColorThemeShading = New System.Windows.Forms.ComboBox()
        Me.CBcolortheme = New System.Windows.Forms.ComboBox()
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.picture2 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CHKLeaveOutGridlines)
        Me.GroupBox2.Controls.Add(Me.CHKHighlights)
        Me.GroupBox2.Controls.Add(Me.CHKToolBoxColors)
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.GroupBox2.Location = New System.Drawing.Point(556, 791)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Size = New System.Drawing.Size(512, 160)
        Me.GroupBox2.TabIndex = 268
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Options"
        '
        'CHKLeaveOutGridlines
        '
        Me.CHKLeaveOutGridlines.AutoSize = True
        Me.CHKLeaveOutGridlines.BackColor = System.Drawing.Color.Transparent
        Me.CHKLeaveOutGridlines.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKLeaveOutGridlines.Location = New System.Drawing.Point(15, 35)
        Me.CHKLeaveOutGridlines.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CHKLeaveOutGridlines.Name = "CHKLeaveOutGridlines"
        Me.CHKLeaveOutGridlines.Size = New System.Drawing.Size(211, 32)
        Me.CHKLeaveOutGridlines.TabIndex = 3
        Me.CHKLeaveOutGridlines.Text = "Leave out gridlines"
        Me.CHKLeaveOutGridlines.UseVisualStyleBackColor = False
        '
        'CHKHighlights
        '
        Me.CHKHighlights.BackColor = System.Drawing.Color.Transparent
        Me.CHKHighlights.Checked = True
        Me.CHKHighlights.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKHighlights.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKHighlights.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKHighlights.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKHighlights.Location = New System.Drawing.Point(234, 35)
        Me.CHKHighlights.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CHKHighlights.Name = "CHKHighlights"
        Me.CHKHighlights.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKHighlights.Size = New System.Drawing.Size(268, 34)
        Me.CHKHighlights.TabIndex = 4
        Me.CHKHighlights.Tag = "showlegend"
        Me.CHKHighlights.Text = "Highlights && shadows"
        Me.CHKHighlights.UseVisualStyleBackColor = False
        '
        'CHKToolBoxColors
        '
        Me.CHKToolBoxColors.AutoSize = True
        Me.CHKToolBoxColors.BackColor = System.Drawing.Color.Transparent
        Me.CHKToolBoxColors.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKToolBoxColors.Location = New System.Drawing.Point(15, 94)
        Me.CHKToolBoxColors.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CHKToolBoxColors.Name = "CHKToolBoxColors"
        Me.CHKToolBoxColors.Size = New System.Drawing.Size(243, 32)
        Me.CHKToolBoxColors.TabIndex = 5
        Me.CHKToolBoxColors.Text = "Include toolbox colors"
        Me.CHKToolBoxColors.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CBColorThemeShading)
        Me.GroupBox1.Controls.Add(Me.CBcolortheme)
        Me.GroupBox1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.GroupBox1.Location = New System.Drawing.Point(22, 791)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(518, 160)
        Me.GroupBox1.TabIndex = 267
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pick a theme"
        '
        'CBColorThemeShading
        '
        Me.CBColorThemeShading.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBColorThemeShading.FormattingEnabled = True
        Me.CBColorThemeShading.Items.AddRange(New Object() {"Use Outline Shading", "Use Schedule Shading", "No Task Row Shading"})
        Me.CBColorThemeShading.Location = New System.Drawing.Point(38, 97)
        Me.CBColorThemeShading.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBColorThemeShading.Name = "CBColorThemeShading"
        Me.CBColorThemeShading.Size = New System.Drawing.Size(414, 28)
        Me.CBColorThemeShading.TabIndex = 2
        '
        'CBcolortheme
        '
        Me.CBcolortheme.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBcolortheme.FormattingEnabled = True
        Me.CBcolortheme.Location = New System.Drawing.Point(38, 38)
        Me.CBcolortheme.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcolortheme.Name = "CBcolortheme"
        Me.CBcolortheme.Size = New System.Drawing.Size(414, 28)
        Me.CBcolortheme.TabIndex = 1
        Me.CBcolortheme.Text = "none"
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZFINISHBUTTON.ForeColor = System.Drawing.Color.Black
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(933, 1031)
        Me.WIZFINISHBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZFINISHBUTTON.TabIndex = 8
        Me.WIZFINISHBUTTON.Text = "finish"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZCANCELBUTTON.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(478, 1031)
        Me.WIZCANCELBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZCANCELBUTTON.TabIndex = 7
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZBACKBUTTON
        '
        Me.WIZBACKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZBACKBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZBACKBUTTON.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(24, 1031)
        Me.WIZBACKBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZBACKBUTTON.TabIndex = 6
        Me.WIZBACKBUTTON.Text = "<< back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(248, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(616, 36)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Project to Milestones Wizard - Apply a color theme"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picture2
        '
        Me.picture2.BackColor = System.Drawing.Color.White
        Me.picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picture2.Location = New System.Drawing.Point(24, 51)
        Me.picture2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.picture2.Name = "picture2"
        Me.picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picture2.Size = New System.Drawing.Size(1044, 709)
        Me.picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picture2.TabIndex = 262
        Me.picture2.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(393, 974)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(323, 20)
        Me.Label2.TabIndex = 269
        Me.Label2.Text = "Tip: Pick options first.  Then choose a theme."
        '
        'FormWizardColorTheme
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1092, 1086)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picture2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormWizardColorTheme"
        Me.Text = "  "
        Me.TopMost = True
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.picture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CHKLeaveOutGridlines As System.Windows.Forms.CheckBox
    Public WithEvents CHKHighlights As System.Windows.Forms.CheckBox
    Friend WithEvents CHKToolBoxColors As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CBColorThemeShading As System.Windows.Forms.ComboBox
    Friend WithEvents CBcolortheme As System.Windows.Forms.ComboBox
    Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZBACKBUTTON As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents picture2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
