<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardChartTypes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardChartTypes))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TXTChartDescription = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CBMinorType = New System.Windows.Forms.ComboBox()
        Me.CBMajorType = New System.Windows.Forms.ComboBox()
        Me.CBEV = New System.Windows.Forms.ComboBox()
        Me.BTNOptions = New System.Windows.Forms.Button()
        Me.CBExtraList = New System.Windows.Forms.ComboBox()
        Me.LabelText = New System.Windows.Forms.Label()
        Me.LabelEVText = New System.Windows.Forms.Label()
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZNEXTBUTTON = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TXTChartDescription)
        Me.GroupBox2.Location = New System.Drawing.Point(294, 500)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(417, 162)
        Me.GroupBox2.TabIndex = 288
        Me.GroupBox2.TabStop = False
        '
        'TXTChartDescription
        '
        Me.TXTChartDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.TXTChartDescription.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXTChartDescription.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.TXTChartDescription.Location = New System.Drawing.Point(23, 9)
        Me.TXTChartDescription.Multiline = True
        Me.TXTChartDescription.Name = "TXTChartDescription"
        Me.TXTChartDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXTChartDescription.Size = New System.Drawing.Size(382, 145)
        Me.TXTChartDescription.TabIndex = 270
        Me.TXTChartDescription.Text = "This is a basic schedule."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CBMinorType)
        Me.GroupBox1.Controls.Add(Me.CBMajorType)
        Me.GroupBox1.Controls.Add(Me.CBEV)
        Me.GroupBox1.Controls.Add(Me.BTNOptions)
        Me.GroupBox1.Controls.Add(Me.CBExtraList)
        Me.GroupBox1.Controls.Add(Me.LabelText)
        Me.GroupBox1.Controls.Add(Me.LabelEVText)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 500)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(254, 164)
        Me.GroupBox1.TabIndex = 287
        Me.GroupBox1.TabStop = False
        '
        'CBMinorType
        '
        Me.CBMinorType.BackColor = System.Drawing.SystemColors.Window
        Me.CBMinorType.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBMinorType.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBMinorType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBMinorType.Location = New System.Drawing.Point(19, 42)
        Me.CBMinorType.Name = "CBMinorType"
        Me.CBMinorType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBMinorType.Size = New System.Drawing.Size(206, 23)
        Me.CBMinorType.TabIndex = 1
        Me.CBMinorType.Text = "Finish Dates"
        '
        'CBMajorType
        '
        Me.CBMajorType.BackColor = System.Drawing.SystemColors.Window
        Me.CBMajorType.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBMajorType.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBMajorType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBMajorType.Location = New System.Drawing.Point(19, 13)
        Me.CBMajorType.Name = "CBMajorType"
        Me.CBMajorType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBMajorType.Size = New System.Drawing.Size(206, 23)
        Me.CBMajorType.TabIndex = 0
        Me.CBMajorType.Text = "Milestone"
        '
        'CBEV
        '
        Me.CBEV.BackColor = System.Drawing.SystemColors.Window
        Me.CBEV.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBEV.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBEV.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBEV.Items.AddRange(New Object() {"Daily", "Weekly", "Monthly", "Quarterly"})
        Me.CBEV.Location = New System.Drawing.Point(95, 102)
        Me.CBEV.Name = "CBEV"
        Me.CBEV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBEV.Size = New System.Drawing.Size(130, 23)
        Me.CBEV.TabIndex = 3
        Me.CBEV.Text = "Weekly"
        Me.CBEV.Visible = False
        '
        'BTNOptions
        '
        Me.BTNOptions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNOptions.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.BTNOptions.Location = New System.Drawing.Point(155, 131)
        Me.BTNOptions.Name = "BTNOptions"
        Me.BTNOptions.Size = New System.Drawing.Size(70, 31)
        Me.BTNOptions.TabIndex = 4
        Me.BTNOptions.Text = "Options"
        Me.BTNOptions.UseVisualStyleBackColor = True
        '
        'CBExtraList
        '
        Me.CBExtraList.BackColor = System.Drawing.SystemColors.Window
        Me.CBExtraList.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBExtraList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBExtraList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBExtraList.Location = New System.Drawing.Point(75, 75)
        Me.CBExtraList.Name = "CBExtraList"
        Me.CBExtraList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBExtraList.Size = New System.Drawing.Size(149, 23)
        Me.CBExtraList.TabIndex = 2
        Me.CBExtraList.Visible = False
        '
        'LabelText
        '
        Me.LabelText.BackColor = System.Drawing.Color.Transparent
        Me.LabelText.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelText.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.LabelText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelText.Location = New System.Drawing.Point(19, 75)
        Me.LabelText.Name = "LabelText"
        Me.LabelText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelText.Size = New System.Drawing.Size(50, 21)
        Me.LabelText.TabIndex = 268
        Me.LabelText.Text = "Text:"
        Me.LabelText.Visible = False
        '
        'LabelEVText
        '
        Me.LabelEVText.BackColor = System.Drawing.Color.Transparent
        Me.LabelEVText.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelEVText.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.LabelEVText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelEVText.Location = New System.Drawing.Point(16, 101)
        Me.LabelEVText.Name = "LabelEVText"
        Me.LabelEVText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelEVText.Size = New System.Drawing.Size(73, 21)
        Me.LabelEVText.TabIndex = 273
        Me.LabelEVText.Text = "Alignment:"
        Me.LabelEVText.Visible = False
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(420, 670)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZFINISHBUTTON.TabIndex = 7
        Me.WIZFINISHBUTTON.Text = "finish"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(218, 670)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZCANCELBUTTON.TabIndex = 6
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZNEXTBUTTON
        '
        Me.WIZNEXTBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZNEXTBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZNEXTBUTTON.Location = New System.Drawing.Point(609, 670)
        Me.WIZNEXTBUTTON.Name = "WIZNEXTBUTTON"
        Me.WIZNEXTBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZNEXTBUTTON.TabIndex = 8
        Me.WIZNEXTBUTTON.Text = "next >>"
        Me.WIZNEXTBUTTON.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(158, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(412, 23)
        Me.Label1.TabIndex = 282
        Me.Label1.Text = "Project to Milestones Wizard - Try a built-in template"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.Transparent
        Me.Picture1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ErrorImage = Nothing
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.InitialImage = Nothing
        Me.Picture1.Location = New System.Drawing.Point(20, 33)
        Me.Picture1.Margin = New System.Windows.Forms.Padding(0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(696, 461)
        Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1.TabIndex = 281
        Me.Picture1.TabStop = False
        '
        'WIZBACKBUTTON
        '
        Me.WIZBACKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZBACKBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(16, 670)
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(90, 29)
        Me.WIZBACKBUTTON.TabIndex = 5
        Me.WIZBACKBUTTON.Text = "<< back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'FormWizardChartTypes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(728, 706)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZNEXTBUTTON)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Picture1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormWizardChartTypes"
        Me.Text = "  "
        Me.TopMost = True
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TXTChartDescription As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents CBMinorType As System.Windows.Forms.ComboBox
    Public WithEvents CBMajorType As System.Windows.Forms.ComboBox
    Public WithEvents CBEV As System.Windows.Forms.ComboBox
    Friend WithEvents BTNOptions As System.Windows.Forms.Button
    Public WithEvents CBExtraList As System.Windows.Forms.ComboBox
    Public WithEvents LabelText As System.Windows.Forms.Label
    Public WithEvents LabelEVText As System.Windows.Forms.Label
    Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZNEXTBUTTON As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Friend WithEvents WIZBACKBUTTON As System.Windows.Forms.Button
End Class
