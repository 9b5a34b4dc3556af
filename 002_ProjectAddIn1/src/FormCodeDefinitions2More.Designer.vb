<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCodeDefinitions2More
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCodeDefinitions2More))
        Me.WIZBACKBUTTON = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.UPDOWNToolbox30 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox29 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox28 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox27 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox26 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow30 = New System.Windows.Forms.NumericUpDown()
        Me.CBcodedsymbology30 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode30 = New System.Windows.Forms.TextBox()
        Me.UPDOWNMilestonesRow29 = New System.Windows.Forms.NumericUpDown()
        Me.CBcodedsymbology29 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode29 = New System.Windows.Forms.TextBox()
        Me.UPDOWNMilestonesRow28 = New System.Windows.Forms.NumericUpDown()
        Me.CBcodedsymbology28 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode28 = New System.Windows.Forms.TextBox()
        Me.UPDOWNMilestonesRow27 = New System.Windows.Forms.NumericUpDown()
        Me.CBcodedsymbology27 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode27 = New System.Windows.Forms.TextBox()
        Me.UPDOWNMilestonesRow26 = New System.Windows.Forms.NumericUpDown()
        Me.CBcodedsymbology26 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode26 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UPDOWNToolbox25 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox24 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox23 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox22 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox21 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox20 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox19 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox18 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox17 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNToolbox16 = New System.Windows.Forms.NumericUpDown()
        Me.UPDOWNMilestonesRow25 = New System.Windows.Forms.NumericUpDown()
        Me.CBcodedsymbology25 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode25 = New System.Windows.Forms.TextBox()
        Me.UPDOWNMilestonesRow24 = New System.Windows.Forms.NumericUpDown()
        Me.CBcodedsymbology24 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode24 = New System.Windows.Forms.TextBox()
        Me.UPDOWNMilestonesRow23 = New System.Windows.Forms.NumericUpDown()
        Me.CBcodedsymbology23 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode23 = New System.Windows.Forms.TextBox()
        Me.UPDOWNMilestonesRow22 = New System.Windows.Forms.NumericUpDown()
        Me.CBcodedsymbology22 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode22 = New System.Windows.Forms.TextBox()
        Me.UPDOWNMilestonesRow21 = New System.Windows.Forms.NumericUpDown()
        Me.CBcodedsymbology21 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode21 = New System.Windows.Forms.TextBox()
        Me.UPDOWNMilestonesRow20 = New System.Windows.Forms.NumericUpDown()
        Me.CBcodedsymbology20 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode20 = New System.Windows.Forms.TextBox()
        Me.UPDOWNMilestonesRow19 = New System.Windows.Forms.NumericUpDown()
        Me.CBcodedsymbology19 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode19 = New System.Windows.Forms.TextBox()
        Me.UPDOWNMilestonesRow18 = New System.Windows.Forms.NumericUpDown()
        Me.CBcodedsymbology18 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode18 = New System.Windows.Forms.TextBox()
        Me.UPDOWNMilestonesRow17 = New System.Windows.Forms.NumericUpDown()
        Me.CBcodedsymbology17 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode17 = New System.Windows.Forms.TextBox()
        Me.UPDOWNMilestonesRow16 = New System.Windows.Forms.NumericUpDown()
        Me.CBcodedsymbology16 = New System.Windows.Forms.ComboBox()
        Me.TBcodedcode16 = New System.Windows.Forms.TextBox()
        Me.PICComboRow30 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow29 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow28 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow27 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow26 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow25 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow24 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow23 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow22 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow21 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow20 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow19 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow18 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow17 = New System.Windows.Forms.PictureBox()
        Me.PICComboRow16 = New System.Windows.Forms.PictureBox()
        CType(Me.UPDOWNToolbox30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNToolbox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDOWNMilestonesRow16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PICComboRow16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WIZBACKBUTTON
        '
        Me.WIZBACKBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZBACKBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZBACKBUTTON.Location = New System.Drawing.Point(423, 800)
        Me.WIZBACKBUTTON.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WIZBACKBUTTON.Name = "WIZBACKBUTTON"
        Me.WIZBACKBUTTON.Size = New System.Drawing.Size(92, 45)
        Me.WIZBACKBUTTON.TabIndex = 60
        Me.WIZBACKBUTTON.Text = "back"
        Me.WIZBACKBUTTON.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Calibri", 15.75!)
        Me.Label12.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label12.Location = New System.Drawing.Point(80, 18)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(792, 39)
        Me.Label12.TabIndex = 641
        Me.Label12.Text = "Project to Milestones Wizard - Set up more swimlane codes"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'UPDOWNToolbox30
        '
        Me.UPDOWNToolbox30.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox30.Location = New System.Drawing.Point(568, 732)
        Me.UPDOWNToolbox30.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox30.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox30.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox30.Name = "UPDOWNToolbox30"
        Me.UPDOWNToolbox30.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox30.TabIndex = 59
        Me.UPDOWNToolbox30.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox29
        '
        Me.UPDOWNToolbox29.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox29.Location = New System.Drawing.Point(568, 689)
        Me.UPDOWNToolbox29.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox29.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox29.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox29.Name = "UPDOWNToolbox29"
        Me.UPDOWNToolbox29.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox29.TabIndex = 55
        Me.UPDOWNToolbox29.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox28
        '
        Me.UPDOWNToolbox28.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox28.Location = New System.Drawing.Point(568, 646)
        Me.UPDOWNToolbox28.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox28.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox28.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox28.Name = "UPDOWNToolbox28"
        Me.UPDOWNToolbox28.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox28.TabIndex = 51
        Me.UPDOWNToolbox28.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox27
        '
        Me.UPDOWNToolbox27.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox27.Location = New System.Drawing.Point(568, 603)
        Me.UPDOWNToolbox27.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox27.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox27.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox27.Name = "UPDOWNToolbox27"
        Me.UPDOWNToolbox27.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox27.TabIndex = 47
        Me.UPDOWNToolbox27.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox26
        '
        Me.UPDOWNToolbox26.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox26.Location = New System.Drawing.Point(568, 560)
        Me.UPDOWNToolbox26.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox26.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox26.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox26.Name = "UPDOWNToolbox26"
        Me.UPDOWNToolbox26.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox26.TabIndex = 43
        Me.UPDOWNToolbox26.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNMilestonesRow30
        '
        Me.UPDOWNMilestonesRow30.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow30.Location = New System.Drawing.Point(264, 732)
        Me.UPDOWNMilestonesRow30.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow30.Name = "UPDOWNMilestonesRow30"
        Me.UPDOWNMilestonesRow30.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow30.TabIndex = 57
        '
        'CBcodedsymbology30
        '
        Me.CBcodedsymbology30.FormattingEnabled = True
        Me.CBcodedsymbology30.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology30.Location = New System.Drawing.Point(351, 734)
        Me.CBcodedsymbology30.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology30.Name = "CBcodedsymbology30"
        Me.CBcodedsymbology30.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology30.TabIndex = 58
        Me.CBcodedsymbology30.Text = "Milestone: Finish"
        '
        'TBcodedcode30
        '
        Me.TBcodedcode30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode30.Location = New System.Drawing.Point(132, 734)
        Me.TBcodedcode30.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode30.Name = "TBcodedcode30"
        Me.TBcodedcode30.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode30.TabIndex = 56
        '
        'UPDOWNMilestonesRow29
        '
        Me.UPDOWNMilestonesRow29.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow29.Location = New System.Drawing.Point(264, 689)
        Me.UPDOWNMilestonesRow29.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow29.Name = "UPDOWNMilestonesRow29"
        Me.UPDOWNMilestonesRow29.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow29.TabIndex = 53
        '
        'CBcodedsymbology29
        '
        Me.CBcodedsymbology29.FormattingEnabled = True
        Me.CBcodedsymbology29.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology29.Location = New System.Drawing.Point(351, 691)
        Me.CBcodedsymbology29.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology29.Name = "CBcodedsymbology29"
        Me.CBcodedsymbology29.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology29.TabIndex = 54
        Me.CBcodedsymbology29.Text = "Milestone: Finish"
        '
        'TBcodedcode29
        '
        Me.TBcodedcode29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode29.Location = New System.Drawing.Point(132, 691)
        Me.TBcodedcode29.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode29.Name = "TBcodedcode29"
        Me.TBcodedcode29.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode29.TabIndex = 52
        '
        'UPDOWNMilestonesRow28
        '
        Me.UPDOWNMilestonesRow28.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow28.Location = New System.Drawing.Point(264, 646)
        Me.UPDOWNMilestonesRow28.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow28.Name = "UPDOWNMilestonesRow28"
        Me.UPDOWNMilestonesRow28.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow28.TabIndex = 49
        '
        'CBcodedsymbology28
        '
        Me.CBcodedsymbology28.FormattingEnabled = True
        Me.CBcodedsymbology28.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology28.Location = New System.Drawing.Point(351, 648)
        Me.CBcodedsymbology28.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology28.Name = "CBcodedsymbology28"
        Me.CBcodedsymbology28.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology28.TabIndex = 50
        Me.CBcodedsymbology28.Text = "Milestone: Finish"
        '
        'TBcodedcode28
        '
        Me.TBcodedcode28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode28.Location = New System.Drawing.Point(132, 648)
        Me.TBcodedcode28.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode28.Name = "TBcodedcode28"
        Me.TBcodedcode28.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode28.TabIndex = 48
        '
        'UPDOWNMilestonesRow27
        '
        Me.UPDOWNMilestonesRow27.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow27.Location = New System.Drawing.Point(264, 603)
        Me.UPDOWNMilestonesRow27.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow27.Name = "UPDOWNMilestonesRow27"
        Me.UPDOWNMilestonesRow27.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow27.TabIndex = 45
        '
        'CBcodedsymbology27
        '
        Me.CBcodedsymbology27.FormattingEnabled = True
        Me.CBcodedsymbology27.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology27.Location = New System.Drawing.Point(351, 605)
        Me.CBcodedsymbology27.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology27.Name = "CBcodedsymbology27"
        Me.CBcodedsymbology27.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology27.TabIndex = 46
        Me.CBcodedsymbology27.Text = "Milestone: Finish"
        '
        'TBcodedcode27
        '
        Me.TBcodedcode27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode27.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode27.Location = New System.Drawing.Point(132, 605)
        Me.TBcodedcode27.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode27.Name = "TBcodedcode27"
        Me.TBcodedcode27.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode27.TabIndex = 44
        '
        'UPDOWNMilestonesRow26
        '
        Me.UPDOWNMilestonesRow26.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow26.Location = New System.Drawing.Point(264, 560)
        Me.UPDOWNMilestonesRow26.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow26.Name = "UPDOWNMilestonesRow26"
        Me.UPDOWNMilestonesRow26.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow26.TabIndex = 41
        '
        'CBcodedsymbology26
        '
        Me.CBcodedsymbology26.FormattingEnabled = True
        Me.CBcodedsymbology26.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology26.Location = New System.Drawing.Point(351, 562)
        Me.CBcodedsymbology26.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology26.Name = "CBcodedsymbology26"
        Me.CBcodedsymbology26.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology26.TabIndex = 42
        Me.CBcodedsymbology26.Text = "Milestone: Finish"
        '
        'TBcodedcode26
        '
        Me.TBcodedcode26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode26.Location = New System.Drawing.Point(132, 562)
        Me.TBcodedcode26.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode26.Name = "TBcodedcode26"
        Me.TBcodedcode26.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode26.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(564, 102)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 24)
        Me.Label2.TabIndex = 615
        Me.Label2.Text = "Toolbox Row:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(260, 100)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 24)
        Me.Label3.TabIndex = 614
        Me.Label3.Text = "Row:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label4.Location = New System.Drawing.Point(346, 102)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 24)
        Me.Label4.TabIndex = 613
        Me.Label4.Text = "Symbology:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(128, 102)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 24)
        Me.Label1.TabIndex = 612
        Me.Label1.Text = "For this code:"
        '
        'UPDOWNToolbox25
        '
        Me.UPDOWNToolbox25.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox25.Location = New System.Drawing.Point(568, 517)
        Me.UPDOWNToolbox25.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox25.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox25.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox25.Name = "UPDOWNToolbox25"
        Me.UPDOWNToolbox25.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox25.TabIndex = 39
        Me.UPDOWNToolbox25.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox24
        '
        Me.UPDOWNToolbox24.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox24.Location = New System.Drawing.Point(568, 474)
        Me.UPDOWNToolbox24.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox24.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox24.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox24.Name = "UPDOWNToolbox24"
        Me.UPDOWNToolbox24.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox24.TabIndex = 35
        Me.UPDOWNToolbox24.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox23
        '
        Me.UPDOWNToolbox23.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox23.Location = New System.Drawing.Point(568, 431)
        Me.UPDOWNToolbox23.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox23.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox23.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox23.Name = "UPDOWNToolbox23"
        Me.UPDOWNToolbox23.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox23.TabIndex = 31
        Me.UPDOWNToolbox23.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox22
        '
        Me.UPDOWNToolbox22.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox22.Location = New System.Drawing.Point(568, 388)
        Me.UPDOWNToolbox22.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox22.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox22.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox22.Name = "UPDOWNToolbox22"
        Me.UPDOWNToolbox22.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox22.TabIndex = 27
        Me.UPDOWNToolbox22.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox21
        '
        Me.UPDOWNToolbox21.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox21.Location = New System.Drawing.Point(568, 343)
        Me.UPDOWNToolbox21.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox21.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox21.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox21.Name = "UPDOWNToolbox21"
        Me.UPDOWNToolbox21.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox21.TabIndex = 23
        Me.UPDOWNToolbox21.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox20
        '
        Me.UPDOWNToolbox20.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox20.Location = New System.Drawing.Point(568, 302)
        Me.UPDOWNToolbox20.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox20.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox20.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox20.Name = "UPDOWNToolbox20"
        Me.UPDOWNToolbox20.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox20.TabIndex = 19
        Me.UPDOWNToolbox20.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox19
        '
        Me.UPDOWNToolbox19.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox19.Location = New System.Drawing.Point(568, 258)
        Me.UPDOWNToolbox19.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox19.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox19.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox19.Name = "UPDOWNToolbox19"
        Me.UPDOWNToolbox19.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox19.TabIndex = 15
        Me.UPDOWNToolbox19.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox18
        '
        Me.UPDOWNToolbox18.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox18.Location = New System.Drawing.Point(568, 215)
        Me.UPDOWNToolbox18.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox18.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox18.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox18.Name = "UPDOWNToolbox18"
        Me.UPDOWNToolbox18.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox18.TabIndex = 11
        Me.UPDOWNToolbox18.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox17
        '
        Me.UPDOWNToolbox17.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox17.Location = New System.Drawing.Point(568, 172)
        Me.UPDOWNToolbox17.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox17.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox17.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox17.Name = "UPDOWNToolbox17"
        Me.UPDOWNToolbox17.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox17.TabIndex = 7
        Me.UPDOWNToolbox17.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNToolbox16
        '
        Me.UPDOWNToolbox16.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNToolbox16.Location = New System.Drawing.Point(568, 129)
        Me.UPDOWNToolbox16.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNToolbox16.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.UPDOWNToolbox16.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDOWNToolbox16.Name = "UPDOWNToolbox16"
        Me.UPDOWNToolbox16.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNToolbox16.TabIndex = 3
        Me.UPDOWNToolbox16.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDOWNMilestonesRow25
        '
        Me.UPDOWNMilestonesRow25.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow25.Location = New System.Drawing.Point(264, 517)
        Me.UPDOWNMilestonesRow25.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow25.Name = "UPDOWNMilestonesRow25"
        Me.UPDOWNMilestonesRow25.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow25.TabIndex = 37
        '
        'CBcodedsymbology25
        '
        Me.CBcodedsymbology25.FormattingEnabled = True
        Me.CBcodedsymbology25.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology25.Location = New System.Drawing.Point(351, 518)
        Me.CBcodedsymbology25.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology25.Name = "CBcodedsymbology25"
        Me.CBcodedsymbology25.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology25.TabIndex = 38
        Me.CBcodedsymbology25.Text = "Milestone: Finish"
        '
        'TBcodedcode25
        '
        Me.TBcodedcode25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode25.Location = New System.Drawing.Point(132, 518)
        Me.TBcodedcode25.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode25.Name = "TBcodedcode25"
        Me.TBcodedcode25.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode25.TabIndex = 36
        '
        'UPDOWNMilestonesRow24
        '
        Me.UPDOWNMilestonesRow24.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow24.Location = New System.Drawing.Point(264, 474)
        Me.UPDOWNMilestonesRow24.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow24.Name = "UPDOWNMilestonesRow24"
        Me.UPDOWNMilestonesRow24.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow24.TabIndex = 33
        '
        'CBcodedsymbology24
        '
        Me.CBcodedsymbology24.FormattingEnabled = True
        Me.CBcodedsymbology24.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology24.Location = New System.Drawing.Point(351, 475)
        Me.CBcodedsymbology24.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology24.Name = "CBcodedsymbology24"
        Me.CBcodedsymbology24.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology24.TabIndex = 34
        Me.CBcodedsymbology24.Text = "Milestone: Finish"
        '
        'TBcodedcode24
        '
        Me.TBcodedcode24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode24.Location = New System.Drawing.Point(132, 475)
        Me.TBcodedcode24.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode24.Name = "TBcodedcode24"
        Me.TBcodedcode24.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode24.TabIndex = 32
        '
        'UPDOWNMilestonesRow23
        '
        Me.UPDOWNMilestonesRow23.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow23.Location = New System.Drawing.Point(264, 431)
        Me.UPDOWNMilestonesRow23.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow23.Name = "UPDOWNMilestonesRow23"
        Me.UPDOWNMilestonesRow23.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow23.TabIndex = 29
        '
        'CBcodedsymbology23
        '
        Me.CBcodedsymbology23.FormattingEnabled = True
        Me.CBcodedsymbology23.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology23.Location = New System.Drawing.Point(351, 432)
        Me.CBcodedsymbology23.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology23.Name = "CBcodedsymbology23"
        Me.CBcodedsymbology23.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology23.TabIndex = 30
        Me.CBcodedsymbology23.Text = "Milestone: Finish"
        '
        'TBcodedcode23
        '
        Me.TBcodedcode23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode23.Location = New System.Drawing.Point(132, 432)
        Me.TBcodedcode23.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode23.Name = "TBcodedcode23"
        Me.TBcodedcode23.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode23.TabIndex = 28
        '
        'UPDOWNMilestonesRow22
        '
        Me.UPDOWNMilestonesRow22.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow22.Location = New System.Drawing.Point(264, 388)
        Me.UPDOWNMilestonesRow22.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow22.Name = "UPDOWNMilestonesRow22"
        Me.UPDOWNMilestonesRow22.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow22.TabIndex = 25
        '
        'CBcodedsymbology22
        '
        Me.CBcodedsymbology22.FormattingEnabled = True
        Me.CBcodedsymbology22.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology22.Location = New System.Drawing.Point(351, 389)
        Me.CBcodedsymbology22.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology22.Name = "CBcodedsymbology22"
        Me.CBcodedsymbology22.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology22.TabIndex = 26
        Me.CBcodedsymbology22.Text = "Milestone: Finish"
        '
        'TBcodedcode22
        '
        Me.TBcodedcode22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode22.Location = New System.Drawing.Point(132, 389)
        Me.TBcodedcode22.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode22.Name = "TBcodedcode22"
        Me.TBcodedcode22.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode22.TabIndex = 24
        '
        'UPDOWNMilestonesRow21
        '
        Me.UPDOWNMilestonesRow21.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow21.Location = New System.Drawing.Point(264, 343)
        Me.UPDOWNMilestonesRow21.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow21.Name = "UPDOWNMilestonesRow21"
        Me.UPDOWNMilestonesRow21.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow21.TabIndex = 21
        '
        'CBcodedsymbology21
        '
        Me.CBcodedsymbology21.FormattingEnabled = True
        Me.CBcodedsymbology21.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology21.Location = New System.Drawing.Point(351, 345)
        Me.CBcodedsymbology21.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology21.Name = "CBcodedsymbology21"
        Me.CBcodedsymbology21.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology21.TabIndex = 22
        Me.CBcodedsymbology21.Text = "Milestone: Finish"
        '
        'TBcodedcode21
        '
        Me.TBcodedcode21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode21.Location = New System.Drawing.Point(132, 345)
        Me.TBcodedcode21.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode21.Name = "TBcodedcode21"
        Me.TBcodedcode21.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode21.TabIndex = 20
        '
        'UPDOWNMilestonesRow20
        '
        Me.UPDOWNMilestonesRow20.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow20.Location = New System.Drawing.Point(264, 302)
        Me.UPDOWNMilestonesRow20.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow20.Name = "UPDOWNMilestonesRow20"
        Me.UPDOWNMilestonesRow20.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow20.TabIndex = 17
        '
        'CBcodedsymbology20
        '
        Me.CBcodedsymbology20.FormattingEnabled = True
        Me.CBcodedsymbology20.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology20.Location = New System.Drawing.Point(351, 303)
        Me.CBcodedsymbology20.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology20.Name = "CBcodedsymbology20"
        Me.CBcodedsymbology20.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology20.TabIndex = 18
        Me.CBcodedsymbology20.Text = "Milestone: Finish"
        '
        'TBcodedcode20
        '
        Me.TBcodedcode20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode20.Location = New System.Drawing.Point(132, 303)
        Me.TBcodedcode20.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode20.Name = "TBcodedcode20"
        Me.TBcodedcode20.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode20.TabIndex = 16
        '
        'UPDOWNMilestonesRow19
        '
        Me.UPDOWNMilestonesRow19.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow19.Location = New System.Drawing.Point(264, 258)
        Me.UPDOWNMilestonesRow19.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow19.Name = "UPDOWNMilestonesRow19"
        Me.UPDOWNMilestonesRow19.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow19.TabIndex = 13
        '
        'CBcodedsymbology19
        '
        Me.CBcodedsymbology19.FormattingEnabled = True
        Me.CBcodedsymbology19.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology19.Location = New System.Drawing.Point(351, 260)
        Me.CBcodedsymbology19.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology19.Name = "CBcodedsymbology19"
        Me.CBcodedsymbology19.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology19.TabIndex = 14
        Me.CBcodedsymbology19.Text = "Milestone: Finish"
        '
        'TBcodedcode19
        '
        Me.TBcodedcode19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode19.Location = New System.Drawing.Point(132, 260)
        Me.TBcodedcode19.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode19.Name = "TBcodedcode19"
        Me.TBcodedcode19.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode19.TabIndex = 12
        '
        'UPDOWNMilestonesRow18
        '
        Me.UPDOWNMilestonesRow18.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow18.Location = New System.Drawing.Point(264, 215)
        Me.UPDOWNMilestonesRow18.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow18.Name = "UPDOWNMilestonesRow18"
        Me.UPDOWNMilestonesRow18.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow18.TabIndex = 9
        '
        'CBcodedsymbology18
        '
        Me.CBcodedsymbology18.FormattingEnabled = True
        Me.CBcodedsymbology18.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology18.Location = New System.Drawing.Point(351, 217)
        Me.CBcodedsymbology18.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology18.Name = "CBcodedsymbology18"
        Me.CBcodedsymbology18.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology18.TabIndex = 10
        Me.CBcodedsymbology18.Text = "Milestone: Finish"
        '
        'TBcodedcode18
        '
        Me.TBcodedcode18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode18.Location = New System.Drawing.Point(132, 217)
        Me.TBcodedcode18.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode18.Name = "TBcodedcode18"
        Me.TBcodedcode18.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode18.TabIndex = 8
        '
        'UPDOWNMilestonesRow17
        '
        Me.UPDOWNMilestonesRow17.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow17.Location = New System.Drawing.Point(264, 172)
        Me.UPDOWNMilestonesRow17.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow17.Name = "UPDOWNMilestonesRow17"
        Me.UPDOWNMilestonesRow17.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow17.TabIndex = 5
        '
        'CBcodedsymbology17
        '
        Me.CBcodedsymbology17.FormattingEnabled = True
        Me.CBcodedsymbology17.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology17.Location = New System.Drawing.Point(351, 174)
        Me.CBcodedsymbology17.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology17.Name = "CBcodedsymbology17"
        Me.CBcodedsymbology17.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology17.TabIndex = 6
        Me.CBcodedsymbology17.Text = "Milestone: Finish"
        '
        'TBcodedcode17
        '
        Me.TBcodedcode17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode17.Location = New System.Drawing.Point(132, 174)
        Me.TBcodedcode17.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode17.Name = "TBcodedcode17"
        Me.TBcodedcode17.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode17.TabIndex = 4
        '
        'UPDOWNMilestonesRow16
        '
        Me.UPDOWNMilestonesRow16.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UPDOWNMilestonesRow16.Location = New System.Drawing.Point(264, 129)
        Me.UPDOWNMilestonesRow16.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UPDOWNMilestonesRow16.Name = "UPDOWNMilestonesRow16"
        Me.UPDOWNMilestonesRow16.Size = New System.Drawing.Size(60, 31)
        Me.UPDOWNMilestonesRow16.TabIndex = 1
        '
        'CBcodedsymbology16
        '
        Me.CBcodedsymbology16.FormattingEnabled = True
        Me.CBcodedsymbology16.Items.AddRange(New Object() {"Milestone: Finish", "Milestone: Start", "Milestone: Start and Finish", "Milestones: S+F and BS+BF", "Bar: S+F", "Bar: BS+BF", "Bar: F with Slip", "Bars: S+F and BS+BF", "Bar: S+F with Status", "Bar: S+F with Slips", "Bar: BS+BF with Slips"})
        Me.CBcodedsymbology16.Location = New System.Drawing.Point(351, 131)
        Me.CBcodedsymbology16.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CBcodedsymbology16.Name = "CBcodedsymbology16"
        Me.CBcodedsymbology16.Size = New System.Drawing.Size(180, 28)
        Me.CBcodedsymbology16.TabIndex = 2
        Me.CBcodedsymbology16.Text = "Milestone: Finish"
        '
        'TBcodedcode16
        '
        Me.TBcodedcode16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBcodedcode16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcodedcode16.Location = New System.Drawing.Point(132, 131)
        Me.TBcodedcode16.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TBcodedcode16.Name = "TBcodedcode16"
        Me.TBcodedcode16.Size = New System.Drawing.Size(102, 28)
        Me.TBcodedcode16.TabIndex = 0
        '
        'PICComboRow30
        '
        Me.PICComboRow30.Location = New System.Drawing.Point(663, 734)
        Me.PICComboRow30.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow30.Name = "PICComboRow30"
        Me.PICComboRow30.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow30.TabIndex = 640
        Me.PICComboRow30.TabStop = False
        '
        'PICComboRow29
        '
        Me.PICComboRow29.Location = New System.Drawing.Point(663, 691)
        Me.PICComboRow29.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow29.Name = "PICComboRow29"
        Me.PICComboRow29.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow29.TabIndex = 639
        Me.PICComboRow29.TabStop = False
        '
        'PICComboRow28
        '
        Me.PICComboRow28.Location = New System.Drawing.Point(663, 648)
        Me.PICComboRow28.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow28.Name = "PICComboRow28"
        Me.PICComboRow28.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow28.TabIndex = 638
        Me.PICComboRow28.TabStop = False
        '
        'PICComboRow27
        '
        Me.PICComboRow27.Location = New System.Drawing.Point(663, 605)
        Me.PICComboRow27.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow27.Name = "PICComboRow27"
        Me.PICComboRow27.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow27.TabIndex = 637
        Me.PICComboRow27.TabStop = False
        '
        'PICComboRow26
        '
        Me.PICComboRow26.Location = New System.Drawing.Point(663, 562)
        Me.PICComboRow26.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow26.Name = "PICComboRow26"
        Me.PICComboRow26.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow26.TabIndex = 636
        Me.PICComboRow26.TabStop = False
        '
        'PICComboRow25
        '
        Me.PICComboRow25.Location = New System.Drawing.Point(663, 518)
        Me.PICComboRow25.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow25.Name = "PICComboRow25"
        Me.PICComboRow25.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow25.TabIndex = 611
        Me.PICComboRow25.TabStop = False
        '
        'PICComboRow24
        '
        Me.PICComboRow24.Location = New System.Drawing.Point(663, 475)
        Me.PICComboRow24.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow24.Name = "PICComboRow24"
        Me.PICComboRow24.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow24.TabIndex = 610
        Me.PICComboRow24.TabStop = False
        '
        'PICComboRow23
        '
        Me.PICComboRow23.Location = New System.Drawing.Point(663, 432)
        Me.PICComboRow23.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow23.Name = "PICComboRow23"
        Me.PICComboRow23.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow23.TabIndex = 609
        Me.PICComboRow23.TabStop = False
        '
        'PICComboRow22
        '
        Me.PICComboRow22.Location = New System.Drawing.Point(663, 389)
        Me.PICComboRow22.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow22.Name = "PICComboRow22"
        Me.PICComboRow22.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow22.TabIndex = 608
        Me.PICComboRow22.TabStop = False
        '
        'PICComboRow21
        '
        Me.PICComboRow21.Location = New System.Drawing.Point(663, 345)
        Me.PICComboRow21.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow21.Name = "PICComboRow21"
        Me.PICComboRow21.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow21.TabIndex = 607
        Me.PICComboRow21.TabStop = False
        '
        'PICComboRow20
        '
        Me.PICComboRow20.Location = New System.Drawing.Point(663, 303)
        Me.PICComboRow20.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow20.Name = "PICComboRow20"
        Me.PICComboRow20.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow20.TabIndex = 606
        Me.PICComboRow20.TabStop = False
        '
        'PICComboRow19
        '
        Me.PICComboRow19.Location = New System.Drawing.Point(663, 260)
        Me.PICComboRow19.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow19.Name = "PICComboRow19"
        Me.PICComboRow19.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow19.TabIndex = 605
        Me.PICComboRow19.TabStop = False
        '
        'PICComboRow18
        '
        Me.PICComboRow18.Location = New System.Drawing.Point(663, 217)
        Me.PICComboRow18.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow18.Name = "PICComboRow18"
        Me.PICComboRow18.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow18.TabIndex = 604
        Me.PICComboRow18.TabStop = False
        '
        'PICComboRow17
        '
        Me.PICComboRow17.Location = New System.Drawing.Point(663, 174)
        Me.PICComboRow17.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow17.Name = "PICComboRow17"
        Me.PICComboRow17.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow17.TabIndex = 603
        Me.PICComboRow17.TabStop = False
        '
        'PICComboRow16
        '
        Me.PICComboRow16.Location = New System.Drawing.Point(663, 131)
        Me.PICComboRow16.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PICComboRow16.Name = "PICComboRow16"
        Me.PICComboRow16.Size = New System.Drawing.Size(153, 31)
        Me.PICComboRow16.TabIndex = 602
        Me.PICComboRow16.TabStop = False
        '
        'FormCodeDefinitions2More
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(938, 862)
        Me.ControlBox = False
        Me.Controls.Add(Me.WIZBACKBUTTON)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.UPDOWNToolbox30)
        Me.Controls.Add(Me.UPDOWNToolbox29)
        Me.Controls.Add(Me.UPDOWNToolbox28)
        Me.Controls.Add(Me.UPDOWNToolbox27)
        Me.Controls.Add(Me.UPDOWNToolbox26)
        Me.Controls.Add(Me.PICComboRow30)
        Me.Controls.Add(Me.UPDOWNMilestonesRow30)
        Me.Controls.Add(Me.CBcodedsymbology30)
        Me.Controls.Add(Me.TBcodedcode30)
        Me.Controls.Add(Me.PICComboRow29)
        Me.Controls.Add(Me.UPDOWNMilestonesRow29)
        Me.Controls.Add(Me.CBcodedsymbology29)
        Me.Controls.Add(Me.TBcodedcode29)
        Me.Controls.Add(Me.PICComboRow28)
        Me.Controls.Add(Me.UPDOWNMilestonesRow28)
        Me.Controls.Add(Me.CBcodedsymbology28)
        Me.Controls.Add(Me.TBcodedcode28)
        Me.Controls.Add(Me.PICComboRow27)
        Me.Controls.Add(Me.UPDOWNMilestonesRow27)
        Me.Controls.Add(Me.CBcodedsymbology27)
        Me.Controls.Add(Me.TBcodedcode27)
        Me.Controls.Add(Me.PICComboRow26)
        Me.Controls.Add(Me.UPDOWNMilestonesRow26)
        Me.Controls.Add(Me.CBcodedsymbology26)
        Me.Controls.Add(Me.TBcodedcode26)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.UPDOWNToolbox25)
        Me.Controls.Add(Me.UPDOWNToolbox24)
        Me.Controls.Add(Me.UPDOWNToolbox23)
        Me.Controls.Add(Me.UPDOWNToolbox22)
        Me.Controls.Add(Me.UPDOWNToolbox21)
        Me.Controls.Add(Me.UPDOWNToolbox20)
        Me.Controls.Add(Me.UPDOWNToolbox19)
        Me.Controls.Add(Me.UPDOWNToolbox18)
        Me.Controls.Add(Me.UPDOWNToolbox17)
        Me.Controls.Add(Me.UPDOWNToolbox16)
        Me.Controls.Add(Me.PICComboRow25)
        Me.Controls.Add(Me.UPDOWNMilestonesRow25)
        Me.Controls.Add(Me.CBcodedsymbology25)
        Me.Controls.Add(Me.TBcodedcode25)
        Me.Controls.Add(Me.PICComboRow24)
        Me.Controls.Add(Me.UPDOWNMilestonesRow24)
        Me.Controls.Add(Me.CBcodedsymbology24)
        Me.Controls.Add(Me.TBcodedcode24)
        Me.Controls.Add(Me.PICComboRow23)
        Me.Controls.Add(Me.UPDOWNMilestonesRow23)
        Me.Controls.Add(Me.CBcodedsymbology23)
        Me.Controls.Add(Me.TBcodedcode23)
        Me.Controls.Add(Me.PICComboRow22)
        Me.Controls.Add(Me.UPDOWNMilestonesRow22)
        Me.Controls.Add(Me.CBcodedsymbology22)
        Me.Controls.Add(Me.TBcodedcode22)
        Me.Controls.Add(Me.PICComboRow21)
        Me.Controls.Add(Me.UPDOWNMilestonesRow21)
        Me.Controls.Add(Me.CBcodedsymbology21)
        Me.Controls.Add(Me.TBcodedcode21)
        Me.Controls.Add(Me.PICComboRow20)
        Me.Controls.Add(Me.UPDOWNMilestonesRow20)
        Me.Controls.Add(Me.CBcodedsymbology20)
        Me.Controls.Add(Me.TBcodedcode20)
        Me.Controls.Add(Me.PICComboRow19)
        Me.Controls.Add(Me.UPDOWNMilestonesRow19)
        Me.Controls.Add(Me.CBcodedsymbology19)
        Me.Controls.Add(Me.TBcodedcode19)
        Me.Controls.Add(Me.PICComboRow18)
        Me.Controls.Add(Me.UPDOWNMilestonesRow18)
        Me.Controls.Add(Me.CBcodedsymbology18)
        Me.Controls.Add(Me.TBcodedcode18)
        Me.Controls.Add(Me.PICComboRow17)
        Me.Controls.Add(Me.UPDOWNMilestonesRow17)
        Me.Controls.Add(Me.CBcodedsymbology17)
        Me.Controls.Add(Me.TBcodedcode17)
        Me.Controls.Add(Me.PICComboRow16)
        Me.Controls.Add(Me.UPDOWNMilestonesRow16)
        Me.Controls.Add(Me.CBcodedsymbology16)
        Me.Controls.Add(Me.TBcodedcode16)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormCodeDefinitions2More"
        Me.Text = "  "
        Me.TopMost = True
        CType(Me.UPDOWNToolbox30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNToolbox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDOWNMilestonesRow16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PICComboRow16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents WIZBACKBUTTON As Button
    Public WithEvents Label12 As Label
    Friend WithEvents UPDOWNToolbox30 As NumericUpDown
    Friend WithEvents UPDOWNToolbox29 As NumericUpDown
    Friend WithEvents UPDOWNToolbox28 As NumericUpDown
    Friend WithEvents UPDOWNToolbox27 As NumericUpDown
    Friend WithEvents UPDOWNToolbox26 As NumericUpDown
    Friend WithEvents PICComboRow30 As PictureBox
    Friend WithEvents UPDOWNMilestonesRow30 As NumericUpDown
    Friend WithEvents CBcodedsymbology30 As ComboBox
    Friend WithEvents TBcodedcode30 As TextBox
    Friend WithEvents PICComboRow29 As PictureBox
    Friend WithEvents UPDOWNMilestonesRow29 As NumericUpDown
    Friend WithEvents CBcodedsymbology29 As ComboBox
    Friend WithEvents TBcodedcode29 As TextBox
    Friend WithEvents PICComboRow28 As PictureBox
    Friend WithEvents UPDOWNMilestonesRow28 As NumericUpDown
    Friend WithEvents CBcodedsymbology28 As ComboBox
    Friend WithEvents TBcodedcode28 As TextBox
    Friend WithEvents PICComboRow27 As PictureBox
    Friend WithEvents UPDOWNMilestonesRow27 As NumericUpDown
    Friend WithEvents CBcodedsymbology27 As ComboBox
    Friend WithEvents TBcodedcode27 As TextBox
    Friend WithEvents PICComboRow26 As PictureBox
    Friend WithEvents UPDOWNMilestonesRow26 As NumericUpDown
    Friend WithEvents CBcodedsymbology26 As ComboBox
    Friend WithEvents TBcodedcode26 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents UPDOWNToolbox25 As NumericUpDown
    Friend WithEvents UPDOWNToolbox24 As NumericUpDown
    Friend WithEvents UPDOWNToolbox23 As NumericUpDown
    Friend WithEvents UPDOWNToolbox22 As NumericUpDown
    Friend WithEvents UPDOWNToolbox21 As NumericUpDown
    Friend WithEvents UPDOWNToolbox20 As NumericUpDown
    Friend WithEvents UPDOWNToolbox19 As NumericUpDown
    Friend WithEvents UPDOWNToolbox18 As NumericUpDown
    Friend WithEvents UPDOWNToolbox17 As NumericUpDown
    Friend WithEvents UPDOWNToolbox16 As NumericUpDown
    Friend WithEvents PICComboRow25 As PictureBox
    Friend WithEvents UPDOWNMilestonesRow25 As NumericUpDown
    Friend WithEvents CBcodedsymbology25 As ComboBox
    Friend WithEvents TBcodedcode25 As TextBox
    Friend WithEvents PICComboRow24 As PictureBox
    Friend WithEvents UPDOWNMilestonesRow24 As NumericUpDown
    Friend WithEvents CBcodedsymbology24 As ComboBox
    Friend WithEvents TBcodedcode24 As TextBox
    Friend WithEvents PICComboRow23 As PictureBox
    Friend WithEvents UPDOWNMilestonesRow23 As NumericUpDown
    Friend WithEvents CBcodedsymbology23 As ComboBox
    Friend WithEvents TBcodedcode23 As TextBox
    Friend WithEvents PICComboRow22 As PictureBox
    Friend WithEvents UPDOWNMilestonesRow22 As NumericUpDown
    Friend WithEvents CBcodedsymbology22 As ComboBox
    Friend WithEvents TBcodedcode22 As TextBox
    Friend WithEvents PICComboRow21 As PictureBox
    Friend WithEvents UPDOWNMilestonesRow21 As NumericUpDown
    Friend WithEvents CBcodedsymbology21 As ComboBox
    Friend WithEvents TBcodedcode21 As TextBox
    Friend WithEvents PICComboRow20 As PictureBox
    Friend WithEvents UPDOWNMilestonesRow20 As NumericUpDown
    Friend WithEvents CBcodedsymbology20 As ComboBox
    Friend WithEvents TBcodedcode20 As TextBox
    Friend WithEvents PICComboRow19 As PictureBox
    Friend WithEvents UPDOWNMilestonesRow19 As NumericUpDown
    Friend WithEvents CBcodedsymbology19 As ComboBox
    Friend WithEvents TBcodedcode19 As TextBox
    Friend WithEvents PICComboRow18 As PictureBox
    Friend WithEvents UPDOWNMilestonesRow18 As NumericUpDown
    Friend WithEvents CBcodedsymbology18 As ComboBox
    Friend WithEvents TBcodedcode18 As TextBox
    Friend WithEvents PICComboRow17 As PictureBox
    Friend WithEvents UPDOWNMilestonesRow17 As NumericUpDown
    Friend WithEvents CBcodedsymbology17 As ComboBox
    Friend WithEvents TBcodedcode17 As TextBox
    Friend WithEvents PICComboRow16 As PictureBox
    Friend WithEvents UPDOWNMilestonesRow16 As NumericUpDown
    Friend WithEvents CBcodedsymbology16 As ComboBox
    Friend WithEvents TBcodedcode16 As TextBox
End Class
