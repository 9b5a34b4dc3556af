<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWizardChartTypesoptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWizardChartTypesoptions))
        Me.rbnumber = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CBEV = New System.Windows.Forms.ComboBox()
        Me.RBEVPBdatefieldforstatus = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'rbnumber
        '
        Me.rbnumber.AutoSize = True
        Me.rbnumber.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.rbnumber.Location = New System.Drawing.Point(19, 46)
        Me.rbnumber.Name = "rbnumber"
        Me.rbnumber.Size = New System.Drawing.Size(169, 22)
        Me.rbnumber.TabIndex = 269
        Me.rbnumber.TabStop = True
        Me.rbnumber.Text = "Number field for status"
        Me.rbnumber.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.Button1.Location = New System.Drawing.Point(97, 175)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 28)
        Me.Button1.TabIndex = 268
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CBEV
        '
        Me.CBEV.BackColor = System.Drawing.SystemColors.Window
        Me.CBEV.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBEV.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBEV.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBEV.Location = New System.Drawing.Point(19, 93)
        Me.CBEV.Name = "CBEV"
        Me.CBEV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBEV.Size = New System.Drawing.Size(249, 23)
        Me.CBEV.TabIndex = 266
        Me.CBEV.Text = "none"
        '
        'RBEVPBdatefieldforstatus
        '
        Me.RBEVPBdatefieldforstatus.BackColor = System.Drawing.Color.Transparent
        Me.RBEVPBdatefieldforstatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.RBEVPBdatefieldforstatus.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.RBEVPBdatefieldforstatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RBEVPBdatefieldforstatus.Location = New System.Drawing.Point(19, 18)
        Me.RBEVPBdatefieldforstatus.Name = "RBEVPBdatefieldforstatus"
        Me.RBEVPBdatefieldforstatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RBEVPBdatefieldforstatus.Size = New System.Drawing.Size(153, 21)
        Me.RBEVPBdatefieldforstatus.TabIndex = 267
        Me.RBEVPBdatefieldforstatus.Text = "Date field for status"
        Me.RBEVPBdatefieldforstatus.UseVisualStyleBackColor = False
        '
        'FormWizardChartTypesoptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(286, 220)
        Me.ControlBox = False
        Me.Controls.Add(Me.rbnumber)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CBEV)
        Me.Controls.Add(Me.RBEVPBdatefieldforstatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormWizardChartTypesoptions"
        Me.Text = "  "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rbnumber As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents CBEV As System.Windows.Forms.ComboBox
    Public WithEvents RBEVPBdatefieldforstatus As System.Windows.Forms.RadioButton
End Class
