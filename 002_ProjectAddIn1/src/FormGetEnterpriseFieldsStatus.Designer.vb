<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGetEnterpriseFieldsStatus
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormGetEnterpriseFieldsStatus))
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZHELPBUTTON = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbFieldType = New System.Windows.Forms.ComboBox()
        Me.cbFieldName = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ServerIDs = New System.Windows.Forms.Label()
        Me.tbNumberOfDefinedFields = New System.Windows.Forms.TextBox()
        Me.tbserverid = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(445, 176)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZFINISHBUTTON.TabIndex = 292
        Me.WIZFINISHBUTTON.Text = "OK"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(231, 176)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZCANCELBUTTON.TabIndex = 291
        Me.WIZCANCELBUTTON.Text = "Cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZHELPBUTTON
        '
        Me.WIZHELPBUTTON.Location = New System.Drawing.Point(17, 176)
        Me.WIZHELPBUTTON.Name = "WIZHELPBUTTON"
        Me.WIZHELPBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZHELPBUTTON.TabIndex = 290
        Me.WIZHELPBUTTON.Text = "Help"
        Me.WIZHELPBUTTON.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.Location = New System.Drawing.Point(260, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 15)
        Me.Label3.TabIndex = 289
        Me.Label3.Text = "Field Type:"
        Me.Label3.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(20, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 15)
        Me.Label1.TabIndex = 288
        Me.Label1.Text = "Field name:"
        Me.Label1.Visible = False
        '
        'cbFieldType
        '
        Me.cbFieldType.FormattingEnabled = True
        Me.cbFieldType.Items.AddRange(New Object() {"Cost", "Date", "Duration", "Flag", "Number", "Text"})
        Me.cbFieldType.Location = New System.Drawing.Point(263, 126)
        Me.cbFieldType.Name = "cbFieldType"
        Me.cbFieldType.Size = New System.Drawing.Size(240, 21)
        Me.cbFieldType.TabIndex = 287
        Me.cbFieldType.Visible = False
        '
        'cbFieldName
        '
        Me.cbFieldName.FormattingEnabled = True
        Me.cbFieldName.Location = New System.Drawing.Point(22, 126)
        Me.cbFieldName.Name = "cbFieldName"
        Me.cbFieldName.Size = New System.Drawing.Size(220, 21)
        Me.cbFieldName.TabIndex = 286
        Me.cbFieldName.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(260, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(142, 15)
        Me.Label2.TabIndex = 285
        Me.Label2.Text = "Number of defined fields:"
        '
        'ServerIDs
        '
        Me.ServerIDs.AutoSize = True
        Me.ServerIDs.BackColor = System.Drawing.Color.Transparent
        Me.ServerIDs.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ServerIDs.Location = New System.Drawing.Point(20, 45)
        Me.ServerIDs.Name = "ServerIDs"
        Me.ServerIDs.Size = New System.Drawing.Size(108, 15)
        Me.ServerIDs.TabIndex = 284
        Me.ServerIDs.Text = "Scanning Server ID:"
        '
        'tbNumberOfDefinedFields
        '
        Me.tbNumberOfDefinedFields.Location = New System.Drawing.Point(263, 69)
        Me.tbNumberOfDefinedFields.Name = "tbNumberOfDefinedFields"
        Me.tbNumberOfDefinedFields.Size = New System.Drawing.Size(240, 20)
        Me.tbNumberOfDefinedFields.TabIndex = 283
        '
        'tbserverid
        '
        Me.tbserverid.Location = New System.Drawing.Point(23, 69)
        Me.tbserverid.Name = "tbserverid"
        Me.tbserverid.Size = New System.Drawing.Size(217, 20)
        Me.tbserverid.TabIndex = 282
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label4.Location = New System.Drawing.Point(189, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 15)
        Me.Label4.TabIndex = 293
        Me.Label4.Text = "Get Enterprise Fields"
        '
        'FormGetEnterpriseFieldsStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(523, 221)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZHELPBUTTON)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbFieldType)
        Me.Controls.Add(Me.cbFieldName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ServerIDs)
        Me.Controls.Add(Me.tbNumberOfDefinedFields)
        Me.Controls.Add(Me.tbserverid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormGetEnterpriseFieldsStatus"
        Me.Text = "  "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents WIZFINISHBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZCANCELBUTTON As System.Windows.Forms.Button
    Friend WithEvents WIZHELPBUTTON As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbFieldType As System.Windows.Forms.ComboBox
    Friend WithEvents cbFieldName As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ServerIDs As System.Windows.Forms.Label
    Friend WithEvents tbNumberOfDefinedFields As System.Windows.Forms.TextBox
    Friend WithEvents tbserverid As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
