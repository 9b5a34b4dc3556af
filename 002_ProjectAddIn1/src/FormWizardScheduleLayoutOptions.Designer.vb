<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardScheduleLayoutOptions
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardScheduleLayoutOptions))
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.WIZNEXTBUTTON = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Picture2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CHKLegend = New System.Windows.Forms.CheckBox()
        Me.Li = New System.Windows.Forms.Label()
        Me.CHKreducerows = New System.Windows.Forms.CheckBox()
        Me.UpdownLinesPerPage = New System.Windows.Forms.NumericUpDown()
        Me.CHKSetBestFit = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TBpagesizey = New System.Windows.Forms.TextBox()
        Me.CBPaperSizes = New System.Windows.Forms.ComboBox()
        Me.TBpagesizex = New System.Windows.Forms.TextBox()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.UpdownLinesPerPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(630, 1031)
        Me.WIZFINISHBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZFINISHBUTTON.TabIndex = 10
        Me.WIZFINISHBUTTON.Text = "finish"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(327, 1031)
        Me.WIZCANCELBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZCANCELBUTTON.TabIndex = 9
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZBACKBUTTON
        '
        Me.WIZBACKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZBACKBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(24, 1031)
        Me.WIZBACKBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZBACKBUTTON.TabIndex = 8
        Me.WIZBACKBUTTON.Text = "<< back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'WIZNEXTBUTTON
        '
        Me.WIZNEXTBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZNEXTBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZNEXTBUTTON.Location = New System.Drawing.Point(914, 1031)
        Me.WIZNEXTBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZNEXTBUTTON.Name = "WIZNEXTBUTTON"
        Me.WIZNEXTBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZNEXTBUTTON.TabIndex = 11
        Me.WIZNEXTBUTTON.Text = "next >>"
        Me.WIZNEXTBUTTON.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(208, 11)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(690, 36)
        Me.Label2.TabIndex = 265
        Me.Label2.Text = "Project to Milestones Wizard - Set schedule size and rows"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.Color.White
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Location = New System.Drawing.Point(24, 51)
        Me.Picture2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(1044, 709)
        Me.Picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture2.TabIndex = 264
        Me.Picture2.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CHKLegend)
        Me.GroupBox2.Controls.Add(Me.Li)
        Me.GroupBox2.Controls.Add(Me.CHKreducerows)
        Me.GroupBox2.Controls.Add(Me.UpdownLinesPerPage)
        Me.GroupBox2.Controls.Add(Me.CHKSetBestFit)
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.GroupBox2.Location = New System.Drawing.Point(506, 775)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Size = New System.Drawing.Size(562, 211)
        Me.GroupBox2.TabIndex = 271
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Density"
        '
        'CHKLegend
        '
        Me.CHKLegend.BackColor = System.Drawing.Color.Transparent
        Me.CHKLegend.Checked = True
        Me.CHKLegend.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKLegend.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKLegend.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKLegend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKLegend.Location = New System.Drawing.Point(40, 152)
        Me.CHKLegend.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CHKLegend.Name = "CHKLegend"
        Me.CHKLegend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKLegend.Size = New System.Drawing.Size(339, 40)
        Me.CHKLegend.TabIndex = 5
        Me.CHKLegend.Tag = "showlegend"
        Me.CHKLegend.Text = "Show the Legend"
        Me.CHKLegend.UseVisualStyleBackColor = False
        '
        'Li
        '
        Me.Li.BackColor = System.Drawing.Color.Transparent
        Me.Li.Cursor = System.Windows.Forms.Cursors.Default
        Me.Li.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Li.ForeColor = System.Drawing.Color.Black
        Me.Li.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Li.Location = New System.Drawing.Point(12, 32)
        Me.Li.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Li.Name = "Li"
        Me.Li.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Li.Size = New System.Drawing.Size(166, 26)
        Me.Li.TabIndex = 50
        Me.Li.Text = "Rows per page:"
        '
        'CHKreducerows
        '
        Me.CHKreducerows.BackColor = System.Drawing.Color.Transparent
        Me.CHKreducerows.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKreducerows.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKreducerows.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKreducerows.Location = New System.Drawing.Point(212, 32)
        Me.CHKreducerows.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CHKreducerows.Name = "CHKreducerows"
        Me.CHKreducerows.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKreducerows.Size = New System.Drawing.Size(320, 40)
        Me.CHKreducerows.TabIndex = 6
        Me.CHKreducerows.Tag = "showlegend"
        Me.CHKreducerows.Text = "Reduce row height if possible"
        Me.CHKreducerows.UseVisualStyleBackColor = False
        '
        'UpdownLinesPerPage
        '
        Me.UpdownLinesPerPage.BackColor = System.Drawing.Color.White
        Me.UpdownLinesPerPage.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpdownLinesPerPage.Location = New System.Drawing.Point(40, 63)
        Me.UpdownLinesPerPage.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UpdownLinesPerPage.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.UpdownLinesPerPage.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.UpdownLinesPerPage.Name = "UpdownLinesPerPage"
        Me.UpdownLinesPerPage.Size = New System.Drawing.Size(64, 31)
        Me.UpdownLinesPerPage.TabIndex = 4
        Me.UpdownLinesPerPage.ThousandsSeparator = True
        Me.UpdownLinesPerPage.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'CHKSetBestFit
        '
        Me.CHKSetBestFit.BackColor = System.Drawing.Color.Transparent
        Me.CHKSetBestFit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CHKSetBestFit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKSetBestFit.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKSetBestFit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKSetBestFit.Location = New System.Drawing.Point(212, 85)
        Me.CHKSetBestFit.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CHKSetBestFit.Name = "CHKSetBestFit"
        Me.CHKSetBestFit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKSetBestFit.Size = New System.Drawing.Size(210, 40)
        Me.CHKSetBestFit.TabIndex = 7
        Me.CHKSetBestFit.Tag = "showlegend"
        Me.CHKSetBestFit.Text = "Best fit for rows"
        Me.CHKSetBestFit.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TBpagesizey)
        Me.GroupBox1.Controls.Add(Me.CBPaperSizes)
        Me.GroupBox1.Controls.Add(Me.TBpagesizex)
        Me.GroupBox1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 769)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(470, 218)
        Me.GroupBox1.TabIndex = 270
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Size"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(-4, 95)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(78, 28)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "Width"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(-10, 174)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(84, 25)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "Height"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TBpagesizey
        '
        Me.TBpagesizey.AcceptsReturn = True
        Me.TBpagesizey.BackColor = System.Drawing.SystemColors.Window
        Me.TBpagesizey.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBpagesizey.Enabled = False
        Me.TBpagesizey.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBpagesizey.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBpagesizey.Location = New System.Drawing.Point(75, 169)
        Me.TBpagesizey.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBpagesizey.MaxLength = 0
        Me.TBpagesizey.Name = "TBpagesizey"
        Me.TBpagesizey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBpagesizey.Size = New System.Drawing.Size(133, 31)
        Me.TBpagesizey.TabIndex = 3
        Me.TBpagesizey.Tag = "pagesizey"
        Me.TBpagesizey.Text = "8.5"
        '
        'CBPaperSizes
        '
        Me.CBPaperSizes.BackColor = System.Drawing.SystemColors.Window
        Me.CBPaperSizes.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBPaperSizes.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBPaperSizes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBPaperSizes.Items.AddRange(New Object() {"Letter Size(11 by 8.5 in)", "Legal Size(14 by 8.5 in)", "Ansi B(17 by 11 in)", "Ansi C(22 by 17 in)", "Ansi D(34 by 22 in)", "Ansi E(44 by 34 in)", "A4(29.7 by 21 cm)", "A3(42 by 29.7 cm)", "A2(59.4 by 42 cm)", "A1(84.1 by 59.4 cm)", "A0(118 by 84.1 cm)", "Executive Size(10.75 by 7.25 in)"})
        Me.CBPaperSizes.Location = New System.Drawing.Point(75, 38)
        Me.CBPaperSizes.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBPaperSizes.Name = "CBPaperSizes"
        Me.CBPaperSizes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBPaperSizes.Size = New System.Drawing.Size(356, 28)
        Me.CBPaperSizes.TabIndex = 1
        '
        'TBpagesizex
        '
        Me.TBpagesizex.AcceptsReturn = True
        Me.TBpagesizex.BackColor = System.Drawing.SystemColors.Window
        Me.TBpagesizex.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBpagesizex.Enabled = False
        Me.TBpagesizex.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBpagesizex.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBpagesizex.Location = New System.Drawing.Point(75, 91)
        Me.TBpagesizex.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBpagesizex.MaxLength = 0
        Me.TBpagesizex.Name = "TBpagesizex"
        Me.TBpagesizex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBpagesizex.Size = New System.Drawing.Size(138, 31)
        Me.TBpagesizex.TabIndex = 2
        Me.TBpagesizex.Tag = "pagesizex"
        Me.TBpagesizex.Text = "11.0"
        '
        'FormWizardScheduleLayoutOptions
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
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormWizardScheduleLayoutOptions"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.UpdownLinesPerPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WIZFINISHBUTTON As Button
    Friend WithEvents WIZCANCELBUTTON As Button
    Friend WithEvents WIZBACKBUTTON As Button
    Friend WithEvents WIZNEXTBUTTON As Button
    Public WithEvents Label2 As Label
    Public WithEvents Picture2 As PictureBox
    Friend WithEvents GroupBox2 As GroupBox
    Public WithEvents CHKLegend As CheckBox
    Public WithEvents Li As Label
    Public WithEvents CHKreducerows As CheckBox
    Friend WithEvents UpdownLinesPerPage As NumericUpDown
    Public WithEvents CHKSetBestFit As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Public WithEvents Label7 As Label
    Public WithEvents Label6 As Label
    Public WithEvents TBpagesizey As TextBox
    Public WithEvents CBPaperSizes As ComboBox
    Public WithEvents TBpagesizex As TextBox
End Class
