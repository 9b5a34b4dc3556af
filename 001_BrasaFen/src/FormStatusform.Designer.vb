<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormStatusform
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormStatusform))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.StatusField2 = New System.Windows.Forms.Label()
        Me.StatusField1 = New System.Windows.Forms.Label()
        Me.FileName = New System.Windows.Forms.Label()
        Me.Operation = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.StatusField2)
        Me.GroupBox1.Controls.Add(Me.StatusField1)
        Me.GroupBox1.Controls.Add(Me.FileName)
        Me.GroupBox1.Controls.Add(Me.Operation)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(502, 176)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(121, 149)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(260, 18)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Press the ESC key to cancel this operation"
        '
        'StatusField2
        '
        Me.StatusField2.AutoSize = True
        Me.StatusField2.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusField2.Location = New System.Drawing.Point(45, 93)
        Me.StatusField2.Name = "StatusField2"
        Me.StatusField2.Size = New System.Drawing.Size(41, 14)
        Me.StatusField2.TabIndex = 16
        Me.StatusField2.Text = "Status"
        '
        'StatusField1
        '
        Me.StatusField1.AutoSize = True
        Me.StatusField1.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusField1.Location = New System.Drawing.Point(45, 65)
        Me.StatusField1.Name = "StatusField1"
        Me.StatusField1.Size = New System.Drawing.Size(41, 14)
        Me.StatusField1.TabIndex = 15
        Me.StatusField1.Text = "Status"
        '
        'FileName
        '
        Me.FileName.AutoSize = True
        Me.FileName.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileName.Location = New System.Drawing.Point(45, 35)
        Me.FileName.Name = "FileName"
        Me.FileName.Size = New System.Drawing.Size(62, 14)
        Me.FileName.TabIndex = 14
        Me.FileName.Text = "File name"
        '
        'Operation
        '
        Me.Operation.AutoSize = True
        Me.Operation.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Operation.Location = New System.Drawing.Point(20, 12)
        Me.Operation.Name = "Operation"
        Me.Operation.Size = New System.Drawing.Size(152, 15)
        Me.Operation.TabIndex = 12
        Me.Operation.Text = "Progress of this operation:"
        '
        'FormStatusform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(528, 200)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormStatusform"
        Me.Text = "Progress"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StatusField2 As System.Windows.Forms.Label
    Friend WithEvents StatusField1 As System.Windows.Forms.Label
    Friend WithEvents FileName As System.Windows.Forms.Label
    Friend WithEvents Operation As System.Windows.Forms.Label
End Class
