<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardChartTypesBaselineoptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardChartTypesBaselineoptions))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CHKBaseline1 = New System.Windows.Forms.CheckBox()
        Me.CHKBaseline9 = New System.Windows.Forms.CheckBox()
        Me.CHKBaseline8 = New System.Windows.Forms.CheckBox()
        Me.CHKBaseline7 = New System.Windows.Forms.CheckBox()
        Me.CHKBaseline6 = New System.Windows.Forms.CheckBox()
        Me.CHKBaseline = New System.Windows.Forms.CheckBox()
        Me.CHKBaseline5 = New System.Windows.Forms.CheckBox()
        Me.CHKBaseline2 = New System.Windows.Forms.CheckBox()
        Me.CHKBaseline4 = New System.Windows.Forms.CheckBox()
        Me.CHKBaseline3 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(80, 160)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 27)
        Me.Button1.TabIndex = 211
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CHKBaseline1
        '
        Me.CHKBaseline1.AutoSize = True
        Me.CHKBaseline1.Checked = True
        Me.CHKBaseline1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline1.Location = New System.Drawing.Point(27, 45)
        Me.CHKBaseline1.Name = "CHKBaseline1"
        Me.CHKBaseline1.Size = New System.Drawing.Size(90, 22)
        Me.CHKBaseline1.TabIndex = 206
        Me.CHKBaseline1.Text = "Baseline 1"
        Me.CHKBaseline1.UseVisualStyleBackColor = True
        '
        'CHKBaseline9
        '
        Me.CHKBaseline9.AutoSize = True
        Me.CHKBaseline9.Checked = True
        Me.CHKBaseline9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline9.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline9.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline9.Location = New System.Drawing.Point(144, 120)
        Me.CHKBaseline9.Name = "CHKBaseline9"
        Me.CHKBaseline9.Size = New System.Drawing.Size(90, 22)
        Me.CHKBaseline9.TabIndex = 210
        Me.CHKBaseline9.Text = "Baseline 9"
        Me.CHKBaseline9.UseVisualStyleBackColor = True
        '
        'CHKBaseline8
        '
        Me.CHKBaseline8.AutoSize = True
        Me.CHKBaseline8.Checked = True
        Me.CHKBaseline8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline8.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline8.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline8.Location = New System.Drawing.Point(144, 95)
        Me.CHKBaseline8.Name = "CHKBaseline8"
        Me.CHKBaseline8.Size = New System.Drawing.Size(90, 22)
        Me.CHKBaseline8.TabIndex = 205
        Me.CHKBaseline8.Text = "Baseline 8"
        Me.CHKBaseline8.UseVisualStyleBackColor = True
        '
        'CHKBaseline7
        '
        Me.CHKBaseline7.AutoSize = True
        Me.CHKBaseline7.Checked = True
        Me.CHKBaseline7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline7.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline7.Location = New System.Drawing.Point(144, 70)
        Me.CHKBaseline7.Name = "CHKBaseline7"
        Me.CHKBaseline7.Size = New System.Drawing.Size(90, 22)
        Me.CHKBaseline7.TabIndex = 209
        Me.CHKBaseline7.Text = "Baseline 7"
        Me.CHKBaseline7.UseVisualStyleBackColor = True
        '
        'CHKBaseline6
        '
        Me.CHKBaseline6.AutoSize = True
        Me.CHKBaseline6.Checked = True
        Me.CHKBaseline6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline6.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline6.Location = New System.Drawing.Point(144, 45)
        Me.CHKBaseline6.Name = "CHKBaseline6"
        Me.CHKBaseline6.Size = New System.Drawing.Size(90, 22)
        Me.CHKBaseline6.TabIndex = 204
        Me.CHKBaseline6.Text = "Baseline 6"
        Me.CHKBaseline6.UseVisualStyleBackColor = True
        '
        'CHKBaseline
        '
        Me.CHKBaseline.AutoSize = True
        Me.CHKBaseline.Checked = True
        Me.CHKBaseline.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline.Location = New System.Drawing.Point(27, 20)
        Me.CHKBaseline.Name = "CHKBaseline"
        Me.CHKBaseline.Size = New System.Drawing.Size(80, 22)
        Me.CHKBaseline.TabIndex = 201
        Me.CHKBaseline.Text = "Baseline"
        Me.CHKBaseline.UseVisualStyleBackColor = True
        '
        'CHKBaseline5
        '
        Me.CHKBaseline5.AutoSize = True
        Me.CHKBaseline5.Checked = True
        Me.CHKBaseline5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline5.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline5.Location = New System.Drawing.Point(144, 20)
        Me.CHKBaseline5.Name = "CHKBaseline5"
        Me.CHKBaseline5.Size = New System.Drawing.Size(90, 22)
        Me.CHKBaseline5.TabIndex = 208
        Me.CHKBaseline5.Text = "Baseline 5"
        Me.CHKBaseline5.UseVisualStyleBackColor = True
        '
        'CHKBaseline2
        '
        Me.CHKBaseline2.AutoSize = True
        Me.CHKBaseline2.Checked = True
        Me.CHKBaseline2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline2.Location = New System.Drawing.Point(27, 70)
        Me.CHKBaseline2.Name = "CHKBaseline2"
        Me.CHKBaseline2.Size = New System.Drawing.Size(90, 22)
        Me.CHKBaseline2.TabIndex = 202
        Me.CHKBaseline2.Text = "Baseline 2"
        Me.CHKBaseline2.UseVisualStyleBackColor = True
        '
        'CHKBaseline4
        '
        Me.CHKBaseline4.AutoSize = True
        Me.CHKBaseline4.Checked = True
        Me.CHKBaseline4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline4.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline4.Location = New System.Drawing.Point(27, 120)
        Me.CHKBaseline4.Name = "CHKBaseline4"
        Me.CHKBaseline4.Size = New System.Drawing.Size(90, 22)
        Me.CHKBaseline4.TabIndex = 203
        Me.CHKBaseline4.Text = "Baseline 4"
        Me.CHKBaseline4.UseVisualStyleBackColor = True
        '
        'CHKBaseline3
        '
        Me.CHKBaseline3.AutoSize = True
        Me.CHKBaseline3.Checked = True
        Me.CHKBaseline3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBaseline3.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.CHKBaseline3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CHKBaseline3.Location = New System.Drawing.Point(27, 95)
        Me.CHKBaseline3.Name = "CHKBaseline3"
        Me.CHKBaseline3.Size = New System.Drawing.Size(90, 22)
        Me.CHKBaseline3.TabIndex = 207
        Me.CHKBaseline3.Text = "Baseline 3"
        Me.CHKBaseline3.UseVisualStyleBackColor = True
        '
        'FormWizardChartTypesBaselineoptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(260, 207)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CHKBaseline1)
        Me.Controls.Add(Me.CHKBaseline9)
        Me.Controls.Add(Me.CHKBaseline8)
        Me.Controls.Add(Me.CHKBaseline7)
        Me.Controls.Add(Me.CHKBaseline6)
        Me.Controls.Add(Me.CHKBaseline)
        Me.Controls.Add(Me.CHKBaseline5)
        Me.Controls.Add(Me.CHKBaseline2)
        Me.Controls.Add(Me.CHKBaseline4)
        Me.Controls.Add(Me.CHKBaseline3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormWizardChartTypesBaselineoptions"
        Me.Text = "  "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As Button
    Friend WithEvents CHKBaseline1 As CheckBox
    Friend WithEvents CHKBaseline9 As CheckBox
    Friend WithEvents CHKBaseline8 As CheckBox
    Friend WithEvents CHKBaseline7 As CheckBox
    Friend WithEvents CHKBaseline6 As CheckBox
    Friend WithEvents CHKBaseline As CheckBox
    Friend WithEvents CHKBaseline5 As CheckBox
    Friend WithEvents CHKBaseline2 As CheckBox
    Friend WithEvents CHKBaseline4 As CheckBox
    Friend WithEvents CHKBaseline3 As CheckBox
End Class
