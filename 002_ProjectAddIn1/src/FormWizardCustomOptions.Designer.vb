<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardCustomOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardCustomOptions))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TBFromProject2 = New System.Windows.Forms.TextBox
        Me.TBFromProject1 = New System.Windows.Forms.TextBox
        Me.RBfromproject = New System.Windows.Forms.RadioButton
        Me.RBFromTemplate = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TBtitle2override = New System.Windows.Forms.TextBox
        Me.RBEntered = New System.Windows.Forms.RadioButton
        Me.TBtitle1override = New System.Windows.Forms.TextBox
        Me.TBtitle3override = New System.Windows.Forms.TextBox
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Picture2 = New System.Windows.Forms.PictureBox
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TBFromProject2)
        Me.GroupBox2.Controls.Add(Me.TBFromProject1)
        Me.GroupBox2.Controls.Add(Me.RBfromproject)
        Me.GroupBox2.Controls.Add(Me.RBFromTemplate)
        Me.GroupBox2.Location = New System.Drawing.Point(552, 788)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Size = New System.Drawing.Size(459, 214)
        Me.GroupBox2.TabIndex = 274
        Me.GroupBox2.TabStop = False
        '
        'TBFromProject2
        '
        Me.TBFromProject2.AcceptsReturn = True
        Me.TBFromProject2.BackColor = System.Drawing.SystemColors.Window
        Me.TBFromProject2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBFromProject2.Enabled = False
        Me.TBFromProject2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBFromProject2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBFromProject2.Location = New System.Drawing.Point(50, 106)
        Me.TBFromProject2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBFromProject2.MaxLength = 0
        Me.TBFromProject2.Name = "TBFromProject2"
        Me.TBFromProject2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBFromProject2.Size = New System.Drawing.Size(346, 31)
        Me.TBFromProject2.TabIndex = 7
        Me.TBFromProject2.Tag = "title1override"
        '
        'TBFromProject1
        '
        Me.TBFromProject1.AcceptsReturn = True
        Me.TBFromProject1.BackColor = System.Drawing.SystemColors.Window
        Me.TBFromProject1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBFromProject1.Enabled = False
        Me.TBFromProject1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBFromProject1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBFromProject1.Location = New System.Drawing.Point(50, 62)
        Me.TBFromProject1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBFromProject1.MaxLength = 0
        Me.TBFromProject1.Name = "TBFromProject1"
        Me.TBFromProject1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBFromProject1.Size = New System.Drawing.Size(346, 31)
        Me.TBFromProject1.TabIndex = 6
        Me.TBFromProject1.Tag = "title1override"
        '
        'RBfromproject
        '
        Me.RBfromproject.AutoSize = True
        Me.RBfromproject.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBfromproject.Location = New System.Drawing.Point(34, 23)
        Me.RBfromproject.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RBfromproject.Name = "RBfromproject"
        Me.RBfromproject.Size = New System.Drawing.Size(235, 32)
        Me.RBfromproject.TabIndex = 5
        Me.RBfromproject.TabStop = True
        Me.RBfromproject.Text = "Get title from Project"
        Me.RBfromproject.UseVisualStyleBackColor = True
        '
        'RBFromTemplate
        '
        Me.RBFromTemplate.AutoSize = True
        Me.RBFromTemplate.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBFromTemplate.Location = New System.Drawing.Point(34, 157)
        Me.RBFromTemplate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RBFromTemplate.Name = "RBFromTemplate"
        Me.RBFromTemplate.Size = New System.Drawing.Size(299, 32)
        Me.RBFromTemplate.TabIndex = 8
        Me.RBFromTemplate.TabStop = True
        Me.RBFromTemplate.Text = "Use title in custom template"
        Me.RBFromTemplate.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TBtitle2override)
        Me.GroupBox1.Controls.Add(Me.RBEntered)
        Me.GroupBox1.Controls.Add(Me.TBtitle1override)
        Me.GroupBox1.Controls.Add(Me.TBtitle3override)
        Me.GroupBox1.Location = New System.Drawing.Point(51, 788)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(459, 214)
        Me.GroupBox1.TabIndex = 273
        Me.GroupBox1.TabStop = False
        '
        'TBtitle2override
        '
        Me.TBtitle2override.AcceptsReturn = True
        Me.TBtitle2override.BackColor = System.Drawing.SystemColors.Window
        Me.TBtitle2override.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBtitle2override.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBtitle2override.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBtitle2override.Location = New System.Drawing.Point(68, 106)
        Me.TBtitle2override.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBtitle2override.MaxLength = 0
        Me.TBtitle2override.Name = "TBtitle2override"
        Me.TBtitle2override.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBtitle2override.Size = New System.Drawing.Size(346, 31)
        Me.TBtitle2override.TabIndex = 3
        Me.TBtitle2override.Tag = "title2override"
        '
        'RBEntered
        '
        Me.RBEntered.AutoSize = True
        Me.RBEntered.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBEntered.Location = New System.Drawing.Point(39, 23)
        Me.RBEntered.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RBEntered.Name = "RBEntered"
        Me.RBEntered.Size = New System.Drawing.Size(189, 32)
        Me.RBEntered.TabIndex = 1
        Me.RBEntered.TabStop = True
        Me.RBEntered.Text = "Enter a new title"
        Me.RBEntered.UseVisualStyleBackColor = True
        '
        'TBtitle1override
        '
        Me.TBtitle1override.AcceptsReturn = True
        Me.TBtitle1override.BackColor = System.Drawing.SystemColors.Window
        Me.TBtitle1override.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBtitle1override.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBtitle1override.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBtitle1override.Location = New System.Drawing.Point(68, 62)
        Me.TBtitle1override.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBtitle1override.MaxLength = 0
        Me.TBtitle1override.Name = "TBtitle1override"
        Me.TBtitle1override.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBtitle1override.Size = New System.Drawing.Size(346, 31)
        Me.TBtitle1override.TabIndex = 2
        Me.TBtitle1override.Tag = "title1override"
        '
        'TBtitle3override
        '
        Me.TBtitle3override.AcceptsReturn = True
        Me.TBtitle3override.BackColor = System.Drawing.SystemColors.Window
        Me.TBtitle3override.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TBtitle3override.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBtitle3override.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBtitle3override.Location = New System.Drawing.Point(68, 151)
        Me.TBtitle3override.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBtitle3override.MaxLength = 0
        Me.TBtitle3override.Name = "TBtitle3override"
        Me.TBtitle3override.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBtitle3override.Size = New System.Drawing.Size(346, 31)
        Me.TBtitle3override.TabIndex = 4
        Me.TBtitle3override.Tag = "tbtitle3override"
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(933, 1031)
        Me.WIZFINISHBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZFINISHBUTTON.TabIndex = 11
        Me.WIZFINISHBUTTON.Text = "finish"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(478, 1031)
        Me.WIZCANCELBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(135, 45)
        Me.WIZCANCELBUTTON.TabIndex = 10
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
        Me.WIZBACKBUTTON.TabIndex = 9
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
        Me.Label1.Location = New System.Drawing.Point(204, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(708, 36)
        Me.Label1.TabIndex = 269
        Me.Label1.Text = "Project to Milestones Wizard - Add a custom template title"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.Color.White
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.ErrorImage = Nothing
        Me.Picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.InitialImage = Nothing
        Me.Picture2.Location = New System.Drawing.Point(24, 52)
        Me.Picture2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(1044, 709)
        Me.Picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture2.TabIndex = 268
        Me.Picture2.TabStop = False
        '
        'FormWizardCustomOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1092, 1086)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Picture2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormWizardCustomOptions"
        Me.Text = "  "
        Me.TopMost = True
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents TBFromProject2 As System.Windows.Forms.TextBox
    Public WithEvents TBFromProject1 As System.Windows.Forms.TextBox
    Friend WithEvents RBfromproject As System.Windows.Forms.RadioButton
    Friend WithEvents RBFromTemplate As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents TBtitle2override As System.Windows.Forms.TextBox
    Friend WithEvents RBEntered As System.Windows.Forms.RadioButton
    Public WithEvents TBtitle1override As System.Windows.Forms.TextBox
    Public WithEvents TBtitle3override As System.Windows.Forms.TextBox
    Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZBACKBUTTON As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Picture2 As System.Windows.Forms.PictureBox
End Class
