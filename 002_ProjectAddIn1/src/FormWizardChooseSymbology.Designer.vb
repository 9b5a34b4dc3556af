<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardChooseSymbology
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardChooseSymbology))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Updownsymbologyset = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CBsymbology = New System.Windows.Forms.ComboBox()
        Me.BTNOptionalSymbols = New System.Windows.Forms.Button()
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZNEXTBUTTON = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Schedulepic = New System.Windows.Forms.PictureBox()
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Updownsymbologyset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Schedulepic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Updownsymbologyset)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.CBsymbology)
        Me.GroupBox1.Controls.Add(Me.BTNOptionalSymbols)
        Me.GroupBox1.Location = New System.Drawing.Point(28, 786)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(1038, 209)
        Me.GroupBox1.TabIndex = 278
        Me.GroupBox1.TabStop = False
        '
        'Updownsymbologyset
        '
        Me.Updownsymbologyset.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Updownsymbologyset.Location = New System.Drawing.Point(231, 117)
        Me.Updownsymbologyset.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Updownsymbologyset.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.Updownsymbologyset.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Updownsymbologyset.Name = "Updownsymbologyset"
        Me.Updownsymbologyset.Size = New System.Drawing.Size(54, 31)
        Me.Updownsymbologyset.TabIndex = 3
        Me.Updownsymbologyset.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(44, 31)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(178, 34)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Symbology Type:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(50, 117)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(172, 26)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Symbology Set:"
        '
        'CBsymbology
        '
        Me.CBsymbology.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBsymbology.FormattingEnabled = True
        Me.CBsymbology.Location = New System.Drawing.Point(231, 29)
        Me.CBsymbology.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBsymbology.Name = "CBsymbology"
        Me.CBsymbology.Size = New System.Drawing.Size(432, 33)
        Me.CBsymbology.TabIndex = 1
        Me.CBsymbology.Text = "Gantt bars - current "
        '
        'BTNOptionalSymbols
        '
        Me.BTNOptionalSymbols.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTNOptionalSymbols.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTNOptionalSymbols.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNOptionalSymbols.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTNOptionalSymbols.Location = New System.Drawing.Point(722, 31)
        Me.BTNOptionalSymbols.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BTNOptionalSymbols.Name = "BTNOptionalSymbols"
        Me.BTNOptionalSymbols.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTNOptionalSymbols.Size = New System.Drawing.Size(182, 34)
        Me.BTNOptionalSymbols.TabIndex = 2
        Me.BTNOptionalSymbols.Text = "Customize"
        Me.BTNOptionalSymbols.UseVisualStyleBackColor = False
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(630, 1031)
        Me.WIZFINISHBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZFINISHBUTTON.TabIndex = 6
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
        Me.WIZCANCELBUTTON.TabIndex = 5
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZNEXTBUTTON
        '
        Me.WIZNEXTBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZNEXTBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZNEXTBUTTON.Location = New System.Drawing.Point(933, 1031)
        Me.WIZNEXTBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZNEXTBUTTON.Name = "WIZNEXTBUTTON"
        Me.WIZNEXTBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZNEXTBUTTON.TabIndex = 7
        Me.WIZNEXTBUTTON.Text = "next >>"
        Me.WIZNEXTBUTTON.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Calibri", 14.25!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label4.Location = New System.Drawing.Point(254, 9)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(596, 36)
        Me.Label4.TabIndex = 273
        Me.Label4.Text = "Project to Milestones Wizard - Choose symbology"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Schedulepic
        '
        Me.Schedulepic.BackColor = System.Drawing.Color.White
        Me.Schedulepic.Cursor = System.Windows.Forms.Cursors.Default
        Me.Schedulepic.ErrorImage = Nothing
        Me.Schedulepic.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Schedulepic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Schedulepic.Location = New System.Drawing.Point(24, 52)
        Me.Schedulepic.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Schedulepic.Name = "Schedulepic"
        Me.Schedulepic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Schedulepic.Size = New System.Drawing.Size(1044, 709)
        Me.Schedulepic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Schedulepic.TabIndex = 272
        Me.Schedulepic.TabStop = False
        '
        'WIZBACKBUTTON
        '
        Me.WIZBACKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZBACKBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(24, 1031)
        Me.WIZBACKBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZBACKBUTTON.TabIndex = 4
        Me.WIZBACKBUTTON.Text = "<< back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'FormWizardChooseSymbology
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1092, 1086)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZNEXTBUTTON)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Schedulepic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormWizardChooseSymbology"
        Me.Text = "  "
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.Updownsymbologyset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Schedulepic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Updownsymbologyset As NumericUpDown
    Public WithEvents Label3 As Label
    Public WithEvents Label1 As Label
    Friend WithEvents CBsymbology As ComboBox
    Public WithEvents BTNOptionalSymbols As Button
    Friend WithEvents WIZFINISHBUTTON As Button
    Friend WithEvents WIZCANCELBUTTON As Button
    Friend WithEvents WIZNEXTBUTTON As Button
    Public WithEvents Label4 As Label
    Public WithEvents Schedulepic As PictureBox
    Friend WithEvents WIZBACKBUTTON As Button
End Class
