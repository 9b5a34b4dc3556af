<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCodeDefinitions1More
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCodeDefinitions1More))
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TBcodedcode16 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle16 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode17 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle17 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode18 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle18 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode19 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle19 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode20 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle20 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode21 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle21 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode22 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle22 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode23 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle23 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode24 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle24 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode25 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle25 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode26 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle26 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode27 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle27 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode28 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle28 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode29 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle29 = New System.Windows.Forms.TextBox()
        Me.TBcodedcode30 = New System.Windows.Forms.TextBox()
        Me.TBcodedtitle30 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'WIZBACKBUTTON
        '
        Me.WIZBACKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZBACKBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(423, 746)
        Me.WIZBACKBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(92, 45)
        Me.WIZBACKBUTTON.TabIndex = 30
        Me.WIZBACKBUTTON.Text = "back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Calibri", 15.75!)
        Me.Label12.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label12.Location = New System.Drawing.Point(117, 14)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(715, 39)
        Me.Label12.TabIndex = 496
        Me.Label12.Text = "Project to Milestones Wizard - More swimlane codes"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TBcodedcode16
        '
        Me.TBcodedcode16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode16.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode16.Location = New System.Drawing.Point(170, 102)
        Me.TBcodedcode16.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode16.Name = "TBcodedcode16"
        Me.TBcodedcode16.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode16.TabIndex = 0
        '
        'TBcodedtitle16
        '
        Me.TBcodedtitle16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle16.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle16.Location = New System.Drawing.Point(298, 102)
        Me.TBcodedtitle16.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle16.Name = "TBcodedtitle16"
        Me.TBcodedtitle16.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle16.TabIndex = 1
        '
        'TBcodedcode17
        '
        Me.TBcodedcode17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode17.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode17.Location = New System.Drawing.Point(170, 144)
        Me.TBcodedcode17.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode17.Name = "TBcodedcode17"
        Me.TBcodedcode17.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode17.TabIndex = 2
        '
        'TBcodedtitle17
        '
        Me.TBcodedtitle17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle17.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle17.Location = New System.Drawing.Point(298, 144)
        Me.TBcodedtitle17.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle17.Name = "TBcodedtitle17"
        Me.TBcodedtitle17.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle17.TabIndex = 3
        '
        'TBcodedcode18
        '
        Me.TBcodedcode18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode18.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode18.Location = New System.Drawing.Point(170, 185)
        Me.TBcodedcode18.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode18.Name = "TBcodedcode18"
        Me.TBcodedcode18.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode18.TabIndex = 4
        '
        'TBcodedtitle18
        '
        Me.TBcodedtitle18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle18.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle18.Location = New System.Drawing.Point(298, 185)
        Me.TBcodedtitle18.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle18.Name = "TBcodedtitle18"
        Me.TBcodedtitle18.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle18.TabIndex = 5
        '
        'TBcodedcode19
        '
        Me.TBcodedcode19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode19.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode19.Location = New System.Drawing.Point(170, 226)
        Me.TBcodedcode19.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode19.Name = "TBcodedcode19"
        Me.TBcodedcode19.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode19.TabIndex = 6
        '
        'TBcodedtitle19
        '
        Me.TBcodedtitle19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle19.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle19.Location = New System.Drawing.Point(298, 226)
        Me.TBcodedtitle19.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle19.Name = "TBcodedtitle19"
        Me.TBcodedtitle19.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle19.TabIndex = 7
        '
        'TBcodedcode20
        '
        Me.TBcodedcode20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode20.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode20.Location = New System.Drawing.Point(170, 268)
        Me.TBcodedcode20.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode20.Name = "TBcodedcode20"
        Me.TBcodedcode20.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode20.TabIndex = 8
        '
        'TBcodedtitle20
        '
        Me.TBcodedtitle20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle20.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle20.Location = New System.Drawing.Point(298, 268)
        Me.TBcodedtitle20.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle20.Name = "TBcodedtitle20"
        Me.TBcodedtitle20.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle20.TabIndex = 9
        '
        'TBcodedcode21
        '
        Me.TBcodedcode21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode21.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode21.Location = New System.Drawing.Point(170, 310)
        Me.TBcodedcode21.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode21.Name = "TBcodedcode21"
        Me.TBcodedcode21.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode21.TabIndex = 10
        '
        'TBcodedtitle21
        '
        Me.TBcodedtitle21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle21.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle21.Location = New System.Drawing.Point(298, 310)
        Me.TBcodedtitle21.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle21.Name = "TBcodedtitle21"
        Me.TBcodedtitle21.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle21.TabIndex = 11
        '
        'TBcodedcode22
        '
        Me.TBcodedcode22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode22.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode22.Location = New System.Drawing.Point(170, 351)
        Me.TBcodedcode22.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode22.Name = "TBcodedcode22"
        Me.TBcodedcode22.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode22.TabIndex = 12
        '
        'TBcodedtitle22
        '
        Me.TBcodedtitle22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle22.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle22.Location = New System.Drawing.Point(298, 351)
        Me.TBcodedtitle22.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle22.Name = "TBcodedtitle22"
        Me.TBcodedtitle22.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle22.TabIndex = 13
        '
        'TBcodedcode23
        '
        Me.TBcodedcode23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode23.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode23.Location = New System.Drawing.Point(170, 392)
        Me.TBcodedcode23.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode23.Name = "TBcodedcode23"
        Me.TBcodedcode23.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode23.TabIndex = 14
        '
        'TBcodedtitle23
        '
        Me.TBcodedtitle23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle23.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle23.Location = New System.Drawing.Point(298, 392)
        Me.TBcodedtitle23.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle23.Name = "TBcodedtitle23"
        Me.TBcodedtitle23.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle23.TabIndex = 15
        '
        'TBcodedcode24
        '
        Me.TBcodedcode24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode24.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode24.Location = New System.Drawing.Point(170, 434)
        Me.TBcodedcode24.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode24.Name = "TBcodedcode24"
        Me.TBcodedcode24.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode24.TabIndex = 16
        '
        'TBcodedtitle24
        '
        Me.TBcodedtitle24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle24.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle24.Location = New System.Drawing.Point(298, 434)
        Me.TBcodedtitle24.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle24.Name = "TBcodedtitle24"
        Me.TBcodedtitle24.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle24.TabIndex = 17
        '
        'TBcodedcode25
        '
        Me.TBcodedcode25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode25.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode25.Location = New System.Drawing.Point(170, 476)
        Me.TBcodedcode25.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode25.Name = "TBcodedcode25"
        Me.TBcodedcode25.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode25.TabIndex = 18
        '
        'TBcodedtitle25
        '
        Me.TBcodedtitle25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle25.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle25.Location = New System.Drawing.Point(298, 476)
        Me.TBcodedtitle25.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle25.Name = "TBcodedtitle25"
        Me.TBcodedtitle25.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle25.TabIndex = 19
        '
        'TBcodedcode26
        '
        Me.TBcodedcode26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode26.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode26.Location = New System.Drawing.Point(170, 517)
        Me.TBcodedcode26.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode26.Name = "TBcodedcode26"
        Me.TBcodedcode26.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode26.TabIndex = 20
        '
        'TBcodedtitle26
        '
        Me.TBcodedtitle26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle26.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle26.Location = New System.Drawing.Point(298, 517)
        Me.TBcodedtitle26.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle26.Name = "TBcodedtitle26"
        Me.TBcodedtitle26.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle26.TabIndex = 21
        '
        'TBcodedcode27
        '
        Me.TBcodedcode27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode27.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode27.Location = New System.Drawing.Point(170, 558)
        Me.TBcodedcode27.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode27.Name = "TBcodedcode27"
        Me.TBcodedcode27.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode27.TabIndex = 22
        '
        'TBcodedtitle27
        '
        Me.TBcodedtitle27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle27.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle27.Location = New System.Drawing.Point(298, 558)
        Me.TBcodedtitle27.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle27.Name = "TBcodedtitle27"
        Me.TBcodedtitle27.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle27.TabIndex = 23
        '
        'TBcodedcode28
        '
        Me.TBcodedcode28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode28.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode28.Location = New System.Drawing.Point(170, 600)
        Me.TBcodedcode28.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode28.Name = "TBcodedcode28"
        Me.TBcodedcode28.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode28.TabIndex = 24
        '
        'TBcodedtitle28
        '
        Me.TBcodedtitle28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle28.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle28.Location = New System.Drawing.Point(298, 600)
        Me.TBcodedtitle28.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle28.Name = "TBcodedtitle28"
        Me.TBcodedtitle28.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle28.TabIndex = 25
        '
        'TBcodedcode29
        '
        Me.TBcodedcode29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode29.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode29.Location = New System.Drawing.Point(170, 642)
        Me.TBcodedcode29.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode29.Name = "TBcodedcode29"
        Me.TBcodedcode29.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode29.TabIndex = 26
        '
        'TBcodedtitle29
        '
        Me.TBcodedtitle29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle29.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle29.Location = New System.Drawing.Point(298, 642)
        Me.TBcodedtitle29.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle29.Name = "TBcodedtitle29"
        Me.TBcodedtitle29.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle29.TabIndex = 27
        '
        'TBcodedcode30
        '
        Me.TBcodedcode30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode30.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedcode30.Location = New System.Drawing.Point(170, 683)
        Me.TBcodedcode30.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode30.Name = "TBcodedcode30"
        Me.TBcodedcode30.Size = New System.Drawing.Size(102, 31)
        Me.TBcodedcode30.TabIndex = 28
        '
        'TBcodedtitle30
        '
        Me.TBcodedtitle30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedtitle30.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TBcodedtitle30.Location = New System.Drawing.Point(298, 683)
        Me.TBcodedtitle30.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedtitle30.Name = "TBcodedtitle30"
        Me.TBcodedtitle30.Size = New System.Drawing.Size(389, 31)
        Me.TBcodedtitle30.TabIndex = 29
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(165, 71)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 25)
        Me.Label1.TabIndex = 444
        Me.Label1.Text = "For this code:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(294, 71)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 25)
        Me.Label2.TabIndex = 445
        Me.Label2.Text = "Use this title:"
        '
        'FormCodeDefinitions1More
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(938, 820)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TBcodedcode16)
        Me.Controls.Add(Me.TBcodedtitle16)
        Me.Controls.Add(Me.TBcodedcode17)
        Me.Controls.Add(Me.TBcodedtitle17)
        Me.Controls.Add(Me.TBcodedcode18)
        Me.Controls.Add(Me.TBcodedtitle18)
        Me.Controls.Add(Me.TBcodedcode19)
        Me.Controls.Add(Me.TBcodedtitle19)
        Me.Controls.Add(Me.TBcodedcode20)
        Me.Controls.Add(Me.TBcodedtitle20)
        Me.Controls.Add(Me.TBcodedcode21)
        Me.Controls.Add(Me.TBcodedtitle21)
        Me.Controls.Add(Me.TBcodedcode22)
        Me.Controls.Add(Me.TBcodedtitle22)
        Me.Controls.Add(Me.TBcodedcode23)
        Me.Controls.Add(Me.TBcodedtitle23)
        Me.Controls.Add(Me.TBcodedcode24)
        Me.Controls.Add(Me.TBcodedtitle24)
        Me.Controls.Add(Me.TBcodedcode25)
        Me.Controls.Add(Me.TBcodedtitle25)
        Me.Controls.Add(Me.TBcodedcode26)
        Me.Controls.Add(Me.TBcodedtitle26)
        Me.Controls.Add(Me.TBcodedcode27)
        Me.Controls.Add(Me.TBcodedtitle27)
        Me.Controls.Add(Me.TBcodedcode28)
        Me.Controls.Add(Me.TBcodedtitle28)
        Me.Controls.Add(Me.TBcodedcode29)
        Me.Controls.Add(Me.TBcodedtitle29)
        Me.Controls.Add(Me.TBcodedcode30)
        Me.Controls.Add(Me.TBcodedtitle30)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormCodeDefinitions1More"
        Me.Text = "  "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WIZBACKBUTTON As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents TBcodedcode16 As TextBox
    Friend WithEvents TBcodedtitle16 As TextBox
    Friend WithEvents TBcodedcode17 As TextBox
    Friend WithEvents TBcodedtitle17 As TextBox
    Friend WithEvents TBcodedcode18 As TextBox
    Friend WithEvents TBcodedtitle18 As TextBox
    Friend WithEvents TBcodedcode19 As TextBox
    Friend WithEvents TBcodedtitle19 As TextBox
    Friend WithEvents TBcodedcode20 As TextBox
    Friend WithEvents TBcodedtitle20 As TextBox
    Friend WithEvents TBcodedcode21 As TextBox
    Friend WithEvents TBcodedtitle21 As TextBox
    Friend WithEvents TBcodedcode22 As TextBox
    Friend WithEvents TBcodedtitle22 As TextBox
    Friend WithEvents TBcodedcode23 As TextBox
    Friend WithEvents TBcodedtitle23 As TextBox
    Friend WithEvents TBcodedcode24 As TextBox
    Friend WithEvents TBcodedtitle24 As TextBox
    Friend WithEvents TBcodedcode25 As TextBox
    Friend WithEvents TBcodedtitle25 As TextBox
    Friend WithEvents TBcodedcode26 As TextBox
    Friend WithEvents TBcodedtitle26 As TextBox
    Friend WithEvents TBcodedcode27 As TextBox
    Friend WithEvents TBcodedtitle27 As TextBox
    Friend WithEvents TBcodedcode28 As TextBox
    Friend WithEvents TBcodedtitle28 As TextBox
    Friend WithEvents TBcodedcode29 As TextBox
    Friend WithEvents TBcodedtitle29 As TextBox
    Friend WithEvents TBcodedcode30 As TextBox
    Friend WithEvents TBcodedtitle30 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
End Class
